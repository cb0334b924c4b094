-- YP's reports on its sheets. Each fills z<OutputName>_YP_tmp<name after YP_rpt> (the pivot reads it) and returns its rows
-- when IsReturn (the grid). YP_rpt34Rate: the wage rates in force on Date2 (each worker's rate on the latest sheet of its
-- department dated on or before it); YP_rpt35Price: the wage prices in force on Date2 (the lines of the latest price sheet).
-- A picker's value '' or '%' chooses all, '<Listed>' the codes picked under the session and the picker's list, else a pattern.

DELIMITER //

-- The session table YP_tmpOut written as z<OutputName>_YP_<TblName>; its rows returned when IsReturn.
CREATE PROCEDURE YP_spOut(IN OutputName VARCHAR(100), IN TblName VARCHAR(50), IN IsReturn BOOLEAN)
BEGIN
    SET @YP_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_YP_', TblName), '`', '``'), '`');
    SET @YP_sql = CONCAT('DROP TABLE IF EXISTS ', @YP_tbl);
    PREPARE YP_stmt FROM @YP_sql; EXECUTE YP_stmt; DEALLOCATE PREPARE YP_stmt;
    SET @YP_sql = CONCAT('CREATE TABLE ', @YP_tbl, ' AS SELECT o.* FROM YP_tmpOut o');
    PREPARE YP_stmt FROM @YP_sql; EXECUTE YP_stmt; DEALLOCATE PREPARE YP_stmt;
    IF IFNULL(IsReturn, 0) = 1 THEN SELECT o.* FROM YP_tmpOut o; END IF;
    DROP TEMPORARY TABLE YP_tmpOut;
END //

CREATE FUNCTION YP_fnPick(SessionID VARCHAR(50), ListID VARCHAR(20), Pick VARCHAR(50), Val VARCHAR(50)) RETURNS BOOLEAN READS SQL DATA
BEGIN
    RETURN YP_fnIn(SessionID, ListID, Val, Pick);
END //

-- @YP_cols: a column a day (yyyyMMdd) from Date1 to Date2, each Expr with @D that day.
CREATE PROCEDURE YP_spDayCols(IN Date1 DATE, IN Date2 DATE, IN Expr VARCHAR(200))
BEGIN
    DECLARE d DATE DEFAULT Date1;
    SET @YP_cols = '';
    WHILE d <= Date2 AND DATEDIFF(d, Date1) < 400 DO
        SET @YP_cols = CONCAT(@YP_cols, ', CAST(', REPLACE(Expr, '@D', CONCAT('''', d, '''')), ' AS DECIMAL(18,4)) AS `', DATE_FORMAT(d, '%Y%m%d'), '`');
        SET d = d + INTERVAL 1 DAY;
    END WHILE;
END //

CREATE PROCEDURE YP_rpt34Rate(IN SessionID VARCHAR(50), IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(50), IN IsReturn BOOLEAN,
    IN TransID VARCHAR(10), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS
    SELECT w.DepartID, IFNULL(o.ObjectName1, '') AS DepartName, w.ApplyDate, d.ModelID, d.ProdLineID, d.MachineID, d.KindID, d.MacEmp,
           IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.EmpRate, w.Memo1
      FROM YP_tblWageRate w
      JOIN YP_tblWageRateDetail d ON d.MRowID = w.MRowID
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = w.DepartID
     WHERE w.TransID = TransID AND w.ApplyDate <= Date2 AND YP_fnPick(SessionID, 'ADD', DepartID, w.DepartID)
       AND YP_fnPick(SessionID, 'HRE', EmpID, IFNULL(e.EmpID, ''))
       AND w.ApplyDate = (SELECT MAX(x.ApplyDate) FROM YP_tblWageRate x WHERE x.TransID = w.TransID AND x.DepartID = w.DepartID AND x.ApplyDate <= Date2)
     ORDER BY w.DepartID, d.ModelID, d.ProdLineID, d.MachineID, e.EmpID;
    CALL YP_spOut(OutputName, 'tmp34Rate', IsReturn);
END //

CREATE PROCEDURE YP_rpt35Price(IN SessionID VARCHAR(50), IN Date2 DATE, IN DepartID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50),
    IN MachineID VARCHAR(50), IN SeriesID VARCHAR(50), IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN TransID VARCHAR(10), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS
    SELECT p.ApplyDate, i.ModelID, i.ProdLineID, i.MachineID, IFNULL(c.MachineName1, '') AS MachineName1, i.KindID, i.MacEmp, i.SeriesID,
           i.ItemID, i.StepID, i.UMID, i.ShiftAvg, i.PriceStd, i.PriceRate, i.PriceOver, i.PriceDff, i.Price11, i.Price12, i.Price21, i.Price22, p.Memo1
      FROM YP_tblWagePrice p
      JOIN YP_tblWagePriceItem i ON i.MRowID = p.MRowID
      LEFT JOIN EM_tblMachine c ON c.MachineID = i.MachineID
     WHERE p.TransID = TransID AND p.ApplyDate = (SELECT MAX(x.ApplyDate) FROM YP_tblWagePrice x WHERE x.TransID = p.TransID AND x.ApplyDate <= Date2)
       AND (i.MachineID = '' OR YP_fnPick(SessionID, 'ADD', DepartID, IFNULL(c.DepartID, '')))
       AND YP_fnPick(SessionID, 'EML', ModelID, i.ModelID) AND YP_fnPick(SessionID, 'EMG', ProdLineID, i.ProdLineID)
       AND YP_fnPick(SessionID, 'EEL', MachineID, i.MachineID) AND YP_fnPick(SessionID, 'CLID', SeriesID, i.SeriesID)
       AND YP_fnPick(SessionID, 'CLI', ItemID, i.ItemID)
     ORDER BY i.ModelID, i.ProdLineID, i.MachineID, i.ItemID, i.StepID;
    CALL YP_spOut(OutputName, 'tmp35Price', IsReturn);
END //

DELIMITER ;

-- YP's reports over every line: 81 the production of the daily reports, 82 the same by step, 83 the wage of the wage runs; and
-- 44 the weaving wage of a month (PeriodID yyyy/mm). TransID '' takes every line. 81 adds a column a day (yyyyMMdd) from Date1 to
-- Date2: each line's quantity under its day.

DELIMITER //

CREATE PROCEDURE YP_rpt81General(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, '', Date1, Date2, DepartID, '', '', '', '', '', '', '');
    CALL YP_spDayCols(Date1, Date2, 'IF(o.WorkDate = @D, o.QtyUM1IV, 0)');
    SET @YP_sql = CONCAT('CREATE TEMPORARY TABLE YP_tmpDay AS SELECT o.*', @YP_cols, ' FROM YP_tmpOut o');
    PREPARE YP_stmt FROM @YP_sql; EXECUTE YP_stmt; DEALLOCATE PREPARE YP_stmt;
    DROP TEMPORARY TABLE YP_tmpOut;
    ALTER TABLE YP_tmpDay RENAME TO YP_tmpOut;
    CALL YP_spOut(OutputName, 'tmp81General2', IsReturn);
END //

CREATE PROCEDURE YP_rpt82General(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN StageID VARCHAR(50),
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, '', Date1, Date2, '', '', '', '', '', '', '', '');
    DELETE o FROM YP_tmpOut o WHERE NOT (YP_fnPick(SessionID, 'CLXMS', StageID, o.StepID) AND YP_fnPick(SessionID, 'CLO', DepartID, o.DepartID));
    CALL YP_spOut(OutputName, 'tmp82General1', IsReturn);
END //

CREATE PROCEDURE YP_rpt83General(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(50),
    IN UserID VARCHAR(20), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWage(SessionID, '', Date1, Date2, DepartID, '', EmpID);
    CALL YP_spOut(OutputName, 'tmp83General', IsReturn);
END //

CREATE PROCEDURE YP_rpt44Weave(IN SessionID VARCHAR(50), IN PeriodID VARCHAR(10), IN ProdLineID VARCHAR(50), IN DepartID VARCHAR(50),
    IN EmpID VARCHAR(50), IN UserID VARCHAR(20), IN IsPeriod BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE d1 DATE DEFAULT STR_TO_DATE(CONCAT(REPLACE(IFNULL(PeriodID, ''), '/', '-'), '-01'), '%Y-%m-%d');
    CALL YP_spRptWage(SessionID, 'YPW', d1, LAST_DAY(d1), DepartID, ProdLineID, EmpID);
    CALL YP_spOut(OutputName, 'tmp44Weave', IsReturn);
END //

DELIMITER ;

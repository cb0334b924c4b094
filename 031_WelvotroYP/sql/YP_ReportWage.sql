-- YP's wage reports, from the wage run's results (YP_tblWageCalc: each worker's share of a daily report's machine line) of the
-- work days from Date1 to Date2, and the other work sheets (YP_tblItemSheet of the line's menus): 33 the wage by worker, 36 by
-- worker, day and machine line, 39 by worker and day, 37 the other work sheets' lines and workers, 38 the daily reports' quantities
-- against their wage quantity. Each fills z<OutputName>_YP_tmp<name> and returns its rows when IsReturn.

DELIMITER //

-- The wage lines of TransID from Date1 to Date2 into YP_tmpOut, of the codes and the machines' branches picked under SessionID.
CREATE PROCEDURE YP_spRptWage(IN SessionID VARCHAR(50), IN TransID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN ProdLineID VARCHAR(50),
    IN EmpID VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS
    SELECT c.WorkDate, c.ShiftSub, IFNULL(d.DepartID, '') AS DepartID, IFNULL(o.ObjectName1, '') AS DepartName,
           IFNULL(m.ProdLineID, '') AS ProdLineID, c.MachineID, IFNULL(m.MachineName1, '') AS MachineName1, IFNULL(w.ViewI3ID, '') AS ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(h.EmpID, '') AS EmpID, IFNULL(h.EmpName, '') AS EmpName, c.SalaQty, c.Price,
           c.SalaHour, c.SalaAmt
      FROM YP_tblWageCalc c
      LEFT JOIN YP_tblDailyWork w ON w.RowID = c.DRowID
      LEFT JOIN YP_tblDailyList d ON d.MRowID = w.MRowID
      LEFT JOIN EM_tblMachine m ON m.MachineID = c.MachineID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.DepartID
      LEFT JOIN CL_tblItemList i ON i.ItemID = w.ViewI3ID
      LEFT JOIN HR_tblEmpList h ON h.EmpRowID = c.EmpRowID
     WHERE YP_fnPick(SessionID, '', TransID, c.TransID) AND c.WorkDate BETWEEN Date1 AND Date2
       AND YP_fnPick(SessionID, 'ADD', DepartID, IFNULL(d.DepartID, '')) AND YP_fnPick(SessionID, 'EMG', ProdLineID, IFNULL(m.ProdLineID, ''))
       AND YP_fnPick(SessionID, 'HRE', EmpID, IFNULL(h.EmpID, '')) AND CZ_fnBranch(SessionID, 'ADB', IFNULL(m.BranchID, ''))
     ORDER BY c.WorkDate, h.EmpID, c.MachineID;
END //

-- The wage by worker (Kind 33) or by worker and day (39).
CREATE PROCEDURE YP_spRptWageSum(IN SessionID VARCHAR(50), IN TransID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(50),
    IN ByDay BOOLEAN)
BEGIN
    CALL YP_spRptWage(SessionID, TransID, Date1, Date2, DepartID, '', EmpID);
    DROP TEMPORARY TABLE IF EXISTS YP_tmpSum;
    CREATE TEMPORARY TABLE YP_tmpSum AS
    SELECT IF(ByDay, o.WorkDate, NULL) AS WorkDate, o.DepartID, MAX(o.DepartName) AS DepartName, o.EmpID, MAX(o.EmpName) AS EmpName,
           SUM(o.SalaQty) AS SalaQty, SUM(o.SalaHour) AS SalaHour, SUM(o.SalaAmt) AS SalaAmt
      FROM YP_tmpOut o GROUP BY IF(ByDay, o.WorkDate, NULL), o.DepartID, o.EmpID ORDER BY 2, 4, 1;
    DROP TEMPORARY TABLE YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS SELECT s.* FROM YP_tmpSum s;
    DROP TEMPORARY TABLE YP_tmpSum;
END //

CREATE PROCEDURE YP_rpt33Group(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(50),
    IN IsReturn BOOLEAN, IN TransID VARCHAR(10), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWageSum(SessionID, TransID, Date1, Date2, DepartID, EmpID, 0);
    CALL YP_spOut(OutputName, 'tmp33Group', IsReturn);
END //

CREATE PROCEDURE YP_rpt33Ended(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN ModelID VARCHAR(50),
    IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, 'YPE', Date1, Date2, DepartID, '', ModelID, ProdLineID, MachineID, '', ItemID, '');
    CALL YP_spOut(OutputName, 'tmp33Ended1', IsReturn);
END //

CREATE PROCEDURE YP_rpt36Group(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ProdLineID VARCHAR(50), IN DepartID VARCHAR(50),
    IN EmpID VARCHAR(50), IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWage(SessionID, TransID, Date1, Date2, DepartID, ProdLineID, EmpID);
    CALL YP_spOut(OutputName, 'tmp36Group', IsReturn);
END //

CREATE PROCEDURE YP_rpt36Weave(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ProdLineID VARCHAR(50), IN DepartID VARCHAR(50),
    IN EmpID VARCHAR(50), IN UserID VARCHAR(20), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWage(SessionID, 'YPW', Date1, Date2, DepartID, ProdLineID, EmpID);
    CALL YP_spOut(OutputName, 'tmp36Weave', IsReturn);
END //

-- Keeps the wage lines in YP_tmpOut of the machines' categories and models, the machines, shifts and items picked.
CREATE PROCEDURE YP_spRptWageMac(IN SessionID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN MachineID VARCHAR(50),
    IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50))
BEGIN
    DELETE o FROM YP_tmpOut o LEFT JOIN EM_tblMachine m ON m.MachineID = o.MachineID LEFT JOIN EM_tblModel l ON l.ModelID = m.ModelID
     WHERE NOT (YP_fnPick(SessionID, 'EMC', MacCateID, IFNULL(l.MacCateID, '')) AND YP_fnPick(SessionID, 'EML', ModelID, IFNULL(m.ModelID, ''))
                AND YP_fnPick(SessionID, 'EEL', MachineID, o.MachineID) AND YP_fnPick(SessionID, 'CLI', ItemID, o.ItemID)
                AND YP_fnPick(SessionID, '', ShiftCode, LEFT(o.ShiftSub, 2)));
END //

CREATE PROCEDURE YP_rpt36Ended(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(50),
    IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10),
    IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWage(SessionID, 'YPE', Date1, Date2, DepartID, ProdLineID, EmpID);
    CALL YP_spRptWageMac(SessionID, MacCateID, ModelID, MachineID, ShiftCode, ItemID);
    CALL YP_spOut(OutputName, 'tmp36Ended1', IsReturn);
END //

CREATE PROCEDURE YP_rpt36Package(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(50),
    IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10),
    IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWage(SessionID, 'YPP', Date1, Date2, DepartID, ProdLineID, EmpID);
    CALL YP_spRptWageMac(SessionID, MacCateID, ModelID, MachineID, ShiftCode, ItemID);
    CALL YP_spOut(OutputName, 'tmp36Package1', IsReturn);
END //

CREATE PROCEDURE YP_rpt36Split(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(50),
    IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10),
    IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWage(SessionID, 'YPS', Date1, Date2, DepartID, ProdLineID, EmpID);
    CALL YP_spRptWageMac(SessionID, MacCateID, ModelID, MachineID, ShiftCode, ItemID);
    CALL YP_spOut(OutputName, 'tmp36Split1', IsReturn);
END //

CREATE PROCEDURE YP_rpt39Group(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(50),
    IN TransID VARCHAR(10), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWageSum(SessionID, TransID, Date1, Date2, DepartID, EmpID, 1);
    CALL YP_spOut(OutputName, 'tmp39Group', IsReturn);
END //

CREATE PROCEDURE YP_rpt39Ended(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(50),
    IN TransID VARCHAR(10), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWageSum(SessionID, TransID, Date1, Date2, DepartID, EmpID, 1);
    CALL YP_spOut(OutputName, 'tmp39Weave', IsReturn);
END //

CREATE PROCEDURE YP_rpt39Package(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(50),
    IN TransID VARCHAR(10), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWageSum(SessionID, TransID, Date1, Date2, DepartID, EmpID, 1);
    CALL YP_spOut(OutputName, 'tmp39Weave', IsReturn);
END //

CREATE PROCEDURE YP_rpt39Split(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(50),
    IN TransID VARCHAR(10), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWageSum(SessionID, TransID, Date1, Date2, DepartID, EmpID, 1);
    CALL YP_spOut(OutputName, 'tmp39Weave', IsReturn);
END //

CREATE PROCEDURE YP_rpt39Weave(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(50),
    IN TransID VARCHAR(10), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWageSum(SessionID, TransID, Date1, Date2, DepartID, EmpID, 1);
    CALL YP_spOut(OutputName, 'tmp39Weave', IsReturn);
END //

-- The other work sheets' lines of the line's menus (MenuID starting with TransID), one row a line and worker: the sheet's own
-- workers (YP_tblItemSheetEmp, sheet G) or those on the line (EmpRow01ID..20, sheets O and L).
CREATE PROCEDURE YP_rpt37Other(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(50),
    IN SeriesID VARCHAR(50), IN ProductID VARCHAR(50), IN StepID VARCHAR(50), IN IsReturn BOOLEAN, IN UserID VARCHAR(20),
    IN TransID VARCHAR(10), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS
    SELECT s.WorkDate, s.ShiftSub, s.MenuID, s.DepartID, IFNULL(o.ObjectName1, '') AS DepartName, d.ModelID, d.ProdLineID, d.MachineID,
           d.SOID, d.SeriesID, d.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, d.StepID, d.SalaUMID, d.SalaQty, d.SalaHour, d.SalaRate,
           IFNULL(h.EmpID, '') AS EmpID, IFNULL(h.EmpName, '') AS EmpName, IFNULL(e.SalaHour, 0) AS EmpHour, s.Memo1, d.Remark
      FROM YP_tblItemSheet s
      JOIN YP_tblItemSheetDetail d ON d.MRowID = s.MRowID
      LEFT JOIN (SELECT g.MRowID, '' AS DRowID, g.EmpRowID, g.SalaHour FROM YP_tblItemSheetEmp g
                 UNION ALL
                 SELECT x.MRowID, x.RowID, ELT(n.seq, x.EmpRow01ID, x.EmpRow02ID, x.EmpRow03ID, x.EmpRow04ID, x.EmpRow05ID, x.EmpRow06ID,
                        x.EmpRow07ID, x.EmpRow08ID, x.EmpRow09ID, x.EmpRow10ID, x.EmpRow11ID, x.EmpRow12ID, x.EmpRow13ID, x.EmpRow14ID,
                        x.EmpRow15ID, x.EmpRow16ID, x.EmpRow17ID, x.EmpRow18ID, x.EmpRow19ID, x.EmpRow20ID), 0
                   FROM YP_tblItemSheetDetail x JOIN seq_1_to_20 n) e ON e.MRowID = s.MRowID AND e.DRowID IN ('', d.RowID) AND e.EmpRowID <> ''
      LEFT JOIN HR_tblEmpList h ON h.EmpRowID = e.EmpRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = s.DepartID
      LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
      LEFT JOIN EM_tblMachine m ON m.MachineID = d.MachineID
     WHERE s.MenuID LIKE CONCAT(TransID, '%') AND s.WorkDate BETWEEN Date1 AND Date2 AND YP_fnPick(SessionID, 'ADD', DepartID, s.DepartID)
       AND YP_fnPick(SessionID, 'HRE', EmpID, IFNULL(h.EmpID, '')) AND YP_fnPick(SessionID, 'CLID', SeriesID, d.SeriesID)
       AND YP_fnPick(SessionID, 'CLI', ProductID, d.ItemID) AND YP_fnPick(SessionID, 'CLXMJ', StepID, d.StepID)
       AND CZ_fnBranch(SessionID, 'ADB', IFNULL(m.BranchID, ''))
     ORDER BY s.WorkDate, s.DepartID, d.MachineID, h.EmpID;
    CALL YP_spOut(OutputName, 'tmp37Other', IsReturn);
END //

-- The daily reports' quantities (stock-in, adjustment) against the wage quantity, by machine and item.
CREATE PROCEDURE YP_rpt38Group(IN SessionID VARCHAR(50), IN TransID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50),
    IN MacCateID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, TransID, Date1, Date2, DepartID, MacCateID, '', '', MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp38Group', 0);
END //

CREATE PROCEDURE YP_rpt38Ended(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN ItemID VARCHAR(50),
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, 'YPE', Date1, Date2, DepartID, '', '', '', '', '', ItemID, '');
    CALL YP_spOut(OutputName, 'tmp38Ended1', IsReturn);
END //

DELIMITER ;

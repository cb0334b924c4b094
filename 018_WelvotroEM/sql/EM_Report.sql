-- EM's reports (EM41-EM49, EM_rptMaster's screen over each procedure): each computes its rows for the branch and Date1..Date2 from the
-- plans, orders and results entered, on the machine categories (EMC) and machines (EEL) picked under the report's SessionID, fills
-- z<OutputName>_<its name> (which the pivot and the print read) and returns the rows when IsReturn.

DELIMITER //

-- Whether a value passes a picker: nothing picked takes all, else a code picked (a * in it standing for any text).
CREATE FUNCTION EM_fnInPick(pSessionID VARCHAR(50), pListID VARCHAR(20), pValue VARCHAR(50)) RETURNS BOOLEAN READS SQL DATA
BEGIN
    RETURN NOT EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = pSessionID AND p.ListID = pListID AND p.PrintID NOT IN ('', '*', '%'))
        OR EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = pSessionID AND p.ListID = pListID AND p.PrintID NOT IN ('', '*', '%')
                      AND IFNULL(pValue, '') LIKE REPLACE(p.PrintID, '*', '%'));
END //

-- The machines that pass the report's pickers, into EM_tmpMac.
CREATE PROCEDURE EM_spRptMachines(IN SessionID VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS EM_tmpMac;
    CREATE TEMPORARY TABLE EM_tmpMac AS
    SELECT c.MachineID, c.MachineName1, c.ModelID, c.MacCateID, c.DepartID, c.BranchID, c.PeriodID1, c.PeriodID2
      FROM EM_tblMachine c
     WHERE EM_fnInPick(SessionID, 'EMC', c.MacCateID) AND EM_fnInPick(SessionID, 'EEL', c.MachineID);
END //

-- EM_tmpRpt written as z<OutputName>_<Name>, and returned when IsReturn.
CREATE PROCEDURE EM_spRptOut(IN OutputName VARCHAR(100), IN Name VARCHAR(64), IN IsReturn BOOLEAN)
BEGIN
    SET @EM_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_', Name, '`');
    SET @EM_sql = CONCAT('DROP TABLE IF EXISTS ', @EM_tbl);
    PREPARE EM_stmt FROM @EM_sql; EXECUTE EM_stmt; DEALLOCATE PREPARE EM_stmt;
    SET @EM_sql = CONCAT('CREATE TABLE ', @EM_tbl, ' AS SELECT t.* FROM EM_tmpRpt t');
    PREPARE EM_stmt FROM @EM_sql; EXECUTE EM_stmt; DEALLOCATE PREPARE EM_stmt;
    IF IsReturn THEN SELECT t.* FROM EM_tmpRpt t; END IF;
    DROP TEMPORARY TABLE IF EXISTS EM_tmpRpt;
    DROP TEMPORARY TABLE IF EXISTS EM_tmpMac;
END //

-- EM41: the plans' lines due in the period, each with the order that took it and the result of that order's machine, if any.
CREATE PROCEDURE EM_rptMaster(IN SessionID VARCHAR(20), IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spRptMachines(SessionID);
    DROP TEMPORARY TABLE IF EXISTS EM_tmpRpt;
    CREATE TEMPORARY TABLE EM_tmpRpt AS
    SELECT m.MasterID, m.Periodic, m.PeriodID, m.DepartID, d.MachineID, c.MachineName1, c.MacCateID, c.ModelID, d.WorkID,
           IFNULL(w.WorkName1, '') AS WorkName1, d.PlanDate, MONTH(d.PlanDate) AS iMonth,
           IFNULL((SELECT MIN(o.OrderID) FROM EM_tblOrder o JOIN EM_tblOrderMac a ON a.MRowID = o.MRowID AND a.SessionID = ''
                    WHERE o.WorkID = d.WorkID AND a.MachineID = d.MachineID AND a.PlanDate = d.PlanDate), '') AS OrderID,
           (SELECT MIN(r.ResultDate) FROM EM_tblOrder o JOIN EM_tblOrderMac a ON a.MRowID = o.MRowID AND a.SessionID = ''
              JOIN EM_tblResult r ON r.EOMRowID = o.MRowID AND r.MachineID = a.MachineID
             WHERE o.WorkID = d.WorkID AND a.MachineID = d.MachineID AND a.PlanDate = d.PlanDate) AS ResultDate, d.Remark
      FROM EM_tblMaster m JOIN EM_tblMasterDetail d ON d.MRowID = m.MRowID AND d.SessionID = ''
      JOIN EM_tmpMac c ON c.MachineID = d.MachineID LEFT JOIN EM_tblWork w ON w.WorkID = d.WorkID
     WHERE m.BranchID = IFNULL(BranchID, '') AND d.PlanDate BETWEEN Date1 AND Date2
     ORDER BY d.PlanDate, d.MachineID, d.WorkID;
    CALL EM_spRptOut(OutputName, 'EM_rptMaster', IsReturn);
END //

-- EM42: the results of the period, each step done on the machine.
CREATE PROCEDURE EM_rptHistory(IN SessionID VARCHAR(20), IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spRptMachines(SessionID);
    DROP TEMPORARY TABLE IF EXISTS EM_tmpRpt;
    CREATE TEMPORARY TABLE EM_tmpRpt AS
    SELECT r.ResultID, r.ResultDate, IFNULL(o.OrderID, '') AS OrderID, r.MachineID, c.MachineName1, c.MacCateID, c.ModelID,
           IFNULL(o.WorkID, '') AS WorkID, IFNULL(w.WorkName1, '') AS WorkName1, IFNULL(d.ServiceID, '') AS ServiceID,
           IFNULL(v.ServiceName1, '') AS ServiceName1, IFNULL(d.iStaff, 0) AS iStaff, IFNULL(d.Duration, 0) AS Duration,
           IFNULL(d.Remark1, '') AS Remark1, r.iResult, r.Review, r.Reviewer
      FROM EM_tblResult r JOIN EM_tmpMac c ON c.MachineID = r.MachineID
      LEFT JOIN EM_tblOrder o ON o.MRowID = r.EOMRowID LEFT JOIN EM_tblWork w ON w.WorkID = o.WorkID
      LEFT JOIN EM_tblDocDetail d ON d.Kind = 'ER' AND d.MRowID = r.MRowID AND d.SessionID = ''
      LEFT JOIN EM_tblService v ON v.ServiceID = d.ServiceID
     WHERE r.BranchID = IFNULL(BranchID, '') AND r.ResultDate BETWEEN Date1 AND Date2
     ORDER BY r.MachineID, r.ResultDate, r.ResultID, d.iRow, d.RowID;
    CALL EM_spRptOut(OutputName, 'EM_rptHistory', IsReturn);
END //

-- EM43: the parts and materials that the results of the period used, by machine.
CREATE PROCEDURE EM_rptMaterial(IN SessionID VARCHAR(20), IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spRptMachines(SessionID);
    DROP TEMPORARY TABLE IF EXISTS EM_tmpRpt;
    CREATE TEMPORARY TABLE EM_tmpRpt AS
    SELECT r.ResultID, r.ResultDate, IFNULL(o.OrderID, '') AS OrderID, r.MachineID, c.MachineName1, c.ModelID, i.ItemID,
           IFNULL(l.ItemName1, '') AS ItemName1, IFNULL(l.UMID1, '') AS UMID1, i.ColorID, i.SizeID, i.StructureID, i.QtyUM1, i.Remark1
      FROM EM_tblResult r JOIN EM_tmpMac c ON c.MachineID = r.MachineID
      JOIN EM_tblDocItem i ON i.Kind = 'ER' AND i.MRowID = r.MRowID AND i.SessionID = ''
      LEFT JOIN EM_tblOrder o ON o.MRowID = r.EOMRowID LEFT JOIN CL_tblItemList l ON l.ItemID = i.ItemID
     WHERE r.BranchID = IFNULL(BranchID, '') AND r.ResultDate BETWEEN Date1 AND Date2
     ORDER BY r.ResultDate, r.ResultID, i.iRow, i.RowID;
    CALL EM_spRptOut(OutputName, 'EM_rptMaterial', IsReturn);
END //

-- EM44: each machine of the branch, its hours run in the period and up to its end, and its results.
CREATE PROCEDURE EM_rptLifetime(IN SessionID VARCHAR(20), IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spRptMachines(SessionID);
    DROP TEMPORARY TABLE IF EXISTS EM_tmpRpt;
    CREATE TEMPORARY TABLE EM_tmpRpt AS
    SELECT c.MachineID, c.MachineName1, c.MacCateID, c.ModelID, c.DepartID, c.PeriodID1, c.PeriodID2,
           IFNULL((SELECT SUM(u.RunHour) FROM EM_tblMachineRun u WHERE u.MachineID = c.MachineID AND u.WorkDate BETWEEN Date1 AND Date2), 0) AS RunHour,
           IFNULL((SELECT SUM(u.RunHour) FROM EM_tblMachineRun u WHERE u.MachineID = c.MachineID AND u.WorkDate <= Date2), 0) AS RunHourTotal,
           (SELECT COUNT(*) FROM EM_tblResult r WHERE r.MachineID = c.MachineID AND r.ResultDate BETWEEN Date1 AND Date2) AS iResult,
           (SELECT MAX(r.ResultDate) FROM EM_tblResult r WHERE r.MachineID = c.MachineID AND r.ResultDate <= Date2) AS LastResultDate
      FROM EM_tmpMac c
     WHERE c.BranchID IN ('', IFNULL(BranchID, ''))
     ORDER BY c.MachineID;
    CALL EM_spRptOut(OutputName, 'EM_rptLifetime', IsReturn);
END //

-- EM47 (by ISO week, Kind 'W') and EM48 (by month, 'M'): the plans' lines due up to the period's end that no result has done yet,
-- with the order that took them and the days they are late on the period's end.
CREATE PROCEDURE EM_spRptAlert(IN SessionID VARCHAR(20), IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN Kind VARCHAR(1))
BEGIN
    CALL EM_spRptMachines(SessionID);
    DROP TEMPORARY TABLE IF EXISTS EM_tmpRpt;
    CREATE TEMPORARY TABLE EM_tmpRpt AS
    SELECT IF(Kind = 'W', CONCAT(YEARWEEK(d.PlanDate, 3) DIV 100, '/W', LPAD(YEARWEEK(d.PlanDate, 3) MOD 100, 2, '0')),
              DATE_FORMAT(d.PlanDate, '%Y/%m')) AS AlertID,
           d.PlanDate, d.MachineID, c.MachineName1, c.ModelID, c.DepartID, d.WorkID, IFNULL(w.WorkName1, '') AS WorkName1, m.MasterID,
           IFNULL((SELECT MIN(o.OrderID) FROM EM_tblOrder o JOIN EM_tblOrderMac a ON a.MRowID = o.MRowID AND a.SessionID = ''
                    WHERE o.WorkID = d.WorkID AND a.MachineID = d.MachineID AND a.PlanDate = d.PlanDate), '') AS OrderID,
           GREATEST(DATEDIFF(Date2, d.PlanDate), 0) AS LateDays
      FROM EM_tblMaster m JOIN EM_tblMasterDetail d ON d.MRowID = m.MRowID AND d.SessionID = ''
      JOIN EM_tmpMac c ON c.MachineID = d.MachineID LEFT JOIN EM_tblWork w ON w.WorkID = d.WorkID
     WHERE m.BranchID = IFNULL(BranchID, '') AND d.PlanDate BETWEEN Date1 AND Date2
       AND NOT EXISTS (SELECT 1 FROM EM_tblOrder o JOIN EM_tblOrderMac a ON a.MRowID = o.MRowID AND a.SessionID = ''
                         JOIN EM_tblResult r ON r.EOMRowID = o.MRowID AND r.MachineID = a.MachineID
                        WHERE o.WorkID = d.WorkID AND a.MachineID = d.MachineID AND a.PlanDate = d.PlanDate)
     ORDER BY d.PlanDate, d.MachineID, d.WorkID;
END //

CREATE PROCEDURE EM_rptAlertW(IN SessionID VARCHAR(20), IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spRptAlert(SessionID, BranchID, Date1, Date2, 'W');
    CALL EM_spRptOut(OutputName, 'EM_rptAlertW', IsReturn);
END //

CREATE PROCEDURE EM_rptAlertM(IN SessionID VARCHAR(20), IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spRptAlert(SessionID, BranchID, Date1, Date2, 'M');
    CALL EM_spRptOut(OutputName, 'EM_rptAlertM', IsReturn);
END //

-- EM49: the orders of the period, a row a machine, with its result if any.
CREATE PROCEDURE EM_rptOrder(IN SessionID VARCHAR(20), IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spRptMachines(SessionID);
    DROP TEMPORARY TABLE IF EXISTS EM_tmpRpt;
    CREATE TEMPORARY TABLE EM_tmpRpt AS
    SELECT o.OrderID, o.OrderDate, o.DepartID, o.ModelID, o.WorkID, IFNULL(w.WorkName1, '') AS WorkName1, o.StaffID, a.MachineID,
           c.MachineName1, a.PlanDate, a.WorkDate, IFNULL(r.ResultID, '') AS ResultID, r.ResultDate, IFNULL(r.iResult, 0) AS iResult, o.Memo1
      FROM EM_tblOrder o JOIN EM_tblOrderMac a ON a.MRowID = o.MRowID AND a.SessionID = ''
      JOIN EM_tmpMac c ON c.MachineID = a.MachineID LEFT JOIN EM_tblWork w ON w.WorkID = o.WorkID
      LEFT JOIN EM_tblResult r ON r.EOMRowID = o.MRowID AND r.MachineID = a.MachineID
     WHERE o.BranchID = IFNULL(BranchID, '') AND o.OrderDate BETWEEN Date1 AND Date2
     ORDER BY o.OrderDate, o.OrderID, a.RowID;
    CALL EM_spRptOut(OutputName, 'EM_rptOrder', IsReturn);
END //

DELIMITER ;

-- A plan's lines brought in from the machines picked (EM_frmMachineGet: category, model, machine, each a code, '<Listed>' for the codes
-- picked under SessionID in CZ_tblPrintListed, or '' for all) and the period; the prints of plans, orders and results.

DELIMITER //

CREATE FUNCTION EM_fnPicked(SessionID VARCHAR(50), ListID VARCHAR(20), Pick VARCHAR(50), Val VARCHAR(50)) RETURNS BOOLEAN
BEGIN
    IF IFNULL(Pick, '') = '' THEN RETURN TRUE; END IF;
    IF LOWER(Pick) = '<listed>' THEN
        RETURN EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = ListID AND p.PrintID = Val);
    END IF;
    RETURN Val = Pick;
END //

-- EM_tmpPlan: each unlocked machine picked in the department with each unlocked job of its model or of every model (no model named),
-- the period's first and last day, and the last day a result of the job's orders was made on the machine.
CREATE PROCEDURE EM_spMasterPick(IN SessionID VARCHAR(50), IN DepartID VARCHAR(20), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50),
    IN MachineID VARCHAR(50), IN PeriodID VARCHAR(10))
BEGIN
    DECLARE d1 DATE; DECLARE d2 DATE;
    SELECT p.Date1, p.Date2 INTO d1, d2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    IF d1 IS NULL THEN
        SELECT MIN(p.Date1), MAX(p.Date2) INTO d1, d2 FROM AD_tblPeriodList p WHERE p.iPeriodic = 1 AND CAST(YEAR(p.Date1) AS CHAR) = PeriodID;
    END IF;
    DROP TEMPORARY TABLE IF EXISTS EM_tmpPlan;
    CREATE TEMPORARY TABLE EM_tmpPlan AS
    SELECT t.MachineID, t.MachineName1, w.WorkID, w.WorkName1, CAST(IFNULL(d1, CURDATE()) AS DATE) AS Date1,
           CAST(IFNULL(d2, CURDATE()) AS DATE) AS Date2, GREATEST(ROUND(w.CycleDay), 0) AS CycleDay,
           (SELECT MAX(r.ResultDate) FROM EM_tblResult r JOIN EM_tblOrder o ON o.MRowID = r.EOMRowID
             WHERE r.MachineID = t.MachineID AND o.WorkID = w.WorkID) AS LastDate
      FROM EM_tblMachine t LEFT JOIN EM_tblModel m ON m.ModelID = t.ModelID
      JOIN EM_tblWork w ON w.IsLocked = 0 AND (w.ModelID = t.ModelID OR w.ModelID = '')
     WHERE t.IsLocked = 0 AND (IFNULL(DepartID, '') = '' OR t.DepartID = DepartID)
       AND EM_fnPicked(SessionID, 'EMC', MacCateID, IFNULL(m.MacCateID, '')) AND EM_fnPicked(SessionID, 'EML', ModelID, t.ModelID)
       AND EM_fnPicked(SessionID, 'EEL', MachineID, t.MachineID);
END //

-- One line a machine and job, planned on the period's first day.
CREATE PROCEDURE EM_spMasterDetail_Get(IN SessionID VARCHAR(50), IN DepartID VARCHAR(20), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50),
    IN MachineID VARCHAR(50), IN Periodic VARCHAR(1), IN PeriodID VARCHAR(10))
BEGIN
    CALL EM_spMasterPick(SessionID, DepartID, MacCateID, ModelID, MachineID, PeriodID);
    SELECT p.MachineID, p.MachineName1, p.WorkID, p.WorkName1, p.Date1 AS PlanDate, MONTH(p.Date1) AS iMonth, CAST('' AS CHAR(250)) AS Remark
      FROM EM_tmpPlan p ORDER BY p.MachineID, p.WorkID;
    DROP TEMPORARY TABLE IF EXISTS EM_tmpPlan;
END //

-- The dates in the period on which each job of a day cycle falls due on each machine: its cycle after the last result, then every cycle;
-- a job never done on the machine falls due on the period's first day.
CREATE PROCEDURE EM_spMasterDetail_Calc(IN SessionID VARCHAR(50), IN DepartID VARCHAR(20), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50),
    IN MachineID VARCHAR(50), IN Periodic VARCHAR(1), IN PeriodID VARCHAR(10))
BEGIN
    CALL EM_spMasterPick(SessionID, DepartID, MacCateID, ModelID, MachineID, PeriodID);
    WITH RECURSIVE Due AS (
        SELECT p.MachineID, p.MachineName1, p.WorkID, p.WorkName1, p.CycleDay, p.Date2,
               IF(p.LastDate IS NULL OR p.LastDate >= p.Date1, IFNULL(p.LastDate + INTERVAL p.CycleDay DAY, p.Date1),
                  p.LastDate + INTERVAL (p.CycleDay * CEIL(DATEDIFF(p.Date1, p.LastDate) / p.CycleDay)) DAY) AS PlanDate
          FROM EM_tmpPlan p WHERE p.CycleDay > 0
        UNION ALL
        SELECT u.MachineID, u.MachineName1, u.WorkID, u.WorkName1, u.CycleDay, u.Date2, u.PlanDate + INTERVAL u.CycleDay DAY
          FROM Due u WHERE u.PlanDate + INTERVAL u.CycleDay DAY <= u.Date2)
    SELECT u.MachineID, u.MachineName1, u.WorkID, u.WorkName1, u.PlanDate, MONTH(u.PlanDate) AS iMonth, CAST('' AS CHAR(250)) AS Remark
      FROM Due u WHERE u.PlanDate <= u.Date2 ORDER BY u.PlanDate, u.MachineID, u.WorkID;
    DROP TEMPORARY TABLE IF EXISTS EM_tmpPlan;
END //

-- The sheet AP_ImportExcel saved as z<OutputName>_EM_tmpMasterDetail (MachineID, WorkID, PlanDate, Remark).
CREATE PROCEDURE EM_spMasterDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @EM_sql = CONCAT('SELECT s.MachineID, IFNULL(c.MachineName1, '''') AS MachineName1, s.WorkID, IFNULL(w.WorkName1, '''') AS WorkName1, ',
                         's.PlanDate, MONTH(s.PlanDate) AS iMonth, IFNULL(s.Remark, '''') AS Remark FROM `',
                         REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_EM_tmpMasterDetail'), '`', '``'), '` s ',
                         'LEFT JOIN EM_tblMachine c ON c.MachineID = s.MachineID LEFT JOIN EM_tblWork w ON w.WorkID = s.WorkID');
    PREPARE EM_stmt FROM @EM_sql;
    EXECUTE EM_stmt;
    DEALLOCATE PREPARE EM_stmt;
END //

-- Prints: the documents picked under SessionID (CZ_tblSelectedList, ListPrt) with their lines, into z<OutputName>_EM_tmp<Doc>.
CREATE PROCEDURE EM_spPrintOut(IN OutputName VARCHAR(100), IN Name VARCHAR(64), IN SessionID VARCHAR(20), IN Query TEXT)
BEGIN
    SET @EM_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_', Name, '`');
    SET @EM_sql = CONCAT('DROP TABLE IF EXISTS ', @EM_tbl);
    PREPARE EM_stmt FROM @EM_sql; EXECUTE EM_stmt; DEALLOCATE PREPARE EM_stmt;
    SET @EM_sql = CONCAT('CREATE TABLE ', @EM_tbl, ' AS ', Query), @EM_session = IFNULL(SessionID, '');
    PREPARE EM_stmt FROM @EM_sql; EXECUTE EM_stmt USING @EM_session; DEALLOCATE PREPARE EM_stmt;
END //

CREATE PROCEDURE EM_prtMaster(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spPrintOut(OutputName, 'EM_tmpMaster', SessionID, CONCAT(
        'SELECT m.MRowID, m.MasterID, m.DepartID, IFNULL(b.ObjectName1, '''') AS ObjectName1, m.BranchID, m.Periodic, m.PeriodID, m.Memo1, ',
        'm.Memo2, d.RowID, d.MachineID, IFNULL(c.MachineName1, '''') AS MachineName1, d.WorkID, IFNULL(w.WorkName1, '''') AS WorkName1, ',
        'd.PlanDate, MONTH(d.PlanDate) AS iMonth, d.Remark FROM EM_tblMaster m JOIN EM_tblMasterDetail d ON d.MRowID = m.MRowID AND d.SessionID = '''' ',
        'LEFT JOIN EM_tblMachine c ON c.MachineID = d.MachineID LEFT JOIN EM_tblWork w ON w.WorkID = d.WorkID ',
        'LEFT JOIN CL_tblObjectList b ON b.ObjectID = m.DepartID ',
        'WHERE m.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?) ORDER BY m.MasterID, d.PlanDate, d.MachineID'));
END //

CREATE PROCEDURE EM_prtOrder(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spPrintOut(OutputName, 'EM_tmpOrder', SessionID, CONCAT(
        'SELECT o.MRowID, o.OrderID, o.OrderDate, o.DepartID, o.BranchID, o.ModelID, o.WorkID, IFNULL(w.WorkName1, '''') AS WorkName1, o.StaffID, ',
        'o.Memo1, o.Memo2, d.RowID, d.ServiceID, IFNULL(v.ServiceName1, '''') AS ServiceName1, d.iStaff, d.Duration, d.Remark1, d.Remark2, ',
        '(SELECT GROUP_CONCAT(a.MachineID ORDER BY a.RowID SEPARATOR '', '') FROM EM_tblOrderMac a WHERE a.MRowID = o.MRowID) AS Machines ',
        'FROM EM_tblOrder o LEFT JOIN EM_tblDocDetail d ON d.Kind = ''EO'' AND d.MRowID = o.MRowID AND d.SessionID = '''' ',
        'LEFT JOIN EM_tblService v ON v.ServiceID = d.ServiceID LEFT JOIN EM_tblWork w ON w.WorkID = o.WorkID ',
        'WHERE o.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?) ORDER BY o.OrderID, d.iRow, d.RowID'));
END //

CREATE PROCEDURE EM_prtResult(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spPrintOut(OutputName, 'EM_tmpResult', SessionID, CONCAT(
        'SELECT r.MRowID, r.ResultID, r.ResultDate, IFNULL(o.OrderID, '''') AS OrderID, r.MachineID, IFNULL(c.MachineName1, '''') AS MachineName1, ',
        'r.Review, r.Reviewer, r.iResult, r.Memo1, r.Memo2, d.RowID, d.ServiceID, IFNULL(v.ServiceName1, '''') AS ServiceName1, d.iStaff, ',
        'd.Duration, d.Remark1, d.Remark2 FROM EM_tblResult r LEFT JOIN EM_tblOrder o ON o.MRowID = r.EOMRowID ',
        'LEFT JOIN EM_tblMachine c ON c.MachineID = r.MachineID ',
        'LEFT JOIN EM_tblDocDetail d ON d.Kind = ''ER'' AND d.MRowID = r.MRowID AND d.SessionID = '''' ',
        'LEFT JOIN EM_tblService v ON v.ServiceID = d.ServiceID ',
        'WHERE r.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?) ORDER BY r.ResultID, d.iRow, d.RowID'));
END //

-- The plans' lines of the department and branch (of the model and job, where named) that no order of their job has taken yet (EM_frmOrderGEM).
CREATE PROCEDURE EM_spOrder_GEM(IN DepartID VARCHAR(20), IN BranchID VARCHAR(10), IN ModelID VARCHAR(25), IN WorkID VARCHAR(20))
BEGIN
    SELECT m.MRowID, m.MasterID, m.Periodic, m.PeriodID, d.MachineID, IFNULL(c.MachineName1, '') AS MachineName1, IFNULL(c.ModelID, '') AS ModelID,
           d.WorkID, IFNULL(w.WorkName1, '') AS WorkName1, d.PlanDate, d.Remark
      FROM EM_tblMaster m JOIN EM_tblMasterDetail d ON d.MRowID = m.MRowID AND d.SessionID = ''
      LEFT JOIN EM_tblMachine c ON c.MachineID = d.MachineID LEFT JOIN EM_tblWork w ON w.WorkID = d.WorkID
     WHERE m.DepartID = IFNULL(DepartID, '') AND m.BranchID = IFNULL(BranchID, '')
       AND (IFNULL(ModelID, '') = '' OR c.ModelID = ModelID) AND (IFNULL(WorkID, '') = '' OR d.WorkID = WorkID)
       AND NOT EXISTS (SELECT 1 FROM EM_tblOrder o JOIN EM_tblOrderMac a ON a.MRowID = o.MRowID
                        WHERE o.WorkID = d.WorkID AND a.MachineID = d.MachineID AND a.PlanDate = d.PlanDate)
     ORDER BY d.PlanDate, d.MachineID;
END //

-- The machines of the branch's orders (of the model, where named) that have no result yet (EM_frmResultGeo).
CREATE PROCEDURE EM_spResult_Geo(IN BranchID VARCHAR(10), IN ModelID VARCHAR(25))
BEGIN
    SELECT o.MRowID, o.OrderID, o.OrderDate, o.DepartID, IFNULL(b.ObjectName1, '') AS ObjectName1, a.MachineID,
           IFNULL(c.MachineName1, '') AS MachineName1, o.ModelID, o.WorkID, IFNULL(w.WorkName1, '') AS WorkName1, a.PlanDate, a.WorkDate
      FROM EM_tblOrder o JOIN EM_tblOrderMac a ON a.MRowID = o.MRowID AND a.SessionID = ''
      LEFT JOIN EM_tblMachine c ON c.MachineID = a.MachineID LEFT JOIN EM_tblWork w ON w.WorkID = o.WorkID
      LEFT JOIN CL_tblObjectList b ON b.ObjectID = o.DepartID
     WHERE o.BranchID = IFNULL(BranchID, '') AND (IFNULL(ModelID, '') = '' OR o.ModelID = ModelID)
       AND NOT EXISTS (SELECT 1 FROM EM_tblResult r WHERE r.EOMRowID = o.MRowID AND r.MachineID = a.MachineID)
     ORDER BY o.OrderDate, o.OrderID, a.RowID;
END //

-- The sheet AP_ImportExcel saved as z<OutputName>_EM_tmpOrderDetail (ServiceID, iStaff, Duration, Remark1, Remark2).
CREATE PROCEDURE EM_spOrderDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @EM_sql = CONCAT('SELECT s.ServiceID, IFNULL(v.ServiceName1, '''') AS ServiceName1, '''' AS StructureID, '''' AS StructureText, ',
                         's.iStaff, s.Duration, s.Remark1, s.Remark2, 0 AS iRow FROM `',
                         REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_EM_tmpOrderDetail'), '`', '``'), '` s ',
                         'LEFT JOIN EM_tblService v ON v.ServiceID = s.ServiceID');
    PREPARE EM_stmt FROM @EM_sql;
    EXECUTE EM_stmt;
    DEALLOCATE PREPARE EM_stmt;
END //

DELIMITER ;

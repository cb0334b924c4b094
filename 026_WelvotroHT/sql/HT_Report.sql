-- HT's time reports (HT61 detailed and HT62 monthly time sheets, HT68 the time rules' breaches, HT72 time cards), HT98/99's monthly
-- totals (HT_spMaster_Calc into HT_tblMaster) and HT91's check, all from the time sheets' lines (HT_tblTimeDetail) and the clock's days
-- (HT_tblMachineWork). A line of a day-off sheet (HTA) counts as time off, paid when its shift is (iSalary1 > 0); a bonus sheet's (HTB) as
-- bonus days; days are hours over the shift's hours times its work (ShiftWork).

DELIMITER //

-- The lines of the staff in scope between the dates into HT_tmpLine, with the day figures worked out.
CREATE PROCEDURE HT_spTimeLines(IN SessionID VARCHAR(50), IN DepartID VARCHAR(250), IN EmpID VARCHAR(250), IN Date1 DATE, IN Date2 DATE)
BEGIN
    CALL HT_spEmpScope(SessionID, DepartID, EmpID, Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpLine;
    CREATE TEMPORARY TABLE HT_tmpLine AS
    SELECT q.*, ROUND(IF(q.MenuID IN ('HTA', 'HTB') OR q.iShift > 1 OR q.ShiftHour = 0, 0, (q.WorkHour1 + q.WorkHour2 - q.WorkHourT1 - q.WorkHourT2) / q.ShiftHour * q.ShiftWork), 4) AS WorkDayO,
           ROUND(IF(q.MenuID = 'HTB' AND q.ShiftHour <> 0, (q.WorkHour1 + q.WorkHour2) / q.ShiftHour * q.ShiftWork, 0), 4) AS WorkDayB,
           IF((q.MenuID = 'HTA' OR q.iShift > 1) AND q.iSalary1 = 0, q.WorkHour1 + q.WorkHour2, 0) AS OffHour1,
           IF((q.MenuID = 'HTA' OR q.iShift > 1) AND q.iSalary1 > 0, q.WorkHour1 + q.WorkHour2, 0) AS OffHour2
      FROM (SELECT h.MenuID, h.MRowID, t.EmpRowID, t.EmpID, t.EmpName, t.DepartID3 AS DepartID, t.DepartName, t.JobTitleID3 AS JobTitleID, t.JobTitleName1, t.SexID,
                   d.WorkDate, d.ShiftID, IFNULL(s.ShiftName1, '') AS ShiftName1, IFNULL(s.iShift, 1) AS iShift, IFNULL(s.ShiftHour, 0) AS ShiftHour,
                   IFNULL(s.ShiftWork, 0) AS ShiftWork, IFNULL(s.iSalary1, 0) AS iSalary1,
                   d.WorkHour1, d.WorkHour2, d.WorkHourT1, d.WorkHourT2, d.WorkHourN1, d.WorkHourN2, d.HalfID, d.Remark
              FROM HT_tblTimeDetail d JOIN HT_tblTime h ON h.MRowID = d.MRowID JOIN HT_tmpEmp t ON t.EmpRowID = d.EmpRowID
              LEFT JOIN HT_tblShiftList s ON s.ShiftID = d.ShiftID
             WHERE d.WorkDate BETWEEN Date1 AND Date2) q;
END //

-- HA51 calls it too, with IsAll for the all-shifts box that HT61 passes as IsAllShift: unticked, the lines of unpaid time off (a day-off
-- sheet's or a leave shift's, iSalary1 0) are left out. IsAbsent adds a row for each employee in scope with no line between the dates.
CREATE PROCEDURE HT_rptTimeSheet1(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN JobTitleID VARCHAR(250), IN EmpID VARCHAR(250),
    IN IsAudit BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAllShift BOOLEAN, IN IsAbsent BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100),
    IN IsAll BOOLEAN)
BEGIN
    CALL HT_spTimeLines(SessionID, DepartID, EmpID, Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT t.EmpRowID, t.EmpID, t.EmpName, t.DepartID3 AS DepartID, t.DepartName, l.WorkDate, l.ShiftID, l.ShiftName1, l.WorkHour1, l.WorkHour2,
           l.WorkHourT1 + l.WorkHourT2 AS WorkHourT, l.WorkHourN1 + l.WorkHourN2 AS WorkHourN, l.OffHour1, l.OffHour2,
           IF(l.OffHour1 + l.OffHour2 > 0, 0, l.WorkHour1 - l.WorkHourT1) AS WorkHour1S, l.WorkHourT1 AS WorkHour1T, l.WorkHourN1 AS WorkHour1N1, CAST(0 AS DECIMAL(18,2)) AS WorkHour1N2,
           IF(l.OffHour1 + l.OffHour2 > 0, 0, l.WorkHour2 - l.WorkHourT2) AS WorkHour2S, l.WorkHourT2 AS WorkHour2T, l.WorkHourN2 AS WorkHour2N1, CAST(0 AS DECIMAL(18,2)) AS WorkHour2N2,
           ROUND(IF(l.ShiftHour = 0, 0, l.OffHour1 / l.ShiftHour * l.ShiftWork), 4) AS OffDay1, ROUND(IF(l.ShiftHour = 0, 0, l.OffHour2 / l.ShiftHour * l.ShiftWork), 4) AS OffDay2,
           l.WorkDayO, l.WorkDayB, IFNULL(x.CodeName1, t.SexID) AS SexName1, t.JobTitleName1, IFNULL(o.ObjectName1, '') AS ObjectName1, l.MenuID, l.MRowID
      FROM HT_tmpEmp t LEFT JOIN HT_tmpLine l ON l.EmpRowID = t.EmpRowID LEFT JOIN AP_tblSystemList x ON x.FilterID = 'SexID' AND x.CodeID = t.SexID
      LEFT JOIN HR_tblEmpBank b ON b.RowID = HS_fnEmpBank(t.EmpRowID, Date2) LEFT JOIN CL_tblObjectList o ON o.ObjectID = b.BankObjID
     WHERE HT_fnIn(SessionID, 'CLHJ', t.JobTitleID3, JobTitleID) AND (l.EmpRowID IS NOT NULL OR IsAbsent)
       AND (l.EmpRowID IS NULL OR IsAllShift OR IsAll OR NOT ((l.MenuID = 'HTA' OR l.iShift > 1) AND l.iSalary1 = 0))
     ORDER BY t.EmpID, l.WorkDate, l.ShiftID;
    SET @HT_sql = CONCAT('CREATE OR REPLACE TABLE `z', REPLACE(OutputName, '`', ''), '_HT_tmpTimeSheet1` AS SELECT t.* FROM HT_tmpOut t');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
    CALL HT_spOutput(OutputName, 'HT_tmpTimeSheet2', IsReturn);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpLine;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

-- The period's totals an employee, with the period's standard days (the first day-off rule) and the days worked on weekdays and on Sundays.
CREATE PROCEDURE HT_rptTimeSheet2(IN SessionID VARCHAR(50), IN PeriodID VARCHAR(10), IN DepartID VARCHAR(250), IN JobTitleID VARCHAR(250), IN EmpID VARCHAR(250),
    IN IsAudit BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vD1 DATE;
    DECLARE vD2 DATE;
    DECLARE vStd DECIMAL(18,2);
    SELECT p.Date1, p.Date2, p.WorkDay1 INTO vD1, vD2, vStd FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HT_spTimeLines(SessionID, DepartID, EmpID, vD1, vD2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT l.EmpRowID, l.EmpID, l.EmpName, l.DepartID, l.DepartName, l.JobTitleName1, PeriodID AS PeriodID, IFNULL(vStd, 0) AS WorkDayStd,
           SUM(l.WorkDayO) AS WorkDayO, SUM(l.WorkDayB) AS WorkDayB, SUM(IF(DAYOFWEEK(l.WorkDate) = 1, 0, l.WorkDayO)) AS WorkDayWD,
           SUM(IF(DAYOFWEEK(l.WorkDate) = 1, l.WorkDayO, 0)) AS WorkDayWN,
           ROUND(SUM(IF(l.ShiftHour = 0, 0, l.OffHour1 / l.ShiftHour * l.ShiftWork)), 4) AS OffDay1, ROUND(SUM(IF(l.ShiftHour = 0, 0, l.OffHour2 / l.ShiftHour * l.ShiftWork)), 4) AS OffDay2,
           SUM(l.WorkHour1) AS WorkHour1, SUM(l.WorkHour2) AS WorkHour2, SUM(l.WorkHourT1 + l.WorkHourT2) AS WorkHourT, SUM(l.WorkHourN1 + l.WorkHourN2) AS WorkHourN,
           SUM(l.OffHour1) AS OffHour1, SUM(l.OffHour2) AS OffHour2
      FROM HT_tmpLine l WHERE HT_fnIn(SessionID, 'CLHJ', l.JobTitleID, JobTitleID)
     GROUP BY l.EmpRowID, l.EmpID, l.EmpName, l.DepartID, l.DepartName, l.JobTitleName1
     ORDER BY l.EmpID;
    CALL HT_spOutput(OutputName, 'HT_tmpTimeSheet2', IsReturn);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpLine;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

-- HT68: each employee's overtime hours (the time lines' WorkHourT1 + WorkHourT2) a day (iRule 1), week (2), month (3) or year (4), where he
-- worked some, and his runs of more than 6 working days in a row (5): from the first day (WorkDate) to the last (Date2), with the days worked.
-- The month counts whole months (from Date1's first day to Date2's month's last), the year from January 1 of Date2's year to Date2.
CREATE PROCEDURE HT_rpt68TimeRule(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN EmpID VARCHAR(250), IN UserID VARCHAR(20),
    IN iRule TINYINT, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL HT_spTimeLines(SessionID, DepartID, EmpID, CASE iRule WHEN 3 THEN Date1 - INTERVAL DAYOFMONTH(Date1) - 1 DAY WHEN 4 THEN MAKEDATE(YEAR(Date2), 1) ELSE Date1 END,
                        IF(iRule = 3, LAST_DAY(Date2), Date2));
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT t.EmpID, t.EmpName, t.DepartName, MIN(q.WorkDate) AS WorkDate, MAX(q.WorkDate) AS Date2, COUNT(*) AS WorkDay, SUM(q.WorkHourT) AS WorkHourT,
           ELT(iRule, N'Giờ TC/Ngày', N'Giờ TC/Tuần', N'Giờ TC/Tháng', N'Giờ TC/Năm', N'Quá 6 ngày liên tục') AS RuleName
      FROM (SELECT l.EmpRowID, l.WorkDate, SUM(l.WorkHourT1 + l.WorkHourT2) AS WorkHourT, ROW_NUMBER() OVER (PARTITION BY l.EmpRowID ORDER BY l.WorkDate) AS iRow
              FROM HT_tmpLine l WHERE l.MenuID <> 'HTB' AND l.OffHour1 + l.OffHour2 = 0 AND l.WorkHour1 + l.WorkHour2 > 0 GROUP BY l.EmpRowID, l.WorkDate) q
      JOIN HT_tmpEmp t ON t.EmpRowID = q.EmpRowID
     GROUP BY t.EmpRowID, t.EmpID, t.EmpName, t.DepartName, ELT(iRule, q.WorkDate, YEARWEEK(q.WorkDate, 3), DATE_FORMAT(q.WorkDate, '%Y%m'), YEAR(q.WorkDate),
              q.WorkDate - INTERVAL q.iRow DAY)
    HAVING IF(iRule = 5, COUNT(*) > 6, SUM(q.WorkHourT) > 0)
     ORDER BY t.EmpID, MIN(q.WorkDate);
    CALL HT_spOutput(OutputName, 'HT_tmp68TimeRule', IsReturn);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpLine;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

-- Time cards: a line an employee and day of the range, with the clock's in and out and the hours.
CREATE PROCEDURE HT_rptTimeCard(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN EmpID VARCHAR(250), IN IsReturn BOOLEAN,
    IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_spEmpScope(SessionID, DepartID, EmpID, Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT t.EmpRowID, t.EmpID, t.EmpName, t.DepartName, w.WorkDate, w.ShiftID, w.TimeIn, w.TimeOut, w.WorkHour, w.WorkHourT, w.WorkHourN, w.LateMin, w.EarlyMin
      FROM HT_tblMachineWork w JOIN HT_tmpEmp t ON t.EmpRowID = w.EmpRowID
     WHERE w.WorkDate BETWEEN Date1 AND Date2 ORDER BY t.EmpID, w.WorkDate;
    CALL HT_spOutput(OutputName, 'HT_tmpTimeCard1', IsReturn);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

-- HT98/99: the period's totals of the staff in scope into HT_tblMaster (replacing theirs), with the overtime registered (HTO).
CREATE PROCEDURE HT_spMaster_Calc(IN SessionID VARCHAR(50), IN BranchID VARCHAR(250), IN DepartID VARCHAR(250), IN Date1 DATE, IN Date2 DATE, IN EmpID VARCHAR(250),
    IN UserID VARCHAR(20))
BEGIN
    DECLARE vPeriod VARCHAR(10) DEFAULT HT_fnPeriodID(Date1);
    CALL HT_spTimeLines(SessionID, DepartID, EmpID, Date1, Date2);
    DELETE m FROM HT_tblMaster m WHERE m.PeriodID = vPeriod AND m.EmpRowID IN (SELECT t.EmpRowID FROM HT_tmpEmp t);
    INSERT INTO HT_tblMaster (PeriodID, EmpRowID, WorkDay, WorkHour1, WorkHour2, WorkHourT, WorkHourN, OffDay, BonusDay, OverHour, CreatorID)
    SELECT vPeriod, t.EmpRowID, IFNULL(SUM(l.WorkDayO), 0), IFNULL(SUM(l.WorkHour1), 0), IFNULL(SUM(l.WorkHour2), 0), IFNULL(SUM(l.WorkHourT1 + l.WorkHourT2), 0),
           IFNULL(SUM(l.WorkHourN1 + l.WorkHourN2), 0), IFNULL(ROUND(SUM(IF(l.ShiftHour = 0, 0, l.OffHour2 / l.ShiftHour * l.ShiftWork)), 4), 0), IFNULL(SUM(l.WorkDayB), 0),
           IFNULL((SELECT SUM(o.OverHour) FROM HT_tblTimeOverDetail o WHERE o.EmpRowID = t.EmpRowID AND o.MRowID <> '' AND o.WorkDate BETWEEN Date1 AND Date2), 0),
           IFNULL(UserID, '')
      FROM HT_tmpEmp t LEFT JOIN HT_tmpLine l ON l.EmpRowID = t.EmpRowID
     WHERE CZ_fnBranch(SessionID, 'ADB', t.BranchID3)
     GROUP BY t.EmpRowID;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpLine;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

-- HT91: the period's days an employee, as the sheets give them and as the clock does; WorkDate (the period's first day) names the month of
-- his lines that HT_spViewCheck12 gives the detail page.
CREATE PROCEDURE HT_spViewCheck11(IN PeriodID VARCHAR(10), IN BranchID VARCHAR(250), IN DepartID VARCHAR(250), IN EmpID VARCHAR(250))
BEGIN
    DECLARE vD1 DATE;
    DECLARE vD2 DATE;
    SELECT p.Date1, p.Date2 INTO vD1, vD2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HT_spTimeLines('', DepartID, EmpID, vD1, vD2);
    SELECT t.EmpRowID, t.EmpID, t.EmpName, t.DepartName, vD1 AS WorkDate, IFNULL(SUM(l.WorkDayO), 0) AS WorkDayO, IFNULL(SUM(l.WorkHour1 + l.WorkHour2), 0) AS WorkHour,
           (SELECT COUNT(*) FROM HT_tblMachineWork w WHERE w.EmpRowID = t.EmpRowID AND w.WorkDate BETWEEN vD1 AND vD2 AND w.WorkHour > 0) AS MachineDay,
           (SELECT IFNULL(SUM(w.WorkHour), 0) FROM HT_tblMachineWork w WHERE w.EmpRowID = t.EmpRowID AND w.WorkDate BETWEEN vD1 AND vD2) AS MachineHour
      FROM HT_tmpEmp t LEFT JOIN HT_tmpLine l ON l.EmpRowID = t.EmpRowID
     WHERE HT_fnIn('', 'ADB', t.BranchID3, BranchID)
     GROUP BY t.EmpRowID, t.EmpID, t.EmpName, t.DepartName ORDER BY t.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpLine;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

-- The employee's lines of the month of WorkDate, with the sheet each stands on.
CREATE PROCEDURE HT_spViewCheck12(IN WorkDate DATE, IN EmpRowID VARCHAR(20))
BEGIN
    SELECT h.MenuID, h.MRowID AS HTMRowID, d.WorkDate, d.ShiftID, d.WorkHour1, d.WorkHour2, d.WorkHourT1 + d.WorkHourT2 AS WorkHourT,
           d.WorkHourN1 + d.WorkHourN2 AS WorkHourN, d.Remark
      FROM HT_tblTimeDetail d JOIN HT_tblTime h ON h.MRowID = d.MRowID
     WHERE d.EmpRowID = EmpRowID AND d.WorkDate BETWEEN DATE_FORMAT(WorkDate, '%Y-%m-01') AND LAST_DAY(WorkDate)
     ORDER BY d.WorkDate, d.ShiftID;
END //

DELIMITER ;

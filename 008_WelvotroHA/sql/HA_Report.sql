-- HA reports on the payment batches, the salary results and HT's clock: each writes z<OutputName>_<its name> and returns the rows when IsReturn.

DELIMITER //

-- HA77: employees who quit between the dates, with what the HA payment batches of those periods paid them.
CREATE PROCEDURE HA_rptPaymentD(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50),
    IN EmpID VARCHAR(20), IN iReport TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spEmpList_OnDate(Date2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, e.EnterDate, q.Date1 AS QuitDate,
           q.QuitID, q.DecisionNo, q.Remark1,
           (SELECT IFNULL(SUM(d.PayAmt), 0) FROM HA_tblPaymentDetail d JOIN HA_tblPayment p ON p.MRowID = d.MRowID
              JOIN AD_tblPeriodList l ON l.PeriodID = p.PeriodID
             WHERE d.SessionID = '' AND d.EmpRowID = e.EmpRowID AND l.Date2 >= Date1 AND l.Date1 <= Date2) AS PayAmt,
           (SELECT IFNULL(SUM(d.BankFee), 0) FROM HA_tblPaymentDetail d JOIN HA_tblPayment p ON p.MRowID = d.MRowID
              JOIN AD_tblPeriodList l ON l.PeriodID = p.PeriodID
             WHERE d.SessionID = '' AND d.EmpRowID = e.EmpRowID AND l.Date2 >= Date1 AND l.Date1 <= Date2) AS BankFee
      FROM HR_tblEmpQuit q
      JOIN HR_tmpEmp e ON e.EmpRowID = q.EmpRowID
     WHERE q.iPause = 0 AND q.Date1 BETWEEN Date1 AND Date2
       AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     ORDER BY e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HA_rptPaymentD', IsReturn);
END //

-- HA76: each employee's pay in the period against the period before it (the latest one ending before it starts).
CREATE PROCEDURE HA_rptSalaryDiff(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50),
    IN EmpID VARCHAR(20), IN iReport TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vPrev VARCHAR(10) DEFAULT '';
    SELECT l.PeriodID INTO vPrev FROM AD_tblPeriodList l
     WHERE l.Date2 < (SELECT c.Date1 FROM AD_tblPeriodList c WHERE c.PeriodID = PeriodID) ORDER BY l.Date2 DESC LIMIT 1;
    CALL HR_spEmpList_OnDate(Date2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, vPrev AS PeriodID1, PeriodID AS PeriodID2,
           SUM(IF(p.PeriodID = vPrev, d.PayAmt, 0)) AS PayAmt1, SUM(IF(p.PeriodID = PeriodID, d.PayAmt, 0)) AS PayAmt2,
           SUM(IF(p.PeriodID = PeriodID, d.PayAmt, -d.PayAmt)) AS DiffAmt
      FROM HA_tblPaymentDetail d
      JOIN HA_tblPayment p ON p.MRowID = d.MRowID
      JOIN HR_tmpEmp e ON e.EmpRowID = d.EmpRowID
     WHERE d.SessionID = '' AND p.PeriodID IN (vPrev, PeriodID)
       AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     GROUP BY e.BranchID3, e.DepartID3, e.DepartName, e.EmpID, e.EmpName
     ORDER BY e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HA_rptSalaryDiff', IsReturn);
END //

DELIMITER ;

DELIMITER //

-- HA65: the income tax withheld from each employee's pay in the period, with the taxable income, from the salary results.
CREATE PROCEDURE HA_rptPitSheet(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50),
    IN EmpID VARCHAR(20), IN iReport TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spEmpList_OnDate(Date2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, e.TaxCode, s.PeriodID,
           s.IncomeAmt1, s.IncomeAmt2, s.InsurAmt, s.AmountPIT, s.RemainAmt
      FROM HS_tblSalary s
      JOIN HR_tmpEmp e ON e.EmpRowID = s.EmpRowID
     WHERE s.PeriodID = PeriodID AND s.AmountPIT <> 0
       AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     ORDER BY e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HA_rptPitSheet', IsReturn);
END //

-- HA41: each scan of the time clock (HT_tblMachineTime1, by the employee's code) between the dates, with the day and shift it counts for.
CREATE PROCEDURE HA_rptScanSheet(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50),
    IN EmpID VARCHAR(20), IN iReport TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spEmpList_OnDate(Date2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, m.WorkDate, m.ScanTime, m.ShiftID,
           IFNULL(s.ShiftName1, '') AS ShiftName1, m.OffsetID, m.WorkHour, m.IsFixed
      FROM HT_tblMachineTime1 m
      JOIN HR_tmpEmp e ON e.EmpID = m.EmpID
      LEFT JOIN HT_tblShiftList s ON s.ShiftID = m.ShiftID
     WHERE m.WorkDate BETWEEN Date1 AND Date2
       AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     ORDER BY e.DepartID3, e.EmpID, m.ScanTime;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HA_rptScanSheet', IsReturn);
END //

-- HA58: each day the clock worked out (HT_tblMachineWork) between the dates: the shift's hours against the hours clocked, the difference
-- (clocked less the shift's), and the minutes late and early.
CREATE PROCEDURE HA_rptTimeDiff(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50),
    IN EmpID VARCHAR(20), IN iReport TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spEmpList_OnDate(Date2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, w.WorkDate, w.ShiftID,
           IFNULL(s.ShiftName1, '') AS ShiftName1, w.TimeIn, w.TimeOut, IFNULL(s.ShiftHour, 0) AS ShiftHour, w.WorkHour,
           w.WorkHour - IFNULL(s.ShiftHour, 0) AS DiffHour, w.WorkHourT, w.LateMin, w.EarlyMin
      FROM HT_tblMachineWork w
      JOIN HR_tmpEmp e ON e.EmpRowID = w.EmpRowID
      LEFT JOIN HT_tblShiftList s ON s.ShiftID = w.ShiftID
     WHERE w.WorkDate BETWEEN Date1 AND Date2
       AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     ORDER BY e.DepartID3, e.EmpID, w.WorkDate;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HA_rptTimeDiff', IsReturn);
END //

DELIMITER ;

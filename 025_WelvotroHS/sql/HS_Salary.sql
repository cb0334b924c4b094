-- HS salary results: one row an employee and period, written by the salary calculation (HAZ2/HS_spMaster_Calc), with the
-- rates it used and the totals that the summary reports, the pay slips and HA's payment batches read (Allowance: the allowance calculation's part; RemainAmt: net pay).
-- The pay by kind adds up to its total: time pay SalaryAmt1 = SalaryAmt1O (paid leave) + 1S (normal days) + 1A (extra hours at 100 %)
-- + 1T (their overtime rate above 100 %) + 1N (the night rate above 100 %); piece pay SalaryAmt2 = 2S (the pieces) + 2A + 2T + 2N;
-- Allowance = AllowanceM (kinds fixed by the month, CalcID C03) + AllowanceP (the other kinds).

CREATE TABLE HS_tblSalary (
    PeriodID    VARCHAR(10)   NOT NULL,
    EmpRowID    VARCHAR(20)   NOT NULL,
    SalaryBasic DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryInsur DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryBonus DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkDayO    DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkDayB    DECIMAL(18,2) NOT NULL DEFAULT 0,
    OffDay2     DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryAmt1  DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryAmt2  DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryAmt1O DECIMAL(18,2) NOT NULL DEFAULT 0, SalaryAmt1S DECIMAL(18,2) NOT NULL DEFAULT 0, SalaryAmt1A DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryAmt1T DECIMAL(18,2) NOT NULL DEFAULT 0, SalaryAmt1N DECIMAL(18,2) NOT NULL DEFAULT 0, SalaryAmt2S DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryAmt2A DECIMAL(18,2) NOT NULL DEFAULT 0, SalaryAmt2T DECIMAL(18,2) NOT NULL DEFAULT 0, SalaryAmt2N DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryAmt   DECIMAL(18,2) NOT NULL DEFAULT 0,
    Allowance   DECIMAL(18,2) NOT NULL DEFAULT 0,
    AllowanceM  DECIMAL(18,2) NOT NULL DEFAULT 0,
    AllowanceP  DECIMAL(18,2) NOT NULL DEFAULT 0,
    BonusAmt    DECIMAL(18,2) NOT NULL DEFAULT 0,
    IncomeAmt1  DECIMAL(18,2) NOT NULL DEFAULT 0,
    IncomeAmt2  DECIMAL(18,2) NOT NULL DEFAULT 0,
    UnionAmt    DECIMAL(18,2) NOT NULL DEFAULT 0,
    InsurAmt    DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmountPIT   DECIMAL(18,2) NOT NULL DEFAULT 0,
    AdvanceAmt  DECIMAL(18,2) NOT NULL DEFAULT 0,
    RemainAmt   DECIMAL(18,2) NOT NULL DEFAULT 0,
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    PRIMARY KEY (PeriodID, EmpRowID)
);

DELIMITER //

-- HA71/HS's monthly summary: each employee's results of the period with his department as at its end, written as
-- z<OutputName>_HS_tmpSalarySumM2 for the pivot.
CREATE PROCEDURE HS_rptSalarySumM(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN IsAudit BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, e.JobTitleName1, s.PeriodID,
           s.WorkDayO, s.WorkDayB, s.OffDay2, s.SalaryAmt1O, s.SalaryAmt1S, s.SalaryAmt1A, s.SalaryAmt1T, s.SalaryAmt1N, s.SalaryAmt1, s.SalaryAmt2S,
           s.SalaryAmt2A, s.SalaryAmt2T, s.SalaryAmt2N, s.SalaryAmt2, s.SalaryAmt, s.AllowanceM, s.AllowanceP, s.Allowance, s.BonusAmt, s.IncomeAmt1, s.IncomeAmt2,
           s.InsurAmt, s.UnionAmt, s.AmountPIT, s.AdvanceAmt, s.RemainAmt
      FROM HS_tblSalary s
      JOIN HR_tmpEmp e ON e.EmpRowID = s.EmpRowID
     WHERE s.PeriodID = PeriodID AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     ORDER BY e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HS_tmpSalarySumM2', IsReturn);
END //

DELIMITER ;

DELIMITER //

-- HA72/HS's yearly summary: each employee's results summed over the periods from PeriodID1 to PeriodID2, written as
-- z<OutputName>_HS_tmpSalarySumY2 for the pivot.
CREATE PROCEDURE HS_rptSalarySumY(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN IsAudit BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID2;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, e.JobTitleName1,
           SUM(s.WorkDayO) AS WorkDayO, SUM(s.WorkDayB) AS WorkDayB, SUM(s.OffDay2) AS OffDay, SUM(s.SalaryAmt1) AS SalaryAmt1,
           SUM(s.SalaryAmt1O) AS SalaryAmt1O, SUM(s.SalaryAmt1S) AS SalaryAmt1S, SUM(s.SalaryAmt1A) AS SalaryAmt1A, SUM(s.SalaryAmt1T) AS SalaryAmt1T,
           SUM(s.SalaryAmt1N) AS SalaryAmt1N, SUM(s.SalaryAmt2S) AS SalaryAmt2S, SUM(s.SalaryAmt2A) AS SalaryAmt2A, SUM(s.SalaryAmt2T) AS SalaryAmt2T,
           SUM(s.SalaryAmt2N) AS SalaryAmt2N, SUM(s.AllowanceM) AS AllowanceM, SUM(s.AllowanceP) AS AllowanceP,
           SUM(s.SalaryAmt2) AS SalaryAmt2, SUM(s.SalaryAmt) AS SalaryAmt, SUM(s.Allowance) AS Allowance, SUM(s.BonusAmt) AS BonusAmt,
           SUM(s.IncomeAmt1) AS IncomeAmt1, SUM(s.IncomeAmt2) AS IncomeAmt2, SUM(s.InsurAmt) AS InsurAmt, SUM(s.UnionAmt) AS UnionAmt,
           SUM(s.AmountPIT) AS AmountPIT, SUM(s.AdvanceAmt) AS AdvanceAmt, SUM(s.RemainAmt) AS RemainAmt
      FROM HS_tblSalary s
      JOIN HR_tmpEmp e ON e.EmpRowID = s.EmpRowID
     WHERE s.PeriodID BETWEEN PeriodID1 AND PeriodID2 AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     GROUP BY e.BranchID3, e.DepartID3, e.DepartName, e.EmpID, e.EmpName, e.JobTitleName1
     ORDER BY e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HS_tmpSalarySumY2', IsReturn);
END //

DELIMITER ;

DELIMITER //

-- HA73/HA74 (HS's payment lists): each employee's net pay of the period (iReport 1) or the advances its slips paid him (2, Tạm ứng),
-- iFilter 1 those paid by transfer (an account in force at the period's end, at the bank BankObjID when one is named), 2 those paid
-- in cash (no account); written as z<OutputName>_HS_tmpPayment2 for the pivot.
CREATE PROCEDURE HS_rptPayment(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN BankObjID VARCHAR(50), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN iReport TINYINT, IN iFilter TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, IFNULL(x.SexName1, '') AS SexName1, e.JobTitleName1,
           s.PeriodID, s.RemainAmt, IFNULL(b.BankObjID, '') AS BankObjID, IFNULL(o.ObjectName1, '') AS ObjectName1, IFNULL(b.AcctNo, '') AS BankNo,
           IFNULL(b.Owner, '') AS OwnerName, IFNULL(o.ObjectName1, '') AS BankName, IFNULL(o.Address1, '') AS BankAddress, '' AS BankBranch
      FROM (SELECT s1.PeriodID, s1.EmpRowID, s1.RemainAmt FROM HS_tblSalary s1 WHERE iReport <> 2
            UNION ALL
            SELECT p.PeriodID, d.EmpRowID, SUM(d.Amount) FROM HS_tblPaymentDetail d JOIN HS_tblPayment p ON p.MRowID = d.MRowID
             WHERE iReport = 2 AND d.SessionID = '' AND p.IsAdvance AND p.PeriodID = PeriodID GROUP BY p.PeriodID, d.EmpRowID) s
      JOIN HR_tmpEmp e ON e.EmpRowID = s.EmpRowID
      LEFT JOIN CL_tblSexList x ON x.SexID = e.SexID
      LEFT JOIN HR_tblEmpBank b ON b.RowID = HS_fnEmpBank(e.EmpRowID, vDate2)
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = b.BankObjID
     WHERE s.PeriodID = PeriodID AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
       AND IF(iFilter = 2, b.RowID IS NULL, b.RowID IS NOT NULL AND WM_fnIn(SessionID, 'CLB', b.BankObjID, BankObjID))
     ORDER BY e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HS_tmpPayment2', IsReturn);
END //

DELIMITER ;

DELIMITER //

-- HA75/HS's pay slip: each employee's results of the period with the rates the calculation used, written as
-- z<OutputName>_HS_tmpSalaryCard3, which the pivot reads to mail each employee (EmpRowID) his slip: HS36's first template
-- (MailRowID) as a PDF to his office e-mail, else his own (EmpEmail).
CREATE PROCEDURE HS_rptSalaryCard(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN IsAudit BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, e.JobTitleName1, s.PeriodID,
           s.SalaryBasic, s.SalaryInsur, s.SalaryBonus, s.WorkDayO, s.WorkDayB, s.OffDay2, s.SalaryAmt1O, s.SalaryAmt1S, s.SalaryAmt1A, s.SalaryAmt1T,
           s.SalaryAmt1N, s.SalaryAmt1, s.SalaryAmt2S, s.SalaryAmt2A, s.SalaryAmt2T, s.SalaryAmt2N, s.SalaryAmt2, s.SalaryAmt,
           s.AllowanceM, s.AllowanceP, s.Allowance, s.BonusAmt, s.IncomeAmt1, s.IncomeAmt2, s.InsurAmt, s.UnionAmt, s.AmountPIT, s.AdvanceAmt, s.RemainAmt,
           e.EmpRowID, IF(e.O_Email = '', e.P_Email, e.O_Email) AS EmpEmail,
           IFNULL((SELECT MIN(f.MRowID) FROM FR_tblFastReport f WHERE f.ReportID = 'HS36'), '') AS MailRowID
      FROM HS_tblSalary s
      JOIN HR_tmpEmp e ON e.EmpRowID = s.EmpRowID
     WHERE s.PeriodID = PeriodID AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     ORDER BY e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HS_tmpSalaryCard3', IsReturn);
END //

DELIMITER ;

DELIMITER //

-- The time lines (HT_spTimeLines) between the dates by employee, period (HT_fnPeriodID) and shift, in HS_tmpHours: the overtime and night
-- hours of time work, the normal days (WorkDayO) and, as days' pay (the shift's days / its hours, 8 hours a day where it has none), the paid
-- leave (OffDay2), the overtime of time work (WorkHourT1) at 100 % (DayA1) and above it at the shift's overtime factor (Factor2 - 1, DayT1),
-- the night hours at the night factors (Factor3 - 1 for WorkHourN1, DayN1; Factor4 - 1 for the piece work's WorkHourN2, DayN2) and the
-- piece work's overtime (WorkHourT2) above 100 % (DayT2).
CREATE PROCEDURE HS_spHours(IN Date1 DATE, IN Date2 DATE)
BEGIN
    CALL HT_spTimeLines('', '', '', Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HS_tmpHours;
    CREATE TEMPORARY TABLE HS_tmpHours AS
    SELECT l.EmpRowID, HT_fnPeriodID(l.WorkDate) AS PeriodID, l.ShiftID, SUM(l.WorkHourT1) AS WorkHourT1, SUM(l.WorkHourN1) AS WorkHourN1,
           SUM(l.WorkDayO) AS WorkDayO, SUM(IF(l.ShiftHour = 0, 0, l.OffHour2 / l.ShiftHour * l.ShiftWork)) AS OffDay2, SUM(l.WorkHourT1 * l.DayH) AS DayA1,
           SUM(l.WorkHourT1 * l.DayH * GREATEST(l.Factor2 - 1, 0)) AS DayT1, SUM(l.WorkHourN1 * l.DayH * GREATEST(l.Factor3 - 1, 0)) AS DayN1,
           SUM(l.WorkHourT2 * l.DayH * GREATEST(l.Factor2 - 1, 0)) AS DayT2, SUM(l.WorkHourN2 * l.DayH * GREATEST(l.Factor4 - 1, 0)) AS DayN2
      FROM (SELECT t.*, IF(t.ShiftHour > 0 AND t.ShiftWork > 0, t.ShiftWork / t.ShiftHour, 1 / 8) AS DayH, IFNULL(f.Factor2, 0) AS Factor2,
                   IFNULL(f.Factor3, 0) AS Factor3, IFNULL(f.Factor4, 0) AS Factor4
              FROM HT_tmpLine t LEFT JOIN HT_tblShiftList f ON f.ShiftID = t.ShiftID) l
     GROUP BY l.EmpRowID, HT_fnPeriodID(l.WorkDate), l.ShiftID;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpLine;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

-- HS98/HS99 (and HA's HA_frmMaster2_Calc): each employee of the branch, departments and employee picked who works in the period gets
-- his results for it, replacing those of an earlier run (the allowance run's Allowance stays). From HR: the salary record in force at
-- the period's end (basic, insurance and bonus pay, standard days iDayStd, 26 when none, the insurance and tax flags and the PIT table),
-- the days employed in the period (from entry or to leaving, on the standard days), the dependants for tax (HR_tblEmpFamily.IsPIT);
-- from HI's setup the employee's shares of the insurance, on the insurance pay up to each cap; from HS's own slips the advances paid
-- and the loan repayments of the period; from HT the piece pay SalaryAmt2S, the period's pieces (HT_spItemLines) each at its rate for the
-- employee (HT_fnItemPrice, by which HT92's check HT_spViewCheck22 finds the pieces left unpriced), and from HT's time lines
-- (HS_spHours) the paid leave days OffDay2, whose share of the days' pay is SalaryAmt1O (the rest SalaryAmt1S), and the hours beyond
-- the days' pay at the hour's pay (basic pay / standard days * HS_spHours' days an hour): overtime of time work at 100 % (SalaryAmt1A)
-- and above it (SalaryAmt1T), night hours (SalaryAmt1N; the piece work's SalaryAmt2N), the piece work's overtime above 100 % (SalaryAmt2T;
-- its 100 % its pieces pay). Net pay RemainAmt = income - insurance - union fee - income tax - advances.
CREATE PROCEDURE HS_spMaster_Calc(IN SessionID VARCHAR(20), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN PeriodID VARCHAR(10),
    IN EmpID VARCHAR(20), IN UserID VARCHAR(20))
BEGIN
    DECLARE vDate1 DATE DEFAULT CURDATE();
    DECLARE vDate2 DATE DEFAULT CURDATE();
    DECLARE vDays INT DEFAULT 1;
    SELECT p.Date1, p.Date2 INTO vDate1, vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    SET vDays = DATEDIFF(vDate2, vDate1) + 1;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HS_tmpCalc;
    CREATE TEMPORARY TABLE HS_tmpCalc AS
    SELECT e.EmpRowID, r.SalaryBasic, r.SalaryInsur, r.SalaryBonus, IF(r.iDayStd > 0, r.iDayStd, 26) AS DayStd, r.IsPIT, r.IsSI, r.IsHI, r.IsJL,
           r.IsUF, r.PITID,
           (DATEDIFF(LEAST(vDate2, IFNULL((SELECT MIN(q.Date1) - INTERVAL 1 DAY FROM HR_tblEmpQuit q WHERE q.EmpRowID = e.EmpRowID AND q.iPause = 0
                                             AND q.Date1 > vDate1), vDate2)),
                     GREATEST(vDate1, IFNULL(e.EnterDate, vDate1))) + 1) AS DaysIn,
           (SELECT COUNT(*) FROM HR_tblEmpFamily f WHERE f.EmpRowID = e.EmpRowID AND f.IsPIT) AS Dependants
      FROM HR_tmpEmp e
      JOIN HR_tblEmpSalary r ON r.RowID = (SELECT r2.RowID FROM HR_tblEmpSalary r2 WHERE r2.EmpRowID = e.EmpRowID AND r2.Date1 <= vDate2
                                           ORDER BY r2.Date1 DESC LIMIT 1)
     WHERE WM_fnIn(SessionID, 'ADB', e.BranchID3, BranchID) AND WM_fnIn(SessionID, 'ADD', e.DepartID3, DepartID)
       AND WM_fnIn(SessionID, 'HRE', e.EmpID, EmpID)
       AND IFNULL(e.EnterDate, vDate1) <= vDate2
       AND NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit q WHERE q.EmpRowID = e.EmpRowID AND q.iPause = 0 AND q.Date1 <= vDate1);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    ALTER TABLE HS_tmpCalc ADD WorkDayO DECIMAL(18,2) NOT NULL DEFAULT 0, ADD SalaryAmt1 DECIMAL(18,2) NOT NULL DEFAULT 0,
        ADD BonusAmt DECIMAL(18,2) NOT NULL DEFAULT 0, ADD InsurAmt DECIMAL(18,2) NOT NULL DEFAULT 0, ADD UnionAmt DECIMAL(18,2) NOT NULL DEFAULT 0,
        ADD AdvanceAmt DECIMAL(18,2) NOT NULL DEFAULT 0, ADD SalaryAmt2 DECIMAL(18,2) NOT NULL DEFAULT 0;
    CALL HT_spItemLines('', '', '', vDate1, vDate2);
    UPDATE HS_tmpCalc c SET c.SalaryAmt2 = (SELECT IFNULL(ROUND(SUM(l.QtyUM * IFNULL(HT_fnItemPrice(PeriodID, l.EmpRowID, l.ItemID, l.SeriesID, l.StepID, 1), 0)), 0), 0)
        FROM HT_tmpItemLine l WHERE l.EmpRowID = c.EmpRowID);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItemLine;
    CALL HS_spHours(vDate1, vDate2);
    ALTER TABLE HS_tmpCalc ADD OffDay2 DECIMAL(18,2) NOT NULL DEFAULT 0, ADD SalaryAmt1O DECIMAL(18,2) NOT NULL DEFAULT 0,
        ADD SalaryAmt1A DECIMAL(18,2) NOT NULL DEFAULT 0, ADD SalaryAmt1T DECIMAL(18,2) NOT NULL DEFAULT 0, ADD SalaryAmt1N DECIMAL(18,2) NOT NULL DEFAULT 0,
        ADD SalaryAmt2T DECIMAL(18,2) NOT NULL DEFAULT 0, ADD SalaryAmt2N DECIMAL(18,2) NOT NULL DEFAULT 0;
    UPDATE HS_tmpCalc c JOIN (SELECT h1.EmpRowID, SUM(h1.OffDay2) AS OffDay2, SUM(h1.DayA1) AS DayA1, SUM(h1.DayT1) AS DayT1, SUM(h1.DayN1) AS DayN1,
                                     SUM(h1.DayT2) AS DayT2, SUM(h1.DayN2) AS DayN2 FROM HS_tmpHours h1 GROUP BY h1.EmpRowID) h ON h.EmpRowID = c.EmpRowID
       SET c.OffDay2 = ROUND(h.OffDay2, 2), c.SalaryAmt1A = ROUND(c.SalaryBasic * h.DayA1 / c.DayStd, 0),
           c.SalaryAmt1T = ROUND(c.SalaryBasic * h.DayT1 / c.DayStd, 0), c.SalaryAmt1N = ROUND(c.SalaryBasic * h.DayN1 / c.DayStd, 0),
           c.SalaryAmt2T = ROUND(c.SalaryBasic * h.DayT2 / c.DayStd, 0), c.SalaryAmt2N = ROUND(c.SalaryBasic * h.DayN2 / c.DayStd, 0);
    DROP TEMPORARY TABLE IF EXISTS HS_tmpHours;
    UPDATE HS_tmpCalc c SET c.WorkDayO = IF(c.DaysIn >= vDays, c.DayStd, ROUND(c.DayStd * GREATEST(c.DaysIn, 0) / vDays, 1));
    UPDATE HS_tmpCalc c
      LEFT JOIN HI_tblSetup h ON TRUE
       SET c.SalaryAmt1 = ROUND(c.SalaryBasic * c.WorkDayO / c.DayStd, 0),
           c.SalaryAmt1O = ROUND(c.SalaryBasic * LEAST(c.OffDay2, c.WorkDayO) / c.DayStd, 0), c.BonusAmt = ROUND(c.SalaryBonus * c.WorkDayO / c.DayStd, 0),
           c.InsurAmt = ROUND(IF(c.IsSI, LEAST(c.SalaryInsur, IFNULL(NULLIF(h.SalaryMaxSI, 0), c.SalaryInsur)) * IFNULL(h.PercentSI1, 0) / 100, 0)
                            + IF(c.IsHI, LEAST(c.SalaryInsur, IFNULL(NULLIF(h.SalaryMaxHI, 0), c.SalaryInsur)) * IFNULL(h.PercentHI1, 0) / 100, 0)
                            + IF(c.IsJL, LEAST(c.SalaryInsur, IFNULL(NULLIF(h.SalaryMaxJL, 0), c.SalaryInsur)) * IFNULL(h.PercentJL1, 0) / 100, 0), 0),
           c.UnionAmt = ROUND(IF(c.IsUF, LEAST(c.SalaryInsur, IFNULL(NULLIF(h.SalaryMaxUF, 0), c.SalaryInsur)) * IFNULL(h.PercentUF1, 0) / 100, 0), 0),
           c.AdvanceAmt = (SELECT IFNULL(SUM(d.Amount), 0) FROM HS_tblPaymentDetail d JOIN HS_tblPayment p ON p.MRowID = d.MRowID
                            WHERE d.SessionID = '' AND d.EmpRowID = c.EmpRowID AND p.PeriodID = PeriodID AND p.IsAdvance)
                        + (SELECT IFNULL(SUM(d.PayAmt), 0) FROM HS_tblLoanDetail d JOIN HS_tblLoan l ON l.MRowID = d.MRowID
                            WHERE d.SessionID = '' AND d.EmpRowID = c.EmpRowID AND l.PeriodID = PeriodID);
    DELETE s FROM HS_tblSalary s WHERE s.PeriodID = PeriodID AND s.Allowance = 0 AND s.EmpRowID IN (SELECT c.EmpRowID FROM HS_tmpCalc c);
    INSERT INTO HS_tblSalary (PeriodID, EmpRowID, SalaryBasic, SalaryInsur, SalaryBonus, WorkDayO, OffDay2, SalaryAmt1O, SalaryAmt1S, SalaryAmt1A, SalaryAmt1T,
                              SalaryAmt1N, SalaryAmt1, SalaryAmt2S, SalaryAmt2T, SalaryAmt2N, SalaryAmt2, SalaryAmt, BonusAmt, InsurAmt, UnionAmt, AdvanceAmt)
    SELECT PeriodID, c.EmpRowID, c.SalaryBasic, c.SalaryInsur, c.SalaryBonus, c.WorkDayO, c.OffDay2, c.SalaryAmt1O, c.SalaryAmt1 - c.SalaryAmt1O, c.SalaryAmt1A,
           c.SalaryAmt1T, c.SalaryAmt1N, c.SalaryAmt1 + c.SalaryAmt1A + c.SalaryAmt1T + c.SalaryAmt1N, c.SalaryAmt2, c.SalaryAmt2T, c.SalaryAmt2N,
           c.SalaryAmt2 + c.SalaryAmt2T + c.SalaryAmt2N, c.SalaryAmt1 + c.SalaryAmt1A + c.SalaryAmt1T + c.SalaryAmt1N + c.SalaryAmt2 + c.SalaryAmt2T + c.SalaryAmt2N,
           c.BonusAmt, c.InsurAmt, c.UnionAmt, c.AdvanceAmt
      FROM HS_tmpCalc c
    ON DUPLICATE KEY UPDATE SalaryBasic = VALUES(SalaryBasic), SalaryInsur = VALUES(SalaryInsur), SalaryBonus = VALUES(SalaryBonus),
        WorkDayO = VALUES(WorkDayO), WorkDayB = 0, OffDay2 = VALUES(OffDay2), SalaryAmt1O = VALUES(SalaryAmt1O), SalaryAmt1S = VALUES(SalaryAmt1S),
        SalaryAmt1A = VALUES(SalaryAmt1A), SalaryAmt1T = VALUES(SalaryAmt1T), SalaryAmt1N = VALUES(SalaryAmt1N), SalaryAmt1 = VALUES(SalaryAmt1),
        SalaryAmt2S = VALUES(SalaryAmt2S), SalaryAmt2A = 0, SalaryAmt2T = VALUES(SalaryAmt2T), SalaryAmt2N = VALUES(SalaryAmt2N),
        SalaryAmt2 = VALUES(SalaryAmt2), SalaryAmt = VALUES(SalaryAmt),
        BonusAmt = VALUES(BonusAmt), InsurAmt = VALUES(InsurAmt), UnionAmt = VALUES(UnionAmt), AdvanceAmt = VALUES(AdvanceAmt);
    UPDATE HS_tblSalary s JOIN HS_tmpCalc c ON c.EmpRowID = s.EmpRowID
      LEFT JOIN HI_tblPITTable t ON t.PITID = c.PITID
       SET s.IncomeAmt1 = s.SalaryAmt + s.Allowance + s.BonusAmt,
           s.IncomeAmt2 = IF(c.IsPIT, GREATEST(s.SalaryAmt + s.Allowance + s.BonusAmt - s.InsurAmt - IFNULL(t.AmtDed1, 0)
                                               - c.Dependants * IFNULL(t.AmtDed2, 0), 0), 0)
     WHERE s.PeriodID = PeriodID;
    UPDATE HS_tblSalary s JOIN HS_tmpCalc c ON c.EmpRowID = s.EmpRowID
       SET s.AmountPIT = IF(c.IsPIT, HI_fnPIT(c.PITID, s.IncomeAmt2), 0)
     WHERE s.PeriodID = PeriodID;
    UPDATE HS_tblSalary s JOIN HS_tmpCalc c ON c.EmpRowID = s.EmpRowID
       SET s.RemainAmt = s.IncomeAmt1 - s.InsurAmt - s.UnionAmt - s.AmountPIT - s.AdvanceAmt
     WHERE s.PeriodID = PeriodID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpCalc;
END //

DELIMITER ;

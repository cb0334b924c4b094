-- HS's reports on the salary results (HS_tblSalary), the payment slips, the goods and the analyses; each writes
-- z<OutputName>_<its table> for the pivot and returns the rows when IsReturn.

DELIMITER //

-- The salary results of the periods from PeriodID1 to PeriodID2 with each employee as at the end of PeriodID2 (his department, title,
-- sex and the bank he is paid through), of the screen's pickers under SessionID, for the reports below: HS_tmpRows.
CREATE PROCEDURE HS_spSalaryRows(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN DepartID VARCHAR(50),
    IN EmpID VARCHAR(20))
BEGIN
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID2;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HS_tmpRows;
    CREATE TEMPORARY TABLE HS_tmpRows AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, e.JobTitleName1,
           IFNULL(x.SexName1, '') AS SexName1, IFNULL(o.ObjectName1, '') AS ObjectName1, p.Date2 AS Workdate, s.*
      FROM HS_tblSalary s
      JOIN AD_tblPeriodList p ON p.PeriodID = s.PeriodID
      JOIN HR_tmpEmp e ON e.EmpRowID = s.EmpRowID
      LEFT JOIN CL_tblSexList x ON x.SexID = e.SexID
      LEFT JOIN HR_tblEmpBank b ON b.RowID = (SELECT b2.RowID FROM HR_tblEmpBank b2 WHERE b2.EmpRowID = e.EmpRowID AND b2.Date1 <= vDate2
                                                AND IFNULL(b2.Date2, vDate2) >= vDate2 ORDER BY b2.Date1 DESC LIMIT 1)
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = b.BankObjID
     WHERE s.PeriodID BETWEEN PeriodID1 AND PeriodID2 AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

-- The periods that meet the dates, first and last.
CREATE PROCEDURE HS_spPeriods(IN Date1 DATE, IN Date2 DATE, OUT PeriodID1 VARCHAR(10), OUT PeriodID2 VARCHAR(10))
BEGIN
    SELECT IFNULL(MIN(p.PeriodID), ''), IFNULL(MAX(p.PeriodID), '') INTO PeriodID1, PeriodID2
      FROM AD_tblPeriodList p WHERE p.iPeriodic = 1 AND p.Date2 >= Date1 AND p.Date1 <= Date2;
END //

-- Leaves in HS_tmpRows the employees with a time line (HT_tblTimeDetail) on the shift box's shifts and a piece (HT_tmpItemLine) of
-- the series and item boxes' in the periods PeriodID1..PeriodID2; each box as WM_fnIn reads it under SessionID, an empty one takes all.
CREATE PROCEDURE HS_spRowsPicked(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN ShiftID VARCHAR(50),
    IN SeriesID VARCHAR(50), IN ItemID VARCHAR(50))
BEGIN
    DECLARE vDate1, vDate2 DATE;
    SELECT MIN(p.Date1), MAX(p.Date2) INTO vDate1, vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID IN (PeriodID1, PeriodID2);
    DELETE r FROM HS_tmpRows r
     WHERE IFNULL(ShiftID, '') NOT IN ('', '%') AND NOT EXISTS (SELECT 1 FROM HT_tblTimeDetail d WHERE d.EmpRowID = r.EmpRowID
                                                                AND d.WorkDate BETWEEN vDate1 AND vDate2 AND WM_fnIn(SessionID, 'HTS', d.ShiftID, ShiftID));
    IF IFNULL(SeriesID, '') NOT IN ('', '%') OR IFNULL(ItemID, '') NOT IN ('', '%') THEN
        CALL HT_spItemLines('', '', '', vDate1, vDate2);
        DELETE r FROM HS_tmpRows r
         WHERE NOT EXISTS (SELECT 1 FROM HT_tmpItemLine l WHERE l.EmpRowID = r.EmpRowID AND WM_fnIn(SessionID, 'CLID', l.SeriesID, SeriesID)
                              AND WM_fnIn(SessionID, 'CLI', l.ItemID, ItemID));
        DROP TEMPORARY TABLE IF EXISTS HT_tmpItemLine;
    END IF;
END //

-- HS33: the time pay of each employee and period between the dates (of those who worked the shifts picked): the rates (basic,
-- insurance, bonus pay), hours at 8 a day, the pay.
CREATE PROCEDURE HS_rptSalaryTime(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN ShiftID VARCHAR(20), IN IsAudit BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vP1, vP2 VARCHAR(10) DEFAULT '';
    CALL HS_spPeriods(Date1, Date2, vP1, vP2);
    CALL HS_spSalaryRows(SessionID, vP1, vP2, DepartID, EmpID);
    CALL HS_spRowsPicked(SessionID, vP1, vP2, ShiftID, '', '');
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT r.BranchID, r.DepartID, r.DepartName, r.EmpID, r.EmpName, r.PeriodID, r.Workdate, r.SalaryBasic AS SalaryM1, r.SalaryInsur AS SalaryM2,
           r.SalaryBonus AS SalaryM3, r.OffDay2 * 8 AS OffHour2, r.WorkDayO * 8 AS WorkHour1S, 0.00 AS WorkHour1T, 0.00 AS WorkHour1N,
           0.00 AS SalaryAmt1O, r.SalaryAmt1 AS SalaryAmt1S, 0.00 AS SalaryAmt1A, 0.00 AS SalaryAmt1T, 0.00 AS SalaryAmt1N, r.SalaryAmt1 AS SalaryAmt,
           r.SalaryAmt1 AS SalaryPIT, r.SexName1, r.JobTitleName1, r.ObjectName1
      FROM HS_tmpRows r ORDER BY r.DepartID, r.EmpID, r.PeriodID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpRows;
    CALL HR_spOutput(OutputName, 'HS_tmpSalaryTime2', IsReturn);
END //

-- HS34: the product pay of each employee and period between the dates (those who earned one, on the shifts, series and items picked).
CREATE PROCEDURE HS_rptSalaryItem(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN ShiftID VARCHAR(20), IN SeriesID VARCHAR(50), IN ItemID VARCHAR(50), IN IsAudit BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vP1, vP2 VARCHAR(10) DEFAULT '';
    CALL HS_spPeriods(Date1, Date2, vP1, vP2);
    CALL HS_spSalaryRows(SessionID, vP1, vP2, DepartID, EmpID);
    CALL HS_spRowsPicked(SessionID, vP1, vP2, ShiftID, SeriesID, ItemID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT r.BranchID, r.DepartID, r.DepartName, r.EmpID, r.EmpName, r.PeriodID, r.Workdate, '' AS ShiftID, 0.00 AS Factor1, 0.00 AS Factor2,
           0.00 AS Factor3, 0.00 AS Factor4, 0.00 AS Price1, 0.00 AS Price2, 0.00 AS Price3, 0.00 AS QtyUMS, 0.00 AS QtyUMT, 0.00 AS QtyUMN1,
           0.00 AS QtyUMN2, r.SalaryAmt2 AS SalaryAmt2S, 0.00 AS SalaryAmt2A, 0.00 AS SalaryAmt2T, 0.00 AS SalaryAmt2N, r.SalaryAmt2 AS SalaryAmt,
           r.SalaryAmt2 AS SalaryPIT, r.SexName1, r.JobTitleName1, r.ObjectName1
      FROM HS_tmpRows r WHERE r.SalaryAmt2 <> 0 ORDER BY r.DepartID, r.EmpID, r.PeriodID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpRows;
    CALL HR_spOutput(OutputName, 'HS_tmpSalaryItem2', IsReturn);
END //

-- HS35: time and product pay side by side, each employee and period between the dates (its normal days' time pay with the paid leave's).
CREATE PROCEDURE HS_rptSalaryBoth(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN ShiftID VARCHAR(20), IN IsAudit BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vP1, vP2 VARCHAR(10) DEFAULT '';
    CALL HS_spPeriods(Date1, Date2, vP1, vP2);
    CALL HS_spSalaryRows(SessionID, vP1, vP2, DepartID, EmpID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT r.BranchID, r.DepartID, r.DepartName, r.EmpID, r.EmpName, r.PeriodID, r.Workdate, r.SalaryAmt1O + r.SalaryAmt1S AS SalaryAmt1S,
           r.SalaryAmt1A, r.SalaryAmt1T, r.SalaryAmt1N, r.SalaryAmt1, r.SalaryAmt2S, r.SalaryAmt2A, r.SalaryAmt2T, r.SalaryAmt2N, r.SalaryAmt2, r.SalaryAmt, r.SexName1, r.JobTitleName1, r.ObjectName1
      FROM HS_tmpRows r ORDER BY r.DepartID, r.EmpID, r.PeriodID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpRows;
    CALL HR_spOutput(OutputName, 'HS_tmpSalaryBoth2', IsReturn);
END //

-- HS37/HS42: what the slips of the period paid each employee, as advance (1) and pay (2), through a bank and in all, with the fees.
CREATE PROCEDURE HS_rptSalaryPay(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20), IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, PeriodID AS PeriodID,
           SUM(IF(p.IsAdvance AND IF(d.BankObjID = '', p.BankObjID, d.BankObjID) <> '', d.Amount, 0)) AS PayAmtB1,
           SUM(IF(NOT p.IsAdvance AND IF(d.BankObjID = '', p.BankObjID, d.BankObjID) <> '', d.Amount, 0)) AS PayAmtB2,
           SUM(IF(IF(d.BankObjID = '', p.BankObjID, d.BankObjID) <> '', d.Amount, 0)) AS PayAmtB,
           SUM(IF(p.IsAdvance, d.Amount, 0)) AS PayAmtT1, SUM(IF(p.IsAdvance, 0, d.Amount)) AS PayAmtT2, SUM(d.Amount) AS PayAmtT,
           SUM(d.BankFee) AS BankFee, IFNULL(x.SexName1, '') AS SexName1, e.JobTitleName1, '' AS ObjectName1
      FROM HS_tblPaymentDetail d
      JOIN HS_tblPayment p ON p.MRowID = d.MRowID
      JOIN HR_tmpEmp e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN CL_tblSexList x ON x.SexID = e.SexID
     WHERE d.SessionID = '' AND p.PeriodID = PeriodID AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     GROUP BY e.BranchID3, e.DepartID3, e.DepartName, e.EmpID, e.EmpName, x.SexName1, e.JobTitleName1
     ORDER BY e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HS_tmpSalaryPay2', IsReturn);
END //

-- HS40: each employee's pay of the period (net pay and advances) against what the slips paid him, and what is still owed.
CREATE PROCEDURE HS_rptSalaryDebt(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20), IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HS_spSalaryRows(SessionID, PeriodID, PeriodID, DepartID, EmpID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT t.*, t.SalaryPay - t.PayAmt AS DebtAmt FROM (
        SELECT r.BranchID, r.DepartID, r.DepartName, r.EmpID, r.EmpName, r.PeriodID, r.RemainAmt + r.AdvanceAmt AS SalaryPay,
               (SELECT IFNULL(SUM(d.Amount), 0) FROM HS_tblPaymentDetail d JOIN HS_tblPayment p ON p.MRowID = d.MRowID
                 WHERE d.SessionID = '' AND d.EmpRowID = r.EmpRowID AND p.PeriodID = r.PeriodID) AS PayAmt,
               r.SexName1, r.JobTitleName1, r.ObjectName1
          FROM HS_tmpRows r) t
     ORDER BY t.DepartID, t.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpRows;
    CALL HR_spOutput(OutputName, 'HS_tmpSalaryDebt2', IsReturn);
END //

-- HS81: the goods given in place of allowances in the period (AllowanceID: one kind, or all).
CREATE PROCEDURE HS_rptAllowanceG(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN AllowanceID VARCHAR(20), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, a.PeriodID, a.AllowanceID,
           IFNULL(k.AllowanceName1, '') AS AllowanceName1, g.GiftName, g.GiftUM, g.GiftQty, g.GiftPrice, g.GiftAmt
      FROM HS_tblAllowance a
      JOIN HS_tblAllowanceGift g ON g.MRowID = a.MRowID AND g.SessionID = ''
      JOIN HR_tmpEmp e ON e.EmpRowID = g.EmpRowID
      LEFT JOIN HR_tblAllowance k ON k.AllowanceID = a.AllowanceID
     WHERE a.PeriodID = PeriodID AND WM_fnIn(SessionID, 'HRA', a.AllowanceID, AllowanceID)
       AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     ORDER BY e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HS_tmpAllowanceG2', IsReturn);
END //

-- HS87: the salary cost of the periods by employee (iReport 1) or department (2, iEmp its head count): time pay (WT), product pay (WP),
-- allowances (AW), bonus (BN), the company's insurance and union fee (EX, HI's setup shares), their total and each one's share of it.
CREATE PROCEDURE HS_rptAnalysisCost(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN DepartID VARCHAR(50),
    IN EmpID VARCHAR(20), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN iReport TINYINT, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HS_spSalaryRows(SessionID, PeriodID1, PeriodID2, DepartID, EmpID);
    DROP TEMPORARY TABLE IF EXISTS HS_tmpCost;
    CREATE TEMPORARY TABLE HS_tmpCost AS
    SELECT r.BranchID, r.DepartID, r.DepartName, IF(iReport = 2, '', r.EmpID) AS EmpID, IF(iReport = 2, '', r.EmpName) AS EmpName,
           COUNT(DISTINCT r.EmpID) AS iEmp, SUM(r.SalaryAmt1) AS SalaryAmt1, SUM(r.SalaryAmt2) AS SalaryAmt2, SUM(r.SalaryAmt) AS SalaryAmt,
           SUM(r.Allowance) AS AllowanceAmt, SUM(r.BonusAmt) AS BonusAmt,
           ROUND(SUM(r.SalaryInsur) * (IFNULL(MAX(h.PercentSI2), 0) + IFNULL(MAX(h.PercentHI2), 0) + IFNULL(MAX(h.PercentJL2), 0)
                                       + IFNULL(MAX(h.PercentUF2), 0)) / 100, 0) AS ExpSalaAmt
      FROM HS_tmpRows r LEFT JOIN HI_tblSetup h ON TRUE
     GROUP BY r.BranchID, r.DepartID, r.DepartName, IF(iReport = 2, '', r.EmpID), IF(iReport = 2, '', r.EmpName);
    DROP TEMPORARY TABLE IF EXISTS HS_tmpRows;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT c.*, c.SalaryAmt + c.AllowanceAmt + c.BonusAmt + c.ExpSalaAmt AS SalaryExp,
           ROUND((c.SalaryAmt + c.AllowanceAmt + c.BonusAmt + c.ExpSalaAmt) / GREATEST(c.iEmp, 1), 0) AS AvgEmp,
           ROUND(c.SalaryAmt1 * 100 / NULLIF(c.SalaryAmt + c.AllowanceAmt + c.BonusAmt + c.ExpSalaAmt, 0), 2) AS WTperTT,
           ROUND(c.SalaryAmt2 * 100 / NULLIF(c.SalaryAmt + c.AllowanceAmt + c.BonusAmt + c.ExpSalaAmt, 0), 2) AS WPperTT,
           ROUND(c.SalaryAmt * 100 / NULLIF(c.SalaryAmt + c.AllowanceAmt + c.BonusAmt + c.ExpSalaAmt, 0), 2) AS SAperTT,
           ROUND(c.AllowanceAmt * 100 / NULLIF(c.SalaryAmt + c.AllowanceAmt + c.BonusAmt + c.ExpSalaAmt, 0), 2) AS AWperTT,
           ROUND(c.BonusAmt * 100 / NULLIF(c.SalaryAmt + c.AllowanceAmt + c.BonusAmt + c.ExpSalaAmt, 0), 2) AS BNperTT,
           ROUND(c.ExpSalaAmt * 100 / NULLIF(c.SalaryAmt + c.AllowanceAmt + c.BonusAmt + c.ExpSalaAmt, 0), 2) AS EXperTT
      FROM HS_tmpCost c ORDER BY c.DepartID, c.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpCost;
    CALL HR_spOutput(OutputName, 'HS_tmpAnalysisCost2', IsReturn);
END //

-- HS88: the product pay of the periods by employee (iReport 1) or department (2) of those with pieces of the series and items picked:
-- the pay, per head and per hour worked (8 a day).
CREATE PROCEDURE HS_rptAnalysisItem(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN DepartID VARCHAR(50),
    IN EmpID VARCHAR(20), IN SeriesID VARCHAR(50), IN ItemID VARCHAR(50), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN iReport TINYINT,
    IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HS_spSalaryRows(SessionID, PeriodID1, PeriodID2, DepartID, EmpID);
    CALL HS_spRowsPicked(SessionID, PeriodID1, PeriodID2, '', SeriesID, ItemID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT r.BranchID, r.DepartID, r.DepartName, IF(iReport = 2, '', r.EmpID) AS EmpID, IF(iReport = 2, '', r.EmpName) AS EmpName,
           COUNT(DISTINCT r.EmpID) AS iEmp, SUM(r.WorkDayO) * 8 AS WorkHour, 0.00 AS QtyUM, 0.00 AS Price1, SUM(r.SalaryAmt2) AS SalaryAmt2S,
           0.00 AS SalaryAmt2A, 0.00 AS SalaryAmt2OV, SUM(r.SalaryAmt2) AS SalaryAmt, 0.00 AS QtyHour, 0.00 AS Price2,
           ROUND(SUM(r.SalaryAmt2) / NULLIF(SUM(r.WorkDayO) * 8, 0), 0) AS SalaryHour, 0.00 AS OVperPS, 0.00 AS QtyEmp,
           ROUND(SUM(r.SalaryAmt2) / GREATEST(COUNT(DISTINCT r.EmpID), 1), 0) AS SalaryEmp, '' AS ObjectName1
      FROM HS_tmpRows r WHERE r.SalaryAmt2 <> 0
     GROUP BY r.BranchID, r.DepartID, r.DepartName, IF(iReport = 2, '', r.EmpID), IF(iReport = 2, '', r.EmpName)
     ORDER BY r.DepartID, 4;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpRows;
    CALL HR_spOutput(OutputName, 'HS_tmpAnalysisItem2', IsReturn);
END //

-- HS89: the make-up of pay over the periods by employee (iReport 1) or department (2): each part and its share of the income, and the
-- income a day worked.
CREATE PROCEDURE HS_rptAnalysisSala(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN DepartID VARCHAR(50),
    IN EmpID VARCHAR(20), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN iReport TINYINT, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HS_spSalaryRows(SessionID, PeriodID1, PeriodID2, DepartID, EmpID);
    DROP TEMPORARY TABLE IF EXISTS HS_tmpSala;
    CREATE TEMPORARY TABLE HS_tmpSala AS
    SELECT r.BranchID, r.DepartID, r.DepartName, IF(iReport = 2, '', r.EmpID) AS EmpID, IF(iReport = 2, '', r.EmpName) AS EmpName,
           COUNT(DISTINCT r.EmpID) AS iEmp, 0.00 AS SalaryAmt1O, SUM(r.SalaryAmt1) AS SalaryAmt1S, 0.00 AS SalaryAmt1A, 0.00 AS SalaryAmt1T,
           0.00 AS SalaryAmt1N, SUM(r.SalaryAmt1) AS SalaryAmt1, SUM(r.SalaryAmt2) AS SalaryAmt2S, 0.00 AS SalaryAmt2A, 0.00 AS SalaryAmt2T,
           0.00 AS SalaryAmt2N, SUM(r.SalaryAmt2) AS SalaryAmt2, SUM(r.SalaryAmt) AS SalaryAmt, SUM(r.BonusAmt) AS BonusAmt,
           SUM(r.Allowance) AS Allowance, SUM(r.IncomeAmt1) AS IncomeAmt1, SUM(r.InsurAmt + r.UnionAmt) AS ReduceAmt,
           SUM(r.IncomeAmt2) AS IncomeAmt2, SUM(r.WorkDayO) AS WorkDay
      FROM HS_tmpRows r
     GROUP BY r.BranchID, r.DepartID, r.DepartName, IF(iReport = 2, '', r.EmpID), IF(iReport = 2, '', r.EmpName);
    DROP TEMPORARY TABLE IF EXISTS HS_tmpRows;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT s.*, ROUND(s.SalaryAmt1O * 100 / NULLIF(s.IncomeAmt1, 0), 2) AS OperTL, ROUND(s.SalaryAmt1S * 100 / NULLIF(s.IncomeAmt1, 0), 2) AS SperTL,
           ROUND(s.SalaryAmt1A * 100 / NULLIF(s.IncomeAmt1, 0), 2) AS AperTL, ROUND(s.SalaryAmt1T * 100 / NULLIF(s.IncomeAmt1, 0), 2) AS TNperTL,
           ROUND(s.BonusAmt * 100 / NULLIF(s.IncomeAmt1, 0), 2) AS BperT, ROUND(s.Allowance * 100 / NULLIF(s.IncomeAmt1, 0), 2) AS AWperTL,
           ROUND(s.SalaryAmt2 * 100 / NULLIF(s.IncomeAmt1, 0), 2) AS ICperTL, ROUND(s.IncomeAmt1 / NULLIF(s.WorkDay, 0), 0) AS AvgDay
      FROM HS_tmpSala s ORDER BY s.DepartID, s.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpSala;
    CALL HR_spOutput(OutputName, 'HS_tmpAnalysisSala2', IsReturn);
END //

DELIMITER ;

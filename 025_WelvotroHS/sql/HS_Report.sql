-- HS's reports on the salary results (HS_tblSalary), the payment slips, the goods and the analyses; each writes
-- z<OutputName>_<its table> for the pivot and returns the rows when IsReturn.

DELIMITER //

-- The bank account (HR_tblEmpBank.RowID) an employee is paid through on a day: the latest in force.
CREATE FUNCTION HS_fnEmpBank(pEmpRowID VARCHAR(20), pDate DATE) RETURNS VARCHAR(20) READS SQL DATA
BEGIN
    RETURN (SELECT b.RowID FROM HR_tblEmpBank b WHERE b.EmpRowID = pEmpRowID AND b.Date1 <= pDate AND IFNULL(b.Date2, pDate) >= pDate
             ORDER BY b.Date1 DESC LIMIT 1);
END //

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
      LEFT JOIN HR_tblEmpBank b ON b.RowID = HS_fnEmpBank(e.EmpRowID, vDate2)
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

-- Leaves in HS_tmpRows the employees with a time line (HT_tblTimeDetail) on the shift box's shifts in the periods PeriodID1..PeriodID2;
-- the box as WM_fnIn reads it under SessionID, an empty one takes all.
CREATE PROCEDURE HS_spRowsPicked(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN ShiftID VARCHAR(50))
BEGIN
    DECLARE vDate1, vDate2 DATE;
    SELECT MIN(p.Date1), MAX(p.Date2) INTO vDate1, vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID IN (PeriodID1, PeriodID2);
    DELETE r FROM HS_tmpRows r
     WHERE IFNULL(ShiftID, '') NOT IN ('', '%') AND NOT EXISTS (SELECT 1 FROM HT_tblTimeDetail d WHERE d.EmpRowID = r.EmpRowID
                                                                AND d.WorkDate BETWEEN vDate1 AND vDate2 AND WM_fnIn(SessionID, 'HTS', d.ShiftID, ShiftID));
END //

-- The pieces (HT_spItemLines) of the periods PeriodID1..PeriodID2 on the shifts, series and items picked (each box as WM_fnIn reads it under
-- SessionID, an empty one takes all), by employee, period and shift (the shift of the employee's time line that day, '' with none), in
-- HS_tmpPieceRow: the quantity, on overtime (QtyUMT) and at night (QtyUMN) in the share of the day's hours, the worth at the rate sheet's
-- prices 1 to 3 (HT_fnItemPrice) and the shares of the period's piece pay that they hold: of the pieces' pay (fS) and of the overtime (fT)
-- and night pay (fN), by the worth of the pieces made on overtime and at night.
CREATE PROCEDURE HS_spPieces(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN ShiftID VARCHAR(50),
    IN SeriesID VARCHAR(50), IN ItemID VARCHAR(50))
BEGIN
    DECLARE vDate1, vDate2 DATE;
    SELECT MIN(p.Date1), MAX(p.Date2) INTO vDate1, vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID IN (PeriodID1, PeriodID2);
    CALL HT_spTimeLines('', '', '', vDate1, vDate2);
    DROP TEMPORARY TABLE IF EXISTS HS_tmpDay;
    CREATE TEMPORARY TABLE HS_tmpDay AS
    SELECT l.EmpRowID, l.WorkDate, MIN(l.ShiftID) AS ShiftID, SUM(l.WorkHour1 + l.WorkHour2) AS WorkHour, SUM(l.WorkHourT1 + l.WorkHourT2) AS WorkHourT,
           SUM(l.WorkHourN1 + l.WorkHourN2) AS WorkHourN
      FROM HT_tmpLine l GROUP BY l.EmpRowID, l.WorkDate;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpLine;
    CALL HT_spItemLines('', '', '', vDate1, vDate2);
    DROP TEMPORARY TABLE IF EXISTS HS_tmpPiece;
    CREATE TEMPORARY TABLE HS_tmpPiece AS
    SELECT q.*, q.QtyUM * q.Price1 AS Amt, q.QtyUM * q.Price1 * q.fT AS AmtT, q.QtyUM * q.Price1 * q.fN AS AmtN,
           WM_fnIn(SessionID, 'HTS', q.ShiftID, ShiftID) AND WM_fnIn(SessionID, 'CLID', q.SeriesID, SeriesID) AND WM_fnIn(SessionID, 'CLI', q.ItemID, ItemID) AS k
      FROM (SELECT l.EmpRowID, HT_fnPeriodID(l.WorkDate) AS PeriodID, IFNULL(d.ShiftID, '') AS ShiftID, l.SeriesID, l.ItemID, l.QtyUM,
                   IFNULL(d.WorkHourT / NULLIF(d.WorkHour, 0), 0) AS fT, IFNULL(d.WorkHourN / NULLIF(d.WorkHour, 0), 0) AS fN,
                   IFNULL(HT_fnItemPrice(HT_fnPeriodID(l.WorkDate), l.EmpRowID, l.ItemID, l.SeriesID, l.StepID, 1), 0) AS Price1,
                   IFNULL(HT_fnItemPrice(HT_fnPeriodID(l.WorkDate), l.EmpRowID, l.ItemID, l.SeriesID, l.StepID, 2), 0) AS Price2,
                   IFNULL(HT_fnItemPrice(HT_fnPeriodID(l.WorkDate), l.EmpRowID, l.ItemID, l.SeriesID, l.StepID, 3), 0) AS Price3
              FROM HT_tmpItemLine l LEFT JOIN HS_tmpDay d ON d.EmpRowID = l.EmpRowID AND d.WorkDate = l.WorkDate) q;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItemLine;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpDay;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpPieceAll;
    CREATE TEMPORARY TABLE HS_tmpPieceAll AS
    SELECT p.EmpRowID, p.PeriodID, SUM(p.Amt) AS Amt, SUM(p.AmtT) AS AmtT, SUM(p.AmtN) AS AmtN FROM HS_tmpPiece p GROUP BY p.EmpRowID, p.PeriodID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpPieceRow;
    CREATE TEMPORARY TABLE HS_tmpPieceRow AS
    SELECT g.*, g.Amt / NULLIF(a.Amt, 0) AS fS, IFNULL(g.AmtT / NULLIF(a.AmtT, 0), g.Amt / NULLIF(a.Amt, 0)) AS fT,
           IFNULL(g.AmtN / NULLIF(a.AmtN, 0), g.Amt / NULLIF(a.Amt, 0)) AS fN
      FROM (SELECT p.EmpRowID, p.PeriodID, p.ShiftID, SUM(p.QtyUM) AS QtyUM, ROUND(SUM(p.QtyUM * p.fT), 4) AS QtyUMT, ROUND(SUM(p.QtyUM * p.fN), 4) AS QtyUMN,
                   SUM(p.Amt) AS Amt, SUM(p.QtyUM * p.Price2) AS Amt2, SUM(p.QtyUM * p.Price3) AS Amt3, SUM(p.AmtT) AS AmtT, SUM(p.AmtN) AS AmtN
              FROM HS_tmpPiece p WHERE p.k GROUP BY p.EmpRowID, p.PeriodID, p.ShiftID) g
      JOIN HS_tmpPieceAll a ON a.EmpRowID = g.EmpRowID AND a.PeriodID = g.PeriodID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpPiece;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpPieceAll;
END //

-- HS33: the time pay of each employee and period between the dates (of those who worked the shifts picked): the rates (basic,
-- insurance, bonus pay), hours (normal days and paid leave at 8 a day, overtime and night hours of the time lines) and the pay by kind;
-- with shifts picked, the hours of their lines and each kind's pay in the share of the period's lines that they hold (HS_spHours).
CREATE PROCEDURE HS_rptSalaryTime(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN ShiftID VARCHAR(20), IN IsAudit BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vP1, vP2 VARCHAR(10) DEFAULT '';
    DECLARE vD1, vD2 DATE;
    DECLARE vAll BOOLEAN DEFAULT IFNULL(ShiftID, '') IN ('', '%');
    CALL HS_spPeriods(Date1, Date2, vP1, vP2);
    CALL HS_spSalaryRows(SessionID, vP1, vP2, DepartID, EmpID);
    CALL HS_spRowsPicked(SessionID, vP1, vP2, ShiftID);
    SELECT MIN(p.Date1), MAX(p.Date2) INTO vD1, vD2 FROM AD_tblPeriodList p WHERE p.PeriodID IN (vP1, vP2);
    CALL HS_spHours(vD1, vD2);
    DROP TEMPORARY TABLE IF EXISTS HS_tmpShare;
    CREATE TEMPORARY TABLE HS_tmpShare AS
    SELECT h.EmpRowID, h.PeriodID, SUM(IF(h.k, h.WorkHourT1, 0)) AS WorkHourT1, SUM(IF(h.k, h.WorkHourN1, 0)) AS WorkHourN1,
           IF(vAll, 1, SUM(IF(h.k, h.OffDay2, 0)) / NULLIF(SUM(h.OffDay2), 0)) AS fO, IF(vAll, 1, SUM(IF(h.k, h.WorkDayO, 0)) / NULLIF(SUM(h.WorkDayO), 0)) AS fS,
           IF(vAll, 1, SUM(IF(h.k, h.DayA1, 0)) / NULLIF(SUM(h.DayA1), 0)) AS fA, IF(vAll, 1, SUM(IF(h.k, h.DayT1, 0)) / NULLIF(SUM(h.DayT1), 0)) AS fT,
           IF(vAll, 1, SUM(IF(h.k, h.DayN1, 0)) / NULLIF(SUM(h.DayN1), 0)) AS fN
      FROM (SELECT h1.*, WM_fnIn(SessionID, 'HTS', h1.ShiftID, ShiftID) AS k FROM HS_tmpHours h1) h
     GROUP BY h.EmpRowID, h.PeriodID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpHours;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT t.*, t.SalaryAmt1O + t.SalaryAmt1S + t.SalaryAmt1A + t.SalaryAmt1T + t.SalaryAmt1N AS SalaryAmt,
           t.SalaryAmt1O + t.SalaryAmt1S + t.SalaryAmt1A + t.SalaryAmt1T + t.SalaryAmt1N AS SalaryPIT
      FROM (SELECT r.BranchID, r.DepartID, r.DepartName, r.EmpID, r.EmpName, r.PeriodID, r.Workdate, r.SalaryBasic AS SalaryM1, r.SalaryInsur AS SalaryM2,
                   r.SalaryBonus AS SalaryM3, ROUND(r.OffDay2 * 8 * COALESCE(x.fO, vAll), 2) AS OffHour2,
                   ROUND(r.WorkDayO * 8 * COALESCE(x.fS, vAll), 2) AS WorkHour1S, IFNULL(x.WorkHourT1, 0) AS WorkHour1T, IFNULL(x.WorkHourN1, 0) AS WorkHour1N,
                   ROUND(r.SalaryAmt1O * COALESCE(x.fO, vAll), 0) AS SalaryAmt1O, ROUND(r.SalaryAmt1S * COALESCE(x.fS, vAll), 0) AS SalaryAmt1S,
                   ROUND(r.SalaryAmt1A * COALESCE(x.fA, vAll), 0) AS SalaryAmt1A, ROUND(r.SalaryAmt1T * COALESCE(x.fT, vAll), 0) AS SalaryAmt1T,
                   ROUND(r.SalaryAmt1N * COALESCE(x.fN, vAll), 0) AS SalaryAmt1N, r.SexName1, r.JobTitleName1, r.ObjectName1
              FROM HS_tmpRows r LEFT JOIN HS_tmpShare x ON x.EmpRowID = r.EmpRowID AND x.PeriodID = r.PeriodID) t
     ORDER BY t.DepartID, t.EmpID, t.PeriodID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpRows;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpShare;
    CALL HR_spOutput(OutputName, 'HS_tmpSalaryTime2', IsReturn);
END //

-- HS34: the product pay of each employee, period and shift between the dates (HS_spPieces: the pieces on the shifts, series and items
-- picked): the shift's factors, the average prices, the quantities and each kind of piece pay in the share of its pieces.
CREATE PROCEDURE HS_rptSalaryItem(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN ShiftID VARCHAR(20), IN SeriesID VARCHAR(50), IN ItemID VARCHAR(50), IN IsAudit BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vP1, vP2 VARCHAR(10) DEFAULT '';
    DECLARE vAll BOOLEAN DEFAULT IFNULL(ShiftID, '') IN ('', '%') AND IFNULL(SeriesID, '') IN ('', '%') AND IFNULL(ItemID, '') IN ('', '%');
    CALL HS_spPeriods(Date1, Date2, vP1, vP2);
    CALL HS_spSalaryRows(SessionID, vP1, vP2, DepartID, EmpID);
    CALL HS_spPieces(SessionID, vP1, vP2, ShiftID, SeriesID, ItemID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT t.*, t.SalaryAmt2S + t.SalaryAmt2A + t.SalaryAmt2T + t.SalaryAmt2N AS SalaryAmt, t.SalaryAmt2S + t.SalaryAmt2A + t.SalaryAmt2T + t.SalaryAmt2N AS SalaryPIT
      FROM (SELECT r.BranchID, r.DepartID, r.DepartName, r.EmpID, r.EmpName, r.PeriodID, r.Workdate, IFNULL(g.ShiftID, '') AS ShiftID,
                   IFNULL(f.Factor1, 0) AS Factor1, IFNULL(f.Factor2, 0) AS Factor2, IFNULL(f.Factor3, 0) AS Factor3, IFNULL(f.Factor4, 0) AS Factor4,
                   IFNULL(ROUND(g.Amt / NULLIF(g.QtyUM, 0), 2), 0) AS Price1, IFNULL(ROUND(g.Amt2 / NULLIF(g.QtyUM, 0), 2), 0) AS Price2,
                   IFNULL(ROUND(g.Amt3 / NULLIF(g.QtyUM, 0), 2), 0) AS Price3, IFNULL(g.QtyUM - g.QtyUMT, 0) AS QtyUMS, IFNULL(g.QtyUMT, 0) AS QtyUMT,
                   IFNULL(g.QtyUMN, 0) AS QtyUMN1, 0.00 AS QtyUMN2, ROUND(r.SalaryAmt2S * COALESCE(g.fS, vAll), 0) AS SalaryAmt2S,
                   ROUND(r.SalaryAmt2A * COALESCE(g.fS, vAll), 0) AS SalaryAmt2A, ROUND(r.SalaryAmt2T * COALESCE(g.fT, vAll), 0) AS SalaryAmt2T,
                   ROUND(r.SalaryAmt2N * COALESCE(g.fN, vAll), 0) AS SalaryAmt2N, r.SexName1, r.JobTitleName1, r.ObjectName1
              FROM HS_tmpRows r
              LEFT JOIN HS_tmpPieceRow g ON g.EmpRowID = r.EmpRowID AND g.PeriodID = r.PeriodID
              LEFT JOIN HT_tblShiftList f ON f.ShiftID = g.ShiftID
             WHERE r.SalaryAmt2 <> 0 AND (g.EmpRowID IS NOT NULL OR vAll)) t
     ORDER BY t.DepartID, t.EmpID, t.PeriodID, t.ShiftID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpRows;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpPieceRow;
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

-- HS37/HS42: what the slips of the period paid each employee, as advance (1) and pay (2), through a bank and in all, with the fees and
-- the bank (the line's, else the slip's).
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
           SUM(d.BankFee) AS BankFee, IFNULL(x.SexName1, '') AS SexName1, e.JobTitleName1, IFNULL(MAX(o.ObjectName1), '') AS ObjectName1
      FROM HS_tblPaymentDetail d
      JOIN HS_tblPayment p ON p.MRowID = d.MRowID
      JOIN HR_tmpEmp e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN CL_tblSexList x ON x.SexID = e.SexID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = IF(d.BankObjID = '', p.BankObjID, d.BankObjID)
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

-- HS88: the product pay of the periods by employee (iReport 1) or department (2) of those with pieces of the series and items picked
-- (HS_spPieces: those pieces, their worth at the rate and their share of the pay): the quantity, the pay, per head and per hour worked
-- (8 a day), and the employee's bank.
CREATE PROCEDURE HS_rptAnalysisItem(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN DepartID VARCHAR(50),
    IN EmpID VARCHAR(20), IN SeriesID VARCHAR(50), IN ItemID VARCHAR(50), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN iReport TINYINT,
    IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vAll BOOLEAN DEFAULT IFNULL(SeriesID, '') IN ('', '%') AND IFNULL(ItemID, '') IN ('', '%');
    CALL HS_spSalaryRows(SessionID, PeriodID1, PeriodID2, DepartID, EmpID);
    CALL HS_spPieces(SessionID, PeriodID1, PeriodID2, '', SeriesID, ItemID);
    DROP TEMPORARY TABLE IF EXISTS HS_tmpItem;
    CREATE TEMPORARY TABLE HS_tmpItem AS
    SELECT r.BranchID, r.DepartID, r.DepartName, IF(iReport = 2, '', r.EmpID) AS EmpID, IF(iReport = 2, '', r.EmpName) AS EmpName,
           COUNT(DISTINCT r.EmpID) AS iEmp, SUM(r.WorkDayO) * 8 AS WorkHour, IFNULL(SUM(g.QtyUM), 0) AS QtyUM, IFNULL(SUM(g.Amt), 0) AS Amt,
           SUM(ROUND(r.SalaryAmt2S * COALESCE(g.fS, vAll), 0)) AS SalaryAmt2S, SUM(ROUND(r.SalaryAmt2A * COALESCE(g.fS, vAll), 0)) AS SalaryAmt2A,
           SUM(ROUND(r.SalaryAmt2S * COALESCE(g.fS, vAll), 0) + ROUND(r.SalaryAmt2A * COALESCE(g.fS, vAll), 0) + ROUND(r.SalaryAmt2T * COALESCE(g.fT, vAll), 0)
               + ROUND(r.SalaryAmt2N * COALESCE(g.fN, vAll), 0)) AS SalaryAmt, IF(iReport = 2, '', MAX(r.ObjectName1)) AS ObjectName1
      FROM HS_tmpRows r
      LEFT JOIN (SELECT p.EmpRowID, p.PeriodID, SUM(p.QtyUM) AS QtyUM, SUM(p.Amt) AS Amt, SUM(p.fS) AS fS, SUM(p.fT) AS fT, SUM(p.fN) AS fN
                   FROM HS_tmpPieceRow p GROUP BY p.EmpRowID, p.PeriodID) g ON g.EmpRowID = r.EmpRowID AND g.PeriodID = r.PeriodID
     WHERE r.SalaryAmt2 <> 0 AND (g.EmpRowID IS NOT NULL OR vAll)
     GROUP BY r.BranchID, r.DepartID, r.DepartName, IF(iReport = 2, '', r.EmpID), IF(iReport = 2, '', r.EmpName);
    DROP TEMPORARY TABLE IF EXISTS HS_tmpRows;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpPieceRow;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT i.BranchID, i.DepartID, i.DepartName, i.EmpID, i.EmpName, i.iEmp, i.WorkHour, i.QtyUM, IFNULL(ROUND(i.Amt / NULLIF(i.QtyUM, 0), 2), 0) AS Price1,
           i.SalaryAmt2S, i.SalaryAmt2A, 0.00 AS SalaryAmt2OV, i.SalaryAmt, IFNULL(ROUND(i.QtyUM / NULLIF(i.WorkHour, 0), 2), 0) AS QtyHour,
           IFNULL(ROUND(i.SalaryAmt / NULLIF(i.QtyUM, 0), 2), 0) AS Price2, ROUND(i.SalaryAmt / NULLIF(i.WorkHour, 0), 0) AS SalaryHour, 0.00 AS OVperPS,
           ROUND(i.QtyUM / GREATEST(i.iEmp, 1), 2) AS QtyEmp, ROUND(i.SalaryAmt / GREATEST(i.iEmp, 1), 0) AS SalaryEmp, i.ObjectName1
      FROM HS_tmpItem i ORDER BY i.DepartID, i.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpItem;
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
           COUNT(DISTINCT r.EmpID) AS iEmp, SUM(r.SalaryAmt1O) AS SalaryAmt1O, SUM(r.SalaryAmt1S) AS SalaryAmt1S, SUM(r.SalaryAmt1A) AS SalaryAmt1A,
           SUM(r.SalaryAmt1T) AS SalaryAmt1T, SUM(r.SalaryAmt1N) AS SalaryAmt1N, SUM(r.SalaryAmt1) AS SalaryAmt1, SUM(r.SalaryAmt2S) AS SalaryAmt2S,
           SUM(r.SalaryAmt2A) AS SalaryAmt2A, SUM(r.SalaryAmt2T) AS SalaryAmt2T, SUM(r.SalaryAmt2N) AS SalaryAmt2N, SUM(r.SalaryAmt2) AS SalaryAmt2, SUM(r.SalaryAmt) AS SalaryAmt, SUM(r.BonusAmt) AS BonusAmt,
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

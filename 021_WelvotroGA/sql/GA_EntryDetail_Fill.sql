-- The journal lines that the voucher's tools fill in (GA_clsEntry): the payroll of a period (HRMLoad), a loan interest run
-- (InterLoad) and an Excel sheet (DetailExcel), each debit with its credit on one OffsetID; each replaces the screen's lines, so
-- it returns every column the save (DetailSave) and the line grids read, as GA_spEntryDetail_Load does.
DELIMITER //

-- The payroll of PeriodID (HS_tblSalary) of the employees whose job at the period's end is in BranchID, by department (DepartID, the
-- expense line's object): IsSalary the salary, IsAllowance the allowances, IsKPI the bonuses, each on the expense 642 against the
-- payable 334; IsInsurance, IsUnion and IsPIT what is withheld from the payable 334 for the insurance, union fund and income tax
-- (accounts of HS_tblSetup, else 3383, 3382 and 3335). IsDel deletes the payroll entries made before for the period and branch (the
-- vouchers that HRMLoad tagged SysID 'HRM' and the period); the screen replaces its lines with these in any case.
CREATE PROCEDURE GA_spEntryDetail_HRM(IN SessionID VARCHAR(20), IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10), IN IsSalary BOOLEAN,
    IN IsAllowance BOOLEAN, IN IsKPI BOOLEAN, IN IsInsurance BOOLEAN, IN IsUnion BOOLEAN, IN IsPIT BOOLEAN, IN IsDel BOOLEAN)
BEGIN
    DECLARE vSI, vUF, vPIT VARCHAR(20);
    DECLARE vDate2 DATE DEFAULT (SELECT p.Date2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID);
    SELECT IFNULL(MAX(NULLIF(s.SIAcctID, '')), '3383'), IFNULL(MAX(NULLIF(s.UFAcctID, '')), '3382'), IFNULL(MAX(NULLIF(s.PITAcctID, '')), '3335')
      INTO vSI, vUF, vPIT FROM HS_tblSetup s;
    IF IsDel THEN
        DELETE d FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
         WHERE e.SysID = CONCAT('HRM', PeriodID) AND (IFNULL(BranchID, '') = '' OR e.BranchID = BranchID);
        DELETE v FROM GA_tblEntryDev v JOIN GA_tblEntry e ON e.MRowID = v.MRowID
         WHERE e.SysID = CONCAT('HRM', PeriodID) AND (IFNULL(BranchID, '') = '' OR e.BranchID = BranchID);
        DELETE e FROM GA_tblEntry e WHERE e.SysID = CONCAT('HRM', PeriodID) AND (IFNULL(BranchID, '') = '' OR e.BranchID = BranchID);
    END IF;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpHRM;
    CREATE TEMPORARY TABLE GA_tmpHRM AS
    SELECT x.DepartID, SUM(x.SalaryAmt) AS SalaryAmt, SUM(x.Allowance) AS Allowance, SUM(x.BonusAmt) AS BonusAmt, SUM(x.InsurAmt) AS InsurAmt,
           SUM(x.UnionAmt) AS UnionAmt, SUM(x.AmountPIT) AS AmountPIT
      FROM (SELECT s.SalaryAmt, s.Allowance, s.BonusAmt, s.InsurAmt, s.UnionAmt, s.AmountPIT,
                   (SELECT j.BranchID FROM HR_tblEmpJob j WHERE j.EmpRowID = s.EmpRowID AND j.Date1 <= IFNULL(vDate2, j.Date1)
                     ORDER BY j.Date1 DESC LIMIT 1) AS BranchID,
                   IFNULL((SELECT j.DepartID FROM HR_tblEmpJob j WHERE j.EmpRowID = s.EmpRowID AND j.Date1 <= IFNULL(vDate2, j.Date1)
                     ORDER BY j.Date1 DESC LIMIT 1), '') AS DepartID
              FROM HS_tblSalary s WHERE s.PeriodID = PeriodID) x
     WHERE IFNULL(BranchID, '') = '' OR IFNULL(x.BranchID, BranchID) = BranchID
     GROUP BY x.DepartID;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpHRMLine;
    CREATE TEMPORARY TABLE GA_tmpHRMLine AS
    SELECT k.OffsetID, CAST(IF(k.IsExp, '642', '334') AS CHAR(20)) AS AccountID, IF(k.IsExp, h.DepartID, '') AS DebtObjID,
           SUM(CASE k.OffsetID WHEN '1' THEN h.SalaryAmt WHEN '2' THEN h.Allowance WHEN '3' THEN h.BonusAmt WHEN '4' THEN h.InsurAmt
               WHEN '5' THEN h.UnionAmt ELSE h.AmountPIT END) AS Debit, CAST(0 AS DECIMAL(18,2)) AS Credit, k.Remark1
      FROM GA_tmpHRM h
      JOIN (SELECT '1' AS OffsetID, TRUE AS IsExp, N'Lương' AS Remark1, IsSalary AS IsOn UNION ALL SELECT '2', TRUE, N'Phụ cấp', IsAllowance
            UNION ALL SELECT '3', TRUE, N'Thưởng KPI', IsKPI UNION ALL SELECT '4', FALSE, N'Bảo hiểm', IsInsurance
            UNION ALL SELECT '5', FALSE, N'Công đoàn', IsUnion UNION ALL SELECT '6', FALSE, N'Thuế TNCN', IsPIT) k ON k.IsOn
     GROUP BY k.OffsetID, k.IsExp, IF(k.IsExp, h.DepartID, ''), k.Remark1;
    INSERT INTO GA_tmpHRMLine (OffsetID, AccountID, DebtObjID, Debit, Credit, Remark1)
    SELECT y.OffsetID, y.AccountID, '', 0, y.Amt, y.Remark1
      FROM (SELECT l.OffsetID, CASE WHEN l.OffsetID <= '3' THEN '334' WHEN l.OffsetID = '4' THEN vSI WHEN l.OffsetID = '5' THEN vUF ELSE vPIT END
                   AS AccountID, SUM(l.Debit) AS Amt, l.Remark1 FROM GA_tmpHRMLine l GROUP BY l.OffsetID, l.Remark1) y;
    SELECT '' AS RowID, '' AS MRowID, y.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, IFNULL(a.iAccount, 9) AS iAccount,
           y.Debit, y.Credit, y.Debit + y.Credit AS OrglAmt, y.DebtObjID, IFNULL(o.ObjectName1, '') AS DebtObjName, '' AS DebtID, '' AS RefID,
           'VND' AS OrglID, 1 AS OrglRate, '' AS ProjID, '' AS JobID, '' AS CostID, y.Remark1, y.OffsetID,
           '' AS JobName1, '' AS CostName1, '' AS Remark2, '' AS VatID, '' AS VatAcctID, 0.0 AS BaseAmtBefVat, 0.0 AS BaseAmtVat, 0.0 AS BaseAmtAftVat, '' AS InvName, '' AS InvAddr, '' AS InvForm, '' AS InvSeri, '' AS InvNo, CAST(NULL AS DATE) AS InvDate, '' AS InvCode, '' AS InvRemark, '' AS InvMode, 0 AS InvRank, 0 AS IsImpInv, '' AS CFID, '' AS BankRowID, '' AS PRDRowID, '' AS PRMRowID,
           ROW_NUMBER() OVER (ORDER BY y.OffsetID, y.Credit, y.DebtObjID) AS iRow, 0 AS iLocked
      FROM GA_tmpHRMLine y
      LEFT JOIN CL_tblAccountList a ON a.AccountID = y.AccountID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = y.DebtObjID
     WHERE y.Debit <> 0 OR y.Credit <> 0
     ORDER BY iRow;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpHRMLine;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpHRM;
END //

-- The loan interest run MRowID (DM_tblInterest, its documents in DM_tblInterestDetail): each document's interest on the run's
-- expense account against its debt account and object, the tax withheld from it on the run's tax account.
CREATE PROCEDURE GA_spEntryDetail_Inter(IN MRowID VARCHAR(50))
BEGIN
    SELECT '' AS RowID, '' AS MRowID, y.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, IFNULL(a.iAccount, 9) AS iAccount,
           y.Debit, y.Credit, y.Debit + y.Credit AS OrglAmt, y.DebtObjID, IFNULL(o.ObjectName1, '') AS DebtObjName, y.DebtID, y.RefID,
           'VND' AS OrglID, 1 AS OrglRate, y.ProjID, '' AS JobID, '' AS CostID, y.Remark1, y.OffsetID,
           '' AS JobName1, '' AS CostName1, '' AS Remark2, '' AS VatID, '' AS VatAcctID, 0.0 AS BaseAmtBefVat, 0.0 AS BaseAmtVat, 0.0 AS BaseAmtAftVat, '' AS InvName, '' AS InvAddr, '' AS InvForm, '' AS InvSeri, '' AS InvNo, CAST(NULL AS DATE) AS InvDate, '' AS InvCode, '' AS InvRemark, '' AS InvMode, 0 AS InvRank, 0 AS IsImpInv, '' AS CFID, '' AS BankRowID, '' AS PRDRowID, '' AS PRMRowID,
           ROW_NUMBER() OVER (ORDER BY y.OffsetID, y.Side) AS iRow, 0 AS iLocked
      FROM (SELECT CAST(d.iRowID AS CHAR) AS OffsetID, k.Side,
                   CASE k.Side WHEN 1 THEN i.ExpAcctID WHEN 2 THEN IFNULL(l.DebtAcctID, i.DebtAcctID) ELSE i.TaxAcctID END AS AccountID,
                   IF(k.Side = 1, d.InterAmt, 0) AS Debit, CASE k.Side WHEN 2 THEN d.InterAmt - d.TaxAmt WHEN 3 THEN d.TaxAmt ELSE 0 END AS Credit,
                   IF(k.Side = 1, '', IFNULL(l.DebtObjID, '')) AS DebtObjID, IF(k.Side = 2, d.DebtID, '') AS DebtID,
                   IF(k.Side = 2, IFNULL(l.RefID, ''), '') AS RefID, IFNULL(l.ProjID, '') AS ProjID,
                   IF(d.Remark1 <> '', d.Remark1, i.Memo1) AS Remark1
              FROM DM_tblInterest i
              JOIN DM_tblInterestDetail d ON d.MRowID = i.MRowID
              LEFT JOIN DM_tblDebtList l ON l.DebtID = d.DebtID
              JOIN (SELECT 1 AS Side UNION ALL SELECT 2 UNION ALL SELECT 3) k
             WHERE i.MRowID = MRowID AND d.InterAmt <> 0 AND (k.Side < 3 OR d.TaxAmt <> 0)) y
      LEFT JOIN CL_tblAccountList a ON a.AccountID = y.AccountID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = y.DebtObjID
     ORDER BY iRow;
END //

-- The lines of the Excel sheet GA_tmpEntryDetail that AP_ImportExcel saved as z<OutputName>_GA_tmpEntryDetail (template GJJ.xlsx:
-- AccountID, Debit, Credit, DebtObjID, ProjID, JobID, CostID, Remark1, OffsetID).
CREATE PROCEDURE GA_spEntryDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @GA_sql = CONCAT('SELECT '''' AS RowID, '''' AS MRowID, s.AccountID, IFNULL(a.AccountName1, '''') AS AccountName1, ',
        'IFNULL(a.iAccount, 9) AS iAccount, CAST(IFNULL(s.Debit, 0) AS DECIMAL(18,4)) AS Debit, CAST(IFNULL(s.Credit, 0) AS DECIMAL(18,4)) AS Credit, ',
        'CAST(IFNULL(s.Debit, 0) AS DECIMAL(18,4)) + CAST(IFNULL(s.Credit, 0) AS DECIMAL(18,4)) AS OrglAmt, IFNULL(s.DebtObjID, '''') AS DebtObjID, ',
        'IFNULL(o.ObjectName1, '''') AS DebtObjName, '''' AS DebtID, '''' AS RefID, ''VND'' AS OrglID, 1 AS OrglRate, IFNULL(s.ProjID, '''') AS ProjID, ',
        'IFNULL(s.JobID, '''') AS JobID, IFNULL(s.CostID, '''') AS CostID, IFNULL(s.Remark1, '''') AS Remark1, ',
        ''''' AS JobName1, '''' AS CostName1, '''' AS Remark2, '''' AS VatID, '''' AS VatAcctID, 0.0 AS BaseAmtBefVat, 0.0 AS BaseAmtVat, 0.0 AS BaseAmtAftVat, '''' AS InvName, '''' AS InvAddr, '''' AS InvForm, '''' AS InvSeri, '''' AS InvNo, CAST(NULL AS DATE) AS InvDate, '''' AS InvCode, '''' AS InvRemark, '''' AS InvMode, 0 AS InvRank, 0 AS IsImpInv, '''' AS CFID, '''' AS BankRowID, '''' AS PRDRowID, '''' AS PRMRowID, ',
        'IFNULL(NULLIF(CAST(s.OffsetID AS CHAR), ''''), ''1'') AS OffsetID, ROW_NUMBER() OVER () AS iRow, 0 AS iLocked FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_GA_tmpEntryDetail'), '`', '``'), '` s ',
        'LEFT JOIN CL_tblAccountList a ON a.AccountID = s.AccountID LEFT JOIN CL_tblObjectList o ON o.ObjectID = s.DebtObjID ',
        'WHERE IFNULL(s.AccountID, '''') <> ''''');
    PREPARE GA_stmt FROM @GA_sql; EXECUTE GA_stmt; DEALLOCATE PREPARE GA_stmt;
END //

DELIMITER ;

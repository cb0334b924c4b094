-- Closing of production costs (GA_clsEntry.Costing, MZ93): the journal lines that move each cost centre's balance of materials (621),
-- labour (622) and overhead (627) in the period to the unfinished cost account (the 154 passed), by centre; laid out as a voucher's
-- lines (GA_spEntryDetail_Load) for the screen to save as a general entry.

DELIMITER //

CREATE PROCEDURE MZ_spClosing_Calc(IN PeriodID VARCHAR(10), IN BranchID VARCHAR(10), IN iData TINYINT, IN `154` VARCHAR(50), IN IsBranch BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MZ_ttClosing;
    CREATE TEMPORARY TABLE MZ_ttClosing AS
    SELECT d.AccountID, d.JobID, SUM(d.Debit - d.Credit) AS Amount
      FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
     WHERE d.SessionID = '' AND d.JobID <> '' AND LEFT(d.AccountID, 3) IN ('621', '622', '627')
       AND DATE_FORMAT(e.DocumentDate, '%Y/%m') = PeriodID AND e.iData IN (1, IFNULL(iData, 1))
       AND (NOT IFNULL(IsBranch, 0) OR IFNULL(BranchID, '') = '' OR e.BranchID = BranchID)
     GROUP BY d.AccountID, d.JobID
    HAVING SUM(d.Debit - d.Credit) <> 0;
    SELECT LEFT(REPLACE(UUID(), '-', ''), 15) AS RowID, '' AS MRowID, x.AccountID, IFNULL(a.AccountName1, '') AS AccountName1,
           IFNULL(a.iAccount, 9) AS iAccount, x.Debit, x.Credit, x.Debit + x.Credit AS OrglAmt, '' AS DebtObjID, '' AS DebtObjName,
           '' AS DebtID, 'VND' AS OrglID, 1 AS OrglRate, '' AS ProjID, x.JobID, IFNULL(j.JobName1, '') AS JobName1, '' AS CostID,
           x.Remark1, '' AS Remark2, '1' AS OffsetID, '' AS VatID, '' AS VatAcctID, 0 AS BaseAmtBefVat, 0 AS BaseAmtVat, 0 AS BaseAmtAftVat,
           '' AS InvName, '' AS InvAddr, '' AS InvForm, '' AS InvSeri, '' AS InvNo, CAST(NULL AS DATE) AS InvDate, '' AS InvCode,
           '' AS InvRemark, '' AS InvMode, 0 AS InvRank, 0 AS IsImpInv, '' AS CFID, '' AS BankRowID, '' AS PRDRowID, '' AS PRMRowID,
           x.iRow, 0 AS iLocked
      FROM (SELECT IFNULL(`154`, '') AS AccountID, t.JobID, SUM(t.Amount) AS Debit, 0 AS Credit, 'Kết chuyển CPSX' AS Remark1, 1 AS iRow
              FROM MZ_ttClosing t GROUP BY t.JobID
            UNION ALL
            SELECT t.AccountID, t.JobID, 0, t.Amount, 'Kết chuyển CPSX', 2 FROM MZ_ttClosing t) x
      LEFT JOIN CL_tblAccountList a ON a.AccountID = x.AccountID
      LEFT JOIN CL_tblJobList j ON j.JobID = x.JobID
     ORDER BY x.JobID, x.iRow, x.AccountID;
END //

DELIMITER ;

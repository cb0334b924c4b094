-- Revaluing a foreign-currency cash account (CB_frmEvaluate, CBAJ): the voucher lines that bring its base balance to its balance in
-- currency at the new rate. The voucher itself saves as a cash voucher (CB_spVoucher_Save).

DELIMITER //

-- The cash account's balance in the branch up to Date (iData 0: every data set); the difference between its currency balance at
-- OrglRate (rounded to the unit) and its base balance goes to the cash account, the other side to the exchange difference account
-- (the first leaf 413*). No difference: no lines. A line with no currency amount (a revaluation's own) moves the base balance only.
CREATE PROCEDURE CB_spEvalute_Calc(IN BranchID VARCHAR(10), IN CashAcctID VARCHAR(50), IN `Date` DATE, IN OrglID VARCHAR(10),
    IN OrglRate DECIMAL(18,4), IN iData TINYINT)
BEGIN
    DECLARE vOrgl DECIMAL(18,4) DEFAULT 0;
    DECLARE vBase DECIMAL(18,4) DEFAULT 0;
    DECLARE vDif DECIMAL(18,4) DEFAULT 0;
    DECLARE vAcct VARCHAR(50) DEFAULT '413';
    SELECT IFNULL(SUM(IF(d.Debit >= d.Credit, d.OrglAmt, -d.OrglAmt)), 0), IFNULL(SUM(d.Debit - d.Credit), 0)
      INTO vOrgl, vBase
      FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
     WHERE d.AccountID = CashAcctID AND d.SessionID = '' AND e.BranchID = BranchID AND e.DocumentDate <= `Date`
       AND (IFNULL(iData, 0) = 0 OR e.iData = iData);
    SET vDif = ROUND(vOrgl * IFNULL(OrglRate, 1), 0) - vBase;
    SELECT IFNULL(MIN(a.AccountID), '413') INTO vAcct FROM CL_tblAccountList a WHERE a.AccountID LIKE '413%' AND a.IsParent = 0 AND a.IsLocked = 0;
    SELECT '' AS RowID, '' AS MRowID, x.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, IFNULL(a.iAccount, 9) AS iAccount,
           IFNULL(a.IsProj, 0) + 0 AS IsProj, IFNULL(a.IsJob, 0) + 0 AS IsJob, IFNULL(a.IsCost, 0) + 0 AS IsCost,
           x.Debit, x.Credit, 0.0 AS OrglAmt, '' AS DebtObjID, '' AS DebtObjName, '' AS DebtID, '' AS RefID, x.OrglID, x.OrglRate,
           '' AS ProjID, '' AS JobID, '' AS JobName1, '' AS CostID, '' AS CostName1,
           CONCAT('Đánh giá lại ', CashAcctID, ' theo tỉ giá ', TRIM(TRAILING '.' FROM TRIM(TRAILING '0' FROM CAST(OrglRate AS CHAR)))) AS Remark1,
           '' AS Remark2, '1' AS OffsetID, '' AS VatID, '' AS VatAcctID, 0.0 AS BaseAmtBefVat, 0.0 AS BaseAmtVat, '' AS InvName, '' AS InvAddr,
           '' AS InvForm, '' AS InvSeri, '' AS InvNo, NULL AS InvDate, '' AS InvCode, '' AS InvRemark, '' AS InvMode, 0 AS InvRank,
           0 AS IsImpInv, '' AS CFID, '' AS BankRowID, '' AS PRDRowID, '' AS PRMRowID, x.iRow, 0 AS iLocked
      FROM (SELECT CashAcctID AS AccountID, GREATEST(vDif, 0) AS Debit, GREATEST(-vDif, 0) AS Credit, IFNULL(OrglID, 'VND') AS OrglID,
                   IFNULL(OrglRate, 1) AS OrglRate, 1 AS iRow
            UNION ALL
            SELECT vAcct, GREATEST(-vDif, 0), GREATEST(vDif, 0), 'VND', 1, 2) x
      LEFT JOIN CL_tblAccountList a ON a.AccountID = x.AccountID
     WHERE vDif <> 0
     ORDER BY x.iRow;
END //

DELIMITER ;

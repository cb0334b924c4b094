-- Cash and bank balances now (CB_clsInstantBal: CB_frmInstantBal, the cash vouchers' check before a payment), from the saved
-- lines of the general entries (GA_tblEntryDetail) on the cash accounts (iAccount 1): BaseBal in the base currency, OrglBal in the
-- account's own (a line with no original amount counts its base amount).

DELIMITER //

-- The branch's cash accounts (those of every branch too) with their balances.
CREATE PROCEDURE CB_spInstantBal_Load(IN BranchID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    SELECT a.AccountID AS CashAcctID, a.AccountName1, IF(a.OrglID = '', 'VND', a.OrglID) AS OrglID,
           IFNULL(SUM(IF(d.OrglAmt = 0, d.Debit - d.Credit, IF(d.Debit >= d.Credit, d.OrglAmt, -d.OrglAmt))), 0) AS OrglBal,
           IFNULL(SUM(d.Debit - d.Credit), 0) AS BaseBal
      FROM CL_tblAccountList a
      LEFT JOIN (GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID AND e.BranchID = BranchID)
             ON d.AccountID = a.AccountID AND d.SessionID = ''
     WHERE a.iAccount = 1 AND a.IsParent = 0 AND a.IsLocked = 0 AND (a.BranchID = '' OR a.BranchID = BranchID)
     GROUP BY a.AccountID, a.AccountName1, a.OrglID
     ORDER BY a.AccountID;
END //

-- One cash account's balance in the branch, leaving out document MRowID (the voucher being changed) and other data sets (iData).
CREATE PROCEDURE CB_spInstantBal_Get(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN iData TINYINT, IN CashAcctID VARCHAR(50))
BEGIN
    SELECT IFNULL(SUM(IF(d.OrglAmt = 0, d.Debit - d.Credit, IF(d.Debit >= d.Credit, d.OrglAmt, -d.OrglAmt))), 0) AS OrglBal,
           IFNULL(SUM(d.Debit - d.Credit), 0) AS BaseBal
      FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
     WHERE d.AccountID = CashAcctID AND d.SessionID = '' AND e.BranchID = BranchID AND e.MRowID <> IFNULL(MRowID, '')
       AND (IFNULL(iData, 0) = 0 OR e.iData = iData);
END //

DELIMITER ;

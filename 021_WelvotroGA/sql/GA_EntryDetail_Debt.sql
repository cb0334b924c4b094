-- The journal lines that settle the debt documents picked in AP_frmDebtBal (CZ_tblSelectedList under SessionID, MRowID = DebtID):
-- a debit balance on the credit side, a credit balance on the debit side (GA_clsEntry.RefLoad, CB_clsVoucher).

DELIMITER //

CREATE PROCEDURE GA_spEntryDetail_Debt(IN SessionID VARCHAR(20), IN iData TINYINT)
BEGIN
    SELECT '' AS RowID, '' AS MRowID, l.DebtAcctID AS AccountID, IFNULL(a.AccountName1, '') AS AccountName1, IFNULL(a.iAccount, 9) AS iAccount,
           IF(IFNULL(b.BaseBal, 0) < 0, -b.BaseBal, 0) AS Debit, IF(IFNULL(b.BaseBal, 0) > 0, b.BaseBal, 0) AS Credit,
           ABS(IFNULL(b.OrglBal, 0)) AS OrglAmt, l.DebtObjID, IFNULL(o.ObjectName1, '') AS DebtObjName, l.DebtID, l.RefID, l.OrglID,
           l.OrglRate, l.ProjID, l.InvRemark AS Remark1, '1' AS OffsetID, l.InvForm, l.InvSeri, l.InvNo, l.InvDate, l.InvRemark,
           ROW_NUMBER() OVER (ORDER BY l.DebtDate, l.RefID) AS iRow, 0 AS iLocked
      FROM CZ_tblSelectedList s
      JOIN DM_tblDebtList l ON l.DebtID = s.MRowID
      LEFT JOIN DM_tblDebtBal b ON b.DebtID = l.DebtID
      LEFT JOIN CL_tblAccountList a ON a.AccountID = l.DebtAcctID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID
     WHERE s.SessionID = SessionID AND (IFNULL(iData, 0) = 0 OR l.iData = iData)
     ORDER BY l.DebtDate, l.RefID;
END //

DELIMITER ;

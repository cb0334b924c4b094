-- Checking the debt documents against the journal lines that carry them (DM_frmChecking, DZT), on vouchers dated Date1..Date2:
-- iCheck 1 lists the lines whose account, object or currency is not their document's, 2 those whose voucher's data set is not the
-- document's. A double-click opens the voucher (TransID, DocumentID).

DELIMITER //

CREATE PROCEDURE DM_spChecking(IN Date1 DATE, IN Date2 DATE, IN iCheck TINYINT)
BEGIN
    SELECT e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, e.BranchID, e.Memo1, l.DebtID, l.RefID, l.DebtDate,
           l.DebtAcctID, d.AccountID, l.DebtObjID, d.DebtObjID AS ObjectID, IFNULL(o.ObjectName1, '') AS DebtObjName,
           l.OrglID, d.OrglID AS OrglID2, l.iData, e.iData AS iData2, d.Debit, d.Credit, d.OrglAmt, d.Remark1
      FROM GA_tblEntryDetail d
      JOIN GA_tblEntry e ON e.MRowID = d.MRowID
      JOIN DM_tblDebtList l ON l.DebtID = d.DebtID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID
     WHERE d.SessionID = '' AND d.DebtID <> '' AND e.DocumentDate BETWEEN Date1 AND Date2
       AND ((iCheck = 1 AND (d.AccountID <> l.DebtAcctID OR d.DebtObjID <> l.DebtObjID OR d.OrglID <> l.OrglID))
         OR (iCheck = 2 AND e.iData <> l.iData))
     ORDER BY e.DocumentDate, e.DocumentID;
END //

DELIMITER ;

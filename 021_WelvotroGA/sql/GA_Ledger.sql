-- Ledger (GA_rptLedger, GA12): the voucher lines of Date1..Date2 on the accounts asked for, with their offset accounts; fills
-- z<OutputName>_GA_tmpLedger1 and 2. AccountID as GA_fnIn reads it (list CLA), the branches picked (ADB); iAccount 2 shows the
-- accounts (and offset accounts) at level 1 (their first 3 digits).
DELIMITER //

CREATE PROCEDURE GA_rptLedger(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN iData TINYINT,
    IN iReport TINYINT, IN iAccount TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, e.Memo1, e.BranchID, IF(iAccount = 2, LEFT(d.AccountID, 3), d.AccountID) AS AccountID,
           IFNULL(a.AccountName1, '') AS AccountName1,
           IFNULL((SELECT GROUP_CONCAT(DISTINCT IF(iAccount = 2, LEFT(o.AccountID, 3), o.AccountID)) FROM GA_tblEntryDetail o
                    WHERE o.MRowID = d.MRowID AND o.SessionID = '' AND o.OffsetID = d.OffsetID AND o.RowID <> d.RowID
                      AND SIGN(o.Debit - o.Credit) = SIGN(d.Credit - d.Debit)), '') AS OffAcctID,
           d.Debit AS BaseDeb, d.Credit AS BaseCrd, d.Debit AS DebBase, d.Credit AS CrdBase, d.OrglID, d.OrglRate,
           IF(d.Debit > 0, d.OrglAmt, 0) AS OrglDeb, IF(d.Credit > 0, d.OrglAmt, 0) AS OrglCrd,
           d.DebtObjID, IF(d.DebtObjID = '', e.ObjectID, d.DebtObjID) AS ObjectID, IFNULL(b.ObjectName1, '') AS ObjectName1,
           d.ProjID, d.JobID, d.CostID, d.Remark1
      FROM GA_tblEntry e JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
      LEFT JOIN CL_tblAccountList a ON a.AccountID = IF(iAccount = 2, LEFT(d.AccountID, 3), d.AccountID)
      LEFT JOIN CL_tblObjectList b ON b.ObjectID = IF(d.DebtObjID = '', e.ObjectID, d.DebtObjID)
     WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
       AND GA_fnIn(SessionID, 'CLA', d.AccountID, AccountID) AND GA_fnIn(SessionID, 'ADB', e.BranchID, '')
     ORDER BY 7, e.DocumentDate, e.DocumentID, d.iRow;
    CALL GA_spReport_Output(OutputName, 'Ledger', IsReturn);
END //

DELIMITER ;

-- A note's money taken at once (SM_frmDeliveryCR): a cash (CR) or bank (BR) receipt of the note's debtor and amount, numbered
-- after the receipts of that kind, debiting the cash (111) or bank (112) account, the first CB's setup names or else the first
-- open VND one, and crediting the note's debt account on the note's debt document (the one it names, or its own: its MRowID, as
-- GA_spEntry_Post posts it); the note's MRowID is the receipt's SysID.

DELIMITER //

CREATE PROCEDURE SM_spDeliveryCR_Save(IN TransID VARCHAR(10), IN BranchID VARCHAR(10), IN iData TINYINT, IN SIMRowID VARCHAR(20),
    IN DocumentDate DATE, IN ObjectID VARCHAR(50), IN PayerID VARCHAR(50), IN Memo1 VARCHAR(250), IN BaseAmt DECIMAL(18,4),
    IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT LEFT(REPLACE(UUID(), '-', ''), 20);
    DECLARE vDoc VARCHAR(50);
    DECLARE vCash VARCHAR(50) DEFAULT COALESCE((SELECT MIN(s.AccountID) FROM CB_tblSetup s WHERE s.AccountID LIKE IF(TransID = 'BR', '112%', '111%')),
        (SELECT MIN(a.AccountID) FROM CL_tblAccountList a WHERE a.AccountID LIKE IF(TransID = 'BR', '112%', '111%') AND a.IsParent = 0
            AND a.IsLocked = 0 AND a.OrglID IN ('', 'VND')), '');
    SET vDoc = CONCAT(TransID, LPAD(1 + (SELECT COUNT(*) FROM GA_tblEntry e WHERE e.TransID = TransID), 5, '0'));
    INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, Memo1, ObjectID, BranchID, TransID, iData, SysID, CreatorID)
    VALUES (vID, vDoc, DocumentDate, IFNULL(Memo1, ''), IFNULL(ObjectID, ''), IFNULL(BranchID, ''), TransID, IFNULL(iData, 1),
            IFNULL(SIMRowID, ''), IFNULL(CreatorID, ''));
    INSERT INTO CB_tblVoucher (MRowID, CashAcctID, Payer, OrglAmt, BaseAmt)
    VALUES (vID, vCash, IFNULL((SELECT o.ObjectName1 FROM CL_tblObjectList o WHERE o.ObjectID = PayerID), IFNULL(PayerID, '')), BaseAmt, BaseAmt);
    INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, OrglAmt, DebtObjID, DebtID, Remark1, iRow)
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20), vID, vCash, BaseAmt, 0, BaseAmt, '', '', IFNULL(Memo1, ''), 1
    UNION ALL
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20), vID, d.DebtAcctID, 0, BaseAmt, BaseAmt, IF(d.DebtObjID <> '', d.DebtObjID, e.ObjectID),
           IF(d.DebtID <> '', d.DebtID, d.MRowID), IFNULL(Memo1, ''), 2
      FROM SM_tblDelivery d JOIN GA_tblEntry e ON e.MRowID = d.MRowID WHERE d.MRowID = SIMRowID;
    SELECT vID AS MRowID, vDoc AS DocumentID, TRUE AS IsReturn;
END //

DELIMITER ;

-- Outsourcing invoices (OM_clsInvoice, OM_frmInvoice, OV; OM_clsInvoiceGet, OM_frmInvoiceGOF): the header is a GA_tblEntry voucher
-- (TransID OV, its invoice data in GA_tblEntryDev) with its debt data here; its lines are the lines of the products received (OF) or
-- returned (OT) that it bills, one invoice a line (RowID is the receipt line's), with the receipt data copied when taken in.

CREATE TABLE OM_tblInvoice (
    MRowID     VARCHAR(20) NOT NULL PRIMARY KEY,
    StaffID    VARCHAR(50) NOT NULL DEFAULT '',
    DebtDate   DATE        NULL,
    PaymentID  VARCHAR(50) NOT NULL DEFAULT '',
    DebtAcctID VARCHAR(50) NOT NULL DEFAULT '',
    VatAcctID  VARCHAR(50) NOT NULL DEFAULT ''
);

CREATE TABLE OM_tblInvoiceItem (
    RowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    OFMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    OFID      VARCHAR(50)   NOT NULL DEFAULT '',
    OFDate    DATE          NULL,
    FItemID   VARCHAR(50)   NOT NULL DEFAULT '',
    FColorID  VARCHAR(50)   NOT NULL DEFAULT '',
    FSizeID   VARCHAR(50)   NOT NULL DEFAULT '',
    UMID      VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM     DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostOM    DECIMAL(18,4) NOT NULL DEFAULT 0,
    AmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    VatID     VARCHAR(50)   NOT NULL DEFAULT '',
    AmtOfVat  DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsOT      BOOLEAN       NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID)
);

-- Lines taken in or sent by a save, under its SessionID, until the header save takes them.
CREATE TABLE OM_tmpInvoiceItem LIKE OM_tblInvoiceItem;
ALTER TABLE OM_tmpInvoiceItem ADD SessionID VARCHAR(20) NOT NULL FIRST, DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

DELIMITER //

-- The invoices of the menu; the find bar's Where uses G.
CREATE PROCEDURE OM_spInvoice_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @OM_sql = CONCAT('SELECT G.* FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, DATE_FORMAT(e.DocumentDate, ''%Y/%m'') AS PeriodID, ',
        'e.Memo1, e.Memo2, e.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, IFNULL(v.StaffID, '''') AS StaffID, e.BranchID, e.TransID, ',
        'e.iData, e.iApp, e.iClosed, v.DebtDate, IFNULL(v.PaymentID, '''') AS PaymentID, IFNULL(v.DebtAcctID, '''') AS DebtAcctID, ',
        'IFNULL(v.VatAcctID, '''') AS VatAcctID, IFNULL(d.InvForm, '''') AS InvForm, IFNULL(d.InvSeri, '''') AS InvSeri, IFNULL(d.InvNo, '''') AS InvNo, ',
        'd.InvDate, IFNULL(d.InvName, '''') AS InvName, IFNULL(d.InvAddr, '''') AS InvAddr, IFNULL(d.InvCode, '''') AS InvCode, ',
        'IFNULL(d.InvBuyer, '''') AS InvBuyer, IFNULL(d.InvMode, '''') AS InvMode, IFNULL(d.InvRemark, '''') AS InvRemark, ',
        '(SELECT IFNULL(SUM(i.AmtBefVat), 0) FROM OM_tblInvoiceItem i WHERE i.MRowID = e.MRowID) AS AmtBefVat, ',
        '(SELECT IFNULL(SUM(i.AmtOfVat), 0) FROM OM_tblInvoiceItem i WHERE i.MRowID = e.MRowID) AS AmtOfVat, e.CreatorID, e.CreatedDate ',
        'FROM GA_tblEntry e LEFT JOIN OM_tblInvoice v ON v.MRowID = e.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID ',
        'LEFT JOIN GA_tblEntryDev d ON d.MRowID = e.MRowID AND d.SessionID = '''' WHERE e.TransID = ?) G ',
        IFNULL(`Where`, ''), ' ORDER BY G.DocumentDate, G.DocumentID');
    PREPARE OM_stmt FROM @OM_sql;
    EXECUTE OM_stmt USING TransID;
    DEALLOCATE PREPARE OM_stmt;
END //

-- Saves the header (a new one gets its key, and an empty number the next one on FixedID), puts the lines sent under SessionID in
-- place of the old ones and the invoice data staged under it (GA_clsEntryDev) in place of the old.
CREATE PROCEDURE OM_spInvoice_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN StaffID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10),
    IN iData TINYINT, IN iApp TINYINT, IN DebtDate DATE, IN PaymentID VARCHAR(50), IN DebtAcctID VARCHAR(50), IN VatAcctID VARCHAR(50),
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN,
    IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(50) DEFAULT IFNULL(DocumentID, '');
    DECLARE vFix VARCHAR(50) DEFAULT IFNULL(FixedID, '');
    DECLARE vLen TINYINT DEFAULT IF(IFNULL(LenNo, 0) = 0, 4, LenNo);
    DECLARE vNo INT DEFAULT 0;
    IF vDoc = '' THEN
        SELECT IFNULL(MAX(CAST(IF(IsFront, LEFT(e.DocumentID, vLen), RIGHT(e.DocumentID, vLen)) AS UNSIGNED)), 0) + 1 INTO vNo
          FROM GA_tblEntry e
         WHERE CHAR_LENGTH(e.DocumentID) = CHAR_LENGTH(vFix) + vLen
           AND IF(IsFront, RIGHT(e.DocumentID, CHAR_LENGTH(vFix)), LEFT(e.DocumentID, CHAR_LENGTH(vFix))) = vFix;
        SET vDoc = IF(IsFront, CONCAT(LPAD(vNo, vLen, '0'), vFix), CONCAT(vFix, LPAD(vNo, vLen, '0')));
    END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO GA_tblEntry (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE GA_tblEntry e
       SET e.DocumentID = vDoc, e.DocumentDate = DocumentDate, e.Memo1 = IFNULL(Memo1, ''), e.Memo2 = IFNULL(Memo2, ''),
           e.ObjectID = IFNULL(ObjectID, ''), e.BranchID = IFNULL(BranchID, ''), e.TransID = IFNULL(TransID, ''),
           e.iData = IFNULL(iData, 1), e.iApp = IFNULL(iApp, 3), e.IsPosted = 0
     WHERE e.MRowID = vID;
    REPLACE INTO OM_tblInvoice (MRowID, StaffID, DebtDate, PaymentID, DebtAcctID, VatAcctID)
    VALUES (vID, IFNULL(StaffID, ''), DebtDate, IFNULL(PaymentID, ''), IFNULL(DebtAcctID, ''), IFNULL(VatAcctID, ''));
    DELETE i FROM OM_tblInvoiceItem i WHERE i.MRowID = vID;
    INSERT INTO OM_tblInvoiceItem (RowID, MRowID, OFMRowID, OFID, OFDate, FItemID, FColorID, FSizeID, UMID, QtyUM, CostOM, AmtBefVat,
           VatID, AmtOfVat, IsOT, Remark1, Remark2)
    SELECT t.RowID, vID, t.OFMRowID, t.OFID, t.OFDate, t.FItemID, t.FColorID, t.FSizeID, t.UMID, t.QtyUM, t.CostOM, t.AmtBefVat,
           t.VatID, t.AmtOfVat, t.IsOT, t.Remark1, t.Remark2
      FROM OM_tmpInvoiceItem t WHERE t.SessionID = SessionID;
    DELETE t FROM OM_tmpInvoiceItem t WHERE t.SessionID = SessionID OR t.RowID IN (SELECT i.RowID FROM OM_tblInvoiceItem i);
    IF EXISTS (SELECT 1 FROM GA_tblEntryDev v WHERE v.SessionID = SessionID) THEN
        DELETE v FROM GA_tblEntryDev v WHERE v.MRowID = vID AND v.SessionID = '';
        UPDATE GA_tblEntryDev v SET v.MRowID = vID, v.SessionID = '' WHERE v.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, vDoc AS DocumentID, TRUE AS IsReturn;
END //

-- Deletes the invoice: its receipts' lines are free to be billed again.
CREATE PROCEDURE OM_spInvoice_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM OM_tblInvoiceItem i WHERE i.MRowID = MRowID;
    DELETE v FROM OM_tblInvoice v WHERE v.MRowID = MRowID;
    DELETE d FROM GA_tblEntryDev d WHERE d.MRowID = MRowID;
    IF EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = MRowID AND e.TransID = 'OV') THEN CALL GA_spEntry_Del(MRowID); END IF;
END //

-- The lines of an invoice, or (IsTemp) the lines staged under the session given as MRowID.
CREATE PROCEDURE OM_spInvoiceItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT q.RowID, q.MRowID, q.OFMRowID, q.OFID, q.OFID AS DocumentID, q.OFDate, q.FItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.FColorID, q.FSizeID,
           q.UMID, q.QtyUM, q.CostOM, q.AmtBefVat, q.VatID, q.AmtOfVat, q.AmtBefVat + q.AmtOfVat AS AmtAftVat, q.IsOT, q.Remark1, q.Remark2
      FROM (SELECT i.RowID, i.MRowID, i.OFMRowID, i.OFID, i.OFDate, i.FItemID, i.FColorID, i.FSizeID, i.UMID, i.QtyUM, i.CostOM, i.AmtBefVat,
                   i.VatID, i.AmtOfVat, i.IsOT, i.Remark1, i.Remark2
              FROM OM_tblInvoiceItem i WHERE IFNULL(IsTemp, 0) = 0 AND i.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.MRowID, t.OFMRowID, t.OFID, t.OFDate, t.FItemID, t.FColorID, t.FSizeID, t.UMID, t.QtyUM, t.CostOM, t.AmtBefVat,
                   t.VatID, t.AmtOfVat, t.IsOT, t.Remark1, t.Remark2
              FROM OM_tmpInvoiceItem t WHERE IFNULL(IsTemp, 0) = 1 AND t.SessionID = MRowID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.FItemID
     ORDER BY q.OFDate, q.OFID, q.RowID;
END //

-- Stages a line of the invoice under SessionID with its prices; the receipt data come from where the line was taken in (the
-- invoice that holds it, or the session that took it from its receipt).
CREATE PROCEDURE OM_spInvoiceItem_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN CostOM DECIMAL(18,4), IN AmtBefVat DECIMAL(18,4),
    IN AmtOfVat DECIMAL(18,4), IN VatID VARCHAR(50), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN IsOT BOOLEAN)
BEGIN
    DELETE t FROM OM_tmpInvoiceItem t WHERE t.SessionID = SessionID AND t.RowID = RowID;
    INSERT INTO OM_tmpInvoiceItem (SessionID, RowID, MRowID, OFMRowID, OFID, OFDate, FItemID, FColorID, FSizeID, UMID, QtyUM, CostOM,
           AmtBefVat, VatID, AmtOfVat, IsOT, Remark1, Remark2)
    SELECT SessionID, s.RowID, s.MRowID, s.OFMRowID, s.OFID, s.OFDate, s.FItemID, s.FColorID, s.FSizeID, s.UMID, s.QtyUM, IFNULL(CostOM, 0),
           IFNULL(AmtBefVat, 0), IFNULL(VatID, ''), IFNULL(AmtOfVat, 0), IFNULL(IsOT, s.IsOT), IFNULL(Remark1, ''), IFNULL(Remark2, '')
      FROM (SELECT i.RowID, i.MRowID, i.OFMRowID, i.OFID, i.OFDate, i.FItemID, i.FColorID, i.FSizeID, i.UMID, i.QtyUM, i.IsOT
              FROM OM_tblInvoiceItem i WHERE i.RowID = RowID
            UNION ALL
            SELECT t.RowID, t.MRowID, t.OFMRowID, t.OFID, t.OFDate, t.FItemID, t.FColorID, t.FSizeID, t.UMID, t.QtyUM, t.IsOT
              FROM OM_tmpInvoiceItem t WHERE t.RowID = RowID AND t.SessionID <> SessionID) s
     LIMIT 1;
END //

-- The receipt lines an invoice may take: of the receipts (OF) and returns (OT) picked under SessionID (CZ_tblSelectedList), their
-- product lines of data set iData that no invoice holds; IsLoad takes the lines picked (CZ_tblItemList.dRowID), or all of the
-- receipt whose number is SessionID (typed in the box), and stages them under SessionID with the receipts' prices.
CREATE PROCEDURE OM_spInvoiceItem_GOF(IN SessionID VARCHAR(20), IN iData TINYINT, IN IsLoad BOOLEAN)
BEGIN
    DELETE t FROM OM_tmpInvoiceItem t WHERE t.SessionID = SessionID;
    INSERT INTO OM_tmpInvoiceItem (SessionID, RowID, MRowID, OFMRowID, OFID, OFDate, FItemID, FColorID, FSizeID, UMID, QtyUM, CostOM,
           AmtBefVat, VatID, AmtOfVat, IsOT, Remark1, Remark2)
    SELECT SessionID, f.RowID, '', g.MRowID, g.DocumentID, g.DocumentDate, f.FItemID, f.FColorID, f.FSizeID, f.UMID, f.QtyUM, f.CostOM,
           f.AmtBefVat, f.VatID, f.AmtOfVat, g.TransID = 'OT', f.Remark1, f.Remark2
      FROM GA_tblEntry g JOIN MM_tblProductF f ON f.MRowID = g.MRowID
     WHERE g.TransID IN ('OF', 'OT') AND g.iData = IFNULL(iData, g.iData) AND f.IsScrap = 0
       AND (g.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID) OR (IFNULL(IsLoad, 0) AND g.DocumentID = SessionID))
       AND NOT EXISTS (SELECT 1 FROM OM_tblInvoiceItem i WHERE i.RowID = f.RowID)
       AND (IFNULL(IsLoad, 0) = 0 OR f.RowID IN (SELECT c.dRowID FROM CZ_tblItemList c WHERE c.SessionID = SessionID) OR g.DocumentID = SessionID);
    CALL OM_spInvoiceItem_Load(SessionID, TRUE);
    IF IFNULL(IsLoad, 0) = 0 THEN DELETE t FROM OM_tmpInvoiceItem t WHERE t.SessionID = SessionID; END IF;
END //

DELIMITER ;

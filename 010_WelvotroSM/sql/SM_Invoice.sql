-- Sales invoices (SV, SM_frmInvoice): the document is a GA_tblEntry row of TransID SV with its sales side in SM_tblDelivery (debt
-- customer and account, payment, staff, VAT account), as the delivery notes'; its lines, SM_tblInvoiceItem, invoice delivery note
-- lines (RowID is the note line's), each with the invoice's own price, discount, VAT and accounts. Lines a save stages carry its
-- SessionID and an empty MRowID until the header save takes them.

CREATE TABLE SM_tblInvoiceItem (
    RowID         VARCHAR(20)   NOT NULL,
    MRowID        VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID     VARCHAR(20)   NOT NULL DEFAULT '',
    UnitUM        DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmt       DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmt       DECIMAL(18,4) NOT NULL DEFAULT 0,
    PercentDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    VatID         VARCHAR(10)   NOT NULL DEFAULT '',
    OrglAmtVat    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtVat    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OffAcctID     VARCHAR(50)   NOT NULL DEFAULT '',
    SaleAcctID    VARCHAR(50)   NOT NULL DEFAULT '',
    DisAcctID     VARCHAR(50)   NOT NULL DEFAULT '',
    ProjID        VARCHAR(50)   NOT NULL DEFAULT '',
    Remark1       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2       VARCHAR(250)  NOT NULL DEFAULT '',
    IsImp         BOOLEAN       NOT NULL DEFAULT 0,
    KEY (RowID), KEY (MRowID), KEY (SessionID)
);

DELIMITER //

-- The invoices of TransID (alias G), with the fields the screen binds: those of the delivery notes' list, kept to TransID's
-- documents ahead of the screen's own Where.
CREATE PROCEDURE SM_spInvoice_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    DECLARE vWhere TEXT DEFAULT TRIM(IFNULL(`Where`, ''));
    CALL SM_spDelivery_Find(UserID, TransID, CONCAT(' WHERE (G.TransID = ', QUOTE(IFNULL(TransID, '')), ')',
        IF(vWhere = '', '', CONCAT(' AND ', SUBSTRING(vWhere, 6)))));
END //

-- The delivery note of number SIID, whose customer, debt and delivery fields a new invoice takes (SM_clsInvoice.InfoSI_Get).
CREATE PROCEDURE SM_spInvoice_Get(IN SIID VARCHAR(50))
BEGIN
    CALL SM_spDelivery_Find('', 'SI', CONCAT(' WHERE (G.DocumentID = ', QUOTE(IFNULL(SIID, '')), ')'));
END //

-- Adds or changes an invoice and puts the lines and the invoice data (GA_tblEntryDev) staged under SessionID in place of its old
-- ones; returns MRowID, DocumentID, IsReturn. An empty number with IsAutoID gets the next one on FixedID.
CREATE PROCEDURE SM_spInvoice_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATETIME, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN OrglID VARCHAR(10),
    IN OrglRate DECIMAL(18,4), IN iData TINYINT, IN iApp TINYINT, IN DebtDate DATETIME, IN DebtObjID VARCHAR(50), IN PaymentID VARCHAR(50),
    IN DebtAcctID VARCHAR(50), IN VatAcctID VARCHAR(50), IN StaffID VARCHAR(50), IN ProjID VARCHAR(50), IN CreatorID VARCHAR(20),
    IN iSave TINYINT, IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(100) DEFAULT IFNULL(DocumentID, '');
    IF vDoc = '' AND IFNULL(IsAutoID, 0) THEN
        CALL AD_spTransCode_Get('GA_tblEntry', 'DocumentID', TransID, FixedID, IF(IFNULL(LenNo, 0) = 0, 4, LenNo), IsFront, vDoc);
    END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO GA_tblEntry (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
        INSERT INTO SM_tblDelivery (MRowID) VALUES (vID);
    END IF;
    UPDATE GA_tblEntry e
       SET e.DocumentID = vDoc, e.DocumentDate = DocumentDate, e.Memo1 = IFNULL(Memo1, ''), e.Memo2 = IFNULL(Memo2, ''),
           e.ObjectID = IFNULL(ObjectID, ''), e.BranchID = IFNULL(BranchID, ''), e.TransID = IFNULL(TransID, 'SV'),
           e.OrglID = IFNULL(OrglID, 'VND'), e.OrglRate = IFNULL(OrglRate, 1), e.iData = IFNULL(iData, 1), e.iApp = IFNULL(iApp, 3)
     WHERE e.MRowID = vID;
    UPDATE SM_tblDelivery s
       SET s.DebtDate = DebtDate, s.DebtObjID = IFNULL(DebtObjID, ''), s.PaymentID = IFNULL(PaymentID, ''),
           s.DebtAcctID = IFNULL(DebtAcctID, ''), s.VatAcctID = IFNULL(VatAcctID, ''), s.StaffID = IFNULL(StaffID, ''), s.ProjID = IFNULL(ProjID, '')
     WHERE s.MRowID = vID;
    IF EXISTS (SELECT 1 FROM GA_tblEntryDev v WHERE v.SessionID = SessionID) THEN
        DELETE v FROM GA_tblEntryDev v WHERE v.MRowID = vID AND v.SessionID = '';
        UPDATE GA_tblEntryDev v SET v.MRowID = vID, v.SessionID = '' WHERE v.SessionID = SessionID;
    END IF;
    DELETE i FROM SM_tblInvoiceItem i WHERE i.MRowID = vID;
    UPDATE SM_tblInvoiceItem i SET i.MRowID = vID, i.SessionID = '' WHERE i.SessionID = SessionID AND i.MRowID = '';
    SELECT vID AS MRowID, vDoc AS DocumentID, TRUE AS IsReturn;
END //

CREATE PROCEDURE SM_spInvoice_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM SM_tblInvoiceItem i WHERE i.MRowID = MRowID;
    DELETE s FROM SM_tblDelivery s WHERE s.MRowID = MRowID;
    CALL GA_spEntry_Del(MRowID);
END //

-- The invoice's lines (IsTemp: those staged under the session given as MRowID) with their delivery note, item and quantity.
CREATE PROCEDURE SM_spInvoiceItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, d.MRowID AS SIMRowID, d.RowID AS SIDRowID, IFNULL(e.DocumentID, '') AS SIID, e.DocumentDate AS SIDate,
           IFNULL(d.ItemID, '') AS ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemName1, '') AS CellHint,
           IFNULL(d.ColorID, '') AS ColorID, IFNULL(d.SizeID, '') AS SizeID, IFNULL(d.UMID, '') AS UMID, IFNULL(d.QtyUM, 0) AS QtyUM,
           i.UnitUM, i.OrglAmt, i.BaseAmt, i.PercentDis, i.OrglAmtDis, i.BaseAmtDis, i.OrglAmtBefVat, i.BaseAmtBefVat, i.VatID,
           i.OrglAmtVat, i.BaseAmtVat, i.OrglAmtBefVat + i.OrglAmtVat AS OrglAmtAftVat, i.BaseAmtBefVat + i.BaseAmtVat AS BaseAmtAftVat,
           i.OffAcctID, i.SaleAcctID, i.DisAcctID, i.ProjID, i.Remark1, i.Remark2, i.IsImp
      FROM SM_tblInvoiceItem i LEFT JOIN SM_tblDeliveryItem d ON d.RowID = i.RowID LEFT JOIN GA_tblEntry e ON e.MRowID = d.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
     WHERE IF(IFNULL(IsTemp, 0), i.SessionID = MRowID AND i.MRowID = '', i.MRowID = MRowID AND i.MRowID <> '')
     ORDER BY e.DocumentDate, e.DocumentID, d.iRow;
END //

CREATE PROCEDURE SM_spInvoiceItem_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN UnitUM DECIMAL(18,4), IN OrglAmt DECIMAL(18,4),
    IN BaseAmt DECIMAL(18,4), IN PercentDis DECIMAL(18,4), IN OrglAmtDis DECIMAL(18,4), IN BaseAmtDis DECIMAL(18,4),
    IN OrglAmtBefVat DECIMAL(18,4), IN BaseAmtBefVat DECIMAL(18,4), IN VatID VARCHAR(10), IN OrglAmtVat DECIMAL(18,4),
    IN BaseAmtVat DECIMAL(18,4), IN OffAcctID VARCHAR(50), IN SaleAcctID VARCHAR(50), IN DisAcctID VARCHAR(50), IN ProjID VARCHAR(50),
    IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN IsImp BOOLEAN)
BEGIN
    IF IFNULL(RowID, '') <> '' THEN
        INSERT INTO SM_tblInvoiceItem (RowID, SessionID, UnitUM, OrglAmt, BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis, OrglAmtBefVat,
               BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat, OffAcctID, SaleAcctID, DisAcctID, ProjID, Remark1, Remark2, IsImp)
        VALUES (RowID, SessionID, IFNULL(UnitUM, 0), IFNULL(OrglAmt, 0), IFNULL(BaseAmt, 0), IFNULL(PercentDis, 0), IFNULL(OrglAmtDis, 0),
               IFNULL(BaseAmtDis, 0), IFNULL(OrglAmtBefVat, 0), IFNULL(BaseAmtBefVat, 0), IFNULL(VatID, ''), IFNULL(OrglAmtVat, 0),
               IFNULL(BaseAmtVat, 0), IFNULL(OffAcctID, ''), IFNULL(SaleAcctID, ''), IFNULL(DisAcctID, ''), IFNULL(ProjID, ''),
               IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(IsImp, 0));
    END IF;
END //

-- The delivery note lines an invoice may take, not yet on an invoice: IsLoad 0, every line of the notes picked under SessionID
-- (CZ_tblSelectedList); IsLoad 1, the lines ticked under SessionID (CZ_tblItemList mRowID/dRowID), or those of the note whose number
-- the screen typed and passes as SessionID; priced, discounted and booked as on the note.
CREATE PROCEDURE SM_spInvoiceItem_GSI(IN SessionID VARCHAR(20), IN iData TINYINT, IN IsLoad BOOLEAN)
BEGIN
    SELECT d.RowID, d.MRowID AS SIMRowID, d.RowID AS SIDRowID, e.DocumentID AS SIID, e.DocumentDate AS SIDate, d.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemName1, '') AS CellHint, d.ColorID, d.SizeID, d.UMID, d.QtyUM, d.UnitUM,
           d.OrglAmt, d.BaseAmt, d.PercentDis, d.OrglAmtDis, d.BaseAmtDis, d.OrglAmtBefVat, d.BaseAmtBefVat,
           d.VatID, d.OrglAmtVat, d.BaseAmtVat, d.OrglAmtBefVat + d.OrglAmtVat AS OrglAmtAftVat, d.BaseAmtBefVat + d.BaseAmtVat AS BaseAmtAftVat,
           d.OffAcctID, d.SaleAcctID, d.DisAcctID, d.ProjID,
           '' AS Remark1, '' AS Remark2, FALSE AS IsImp
      FROM SM_tblDeliveryItem d JOIN GA_tblEntry e ON e.MRowID = d.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
     WHERE NOT EXISTS (SELECT 1 FROM SM_tblInvoiceItem v WHERE v.RowID = d.RowID AND v.MRowID <> '')
       AND IF(IFNULL(IsLoad, 0),
              EXISTS (SELECT 1 FROM CZ_tblItemList t WHERE t.SessionID = SessionID AND t.mRowID = d.MRowID AND t.dRowID = d.RowID)
              OR (e.DocumentID = SessionID AND e.TransID = 'SI'),
              EXISTS (SELECT 1 FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID AND s.MRowID = d.MRowID))
     ORDER BY e.DocumentDate, e.DocumentID, d.iRow;
END //

DELIMITER ;

-- Purchase invoices (PV: PM_clsInvoice, PM_frmInvoice; PM_clsInvoiceGet, PM_frmInvoiceGPI): the header is a GA_tblEntry row (its
-- invoice and delivery data in GA_tblEntryDev) with its debt side in PM_tblInvoice; its lines are the lines of the receipts (PI) and
-- returns (PT) that it bills, one invoice a line (RowID is the receipt line's), with the invoice's own prices. A receipt that an
-- invoice bills carries it in PM_tblReceive.PVMRowID.

CREATE TABLE PM_tblInvoice (
    MRowID     VARCHAR(20) NOT NULL PRIMARY KEY,
    DebtDate   DATE        NULL,
    DebtObjID  VARCHAR(50) NOT NULL DEFAULT '',
    StaffID    VARCHAR(50) NOT NULL DEFAULT '',
    PaymentID  VARCHAR(50) NOT NULL DEFAULT '',
    DebtAcctID VARCHAR(50) NOT NULL DEFAULT '',
    VatAcctID  VARCHAR(50) NOT NULL DEFAULT '',
    ProjID     VARCHAR(50) NOT NULL DEFAULT ''
);

CREATE TABLE PM_tblInvoiceItem (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID        VARCHAR(20)   NOT NULL,
    CostUM        DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmt       DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmt       DECIMAL(18,4) NOT NULL DEFAULT 0,
    PercentDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtTax    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtTax    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtEcs    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtEcs    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    VatID         VARCHAR(50)   NOT NULL DEFAULT '',
    OrglAmtVat    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtVat    DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2       VARCHAR(250)  NOT NULL DEFAULT '',
    IsPT          BOOLEAN       NOT NULL DEFAULT 0,
    KEY (MRowID)
);

-- The lines a save sends, under its SessionID, until the header save takes them.
CREATE TABLE PM_tmpInvoiceItem LIKE PM_tblInvoiceItem;
ALTER TABLE PM_tmpInvoiceItem ADD SessionID VARCHAR(20) NOT NULL FIRST, DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID), DROP KEY MRowID;

DELIMITER //

-- The invoices of TransID that Where (alias G) selects, with the fields the header binds and the lines' totals.
CREATE PROCEDURE PM_spInvoice_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @PM_TransID = TransID;
    SET @PM_sql = CONCAT('SELECT G.* FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, DATE_FORMAT(e.DocumentDate, ''%Y/%m'') AS PeriodID, ',
        'e.Memo1, e.Memo2, e.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, e.BranchID, e.TransID, e.iData, e.OrglID, e.OrglRate, ',
        'e.iApp, e.iClosed, e.CreatorID, e.CreatedDate, IFNULL(v.DebtDate, e.DocumentDate) AS DebtDate, IFNULL(v.DebtObjID, '''') AS DebtObjID, ',
        'IFNULL(v.StaffID, '''') AS StaffID, IFNULL(v.PaymentID, '''') AS PaymentID, IFNULL(v.DebtAcctID, '''') AS DebtAcctID, ',
        'IFNULL(v.VatAcctID, '''') AS VatAcctID, IFNULL(v.ProjID, '''') AS ProjID, ',
        'IFNULL(d.DevTruckID, '''') AS DevTruckID, IFNULL(d.DevShipper, '''') AS DevShipper, IFNULL(d.DevReceiver, '''') AS DevReceiver, ',
        'IFNULL(d.DevDriver, '''') AS DevDriver, IFNULL(d.DevAddr, '''') AS DevAddr, IFNULL(d.DevTel, '''') AS DevTel, IFNULL(d.DevWeigh, '''') AS DevWeigh, ',
        'IFNULL(d.InvForm, '''') AS InvForm, IFNULL(d.InvSeri, '''') AS InvSeri, IFNULL(d.InvNo, '''') AS InvNo, IFNULL(d.InvDate, e.DocumentDate) AS InvDate, ',
        'IFNULL(d.InvName, '''') AS InvName, IFNULL(d.InvAddr, '''') AS InvAddr, IFNULL(d.InvCode, '''') AS InvCode, IFNULL(d.InvBuyer, '''') AS InvBuyer, ',
        'IFNULL(d.InvMode, '''') AS InvMode, IFNULL(d.InvRemark, '''') AS InvRemark, IFNULL(d.CusNo, '''') AS CusNo, IFNULL(d.CusDate, e.DocumentDate) AS CusDate, ',
        'IFNULL(d.CusNationID, '''') AS CusNationID, IFNULL(d.CusText, '''') AS CusText, IFNULL(d.CusItem, '''') AS CusItem, IFNULL(d.CusTruck, '''') AS CusTruck, ',
        'IFNULL(s.BaseAmtBefVat, 0) AS BaseAmtBefVat, IFNULL(s.BaseAmtVat, 0) AS BaseAmtVat, IFNULL(s.BaseAmtBefVat + s.BaseAmtVat, 0) AS BaseAmtAftVat ',
        'FROM GA_tblEntry e LEFT JOIN PM_tblInvoice v ON v.MRowID = e.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID ',
        'LEFT JOIN GA_tblEntryDev d ON d.MRowID = e.MRowID AND d.SessionID = '''' ',
        'LEFT JOIN (SELECT i.MRowID, SUM(IF(i.IsPT, -1, 1) * i.BaseAmtBefVat) AS BaseAmtBefVat, SUM(IF(i.IsPT, -1, 1) * i.BaseAmtVat) AS BaseAmtVat ',
        'FROM PM_tblInvoiceItem i GROUP BY i.MRowID) s ON s.MRowID = e.MRowID WHERE e.TransID = ?) G ',
        IFNULL(`Where`, ''), ' ORDER BY G.DocumentDate, G.DocumentID');
    PREPARE PM_stmt FROM @PM_sql;
    EXECUTE PM_stmt USING @PM_TransID;
    DEALLOCATE PREPARE PM_stmt;
END //

-- Adds (an empty MRowID) or changes an invoice, puts the lines sent under SessionID in place of its old ones and the invoice data
-- staged under it (GA_clsEntryDev) in place of the old; the receipts it bills are marked with it. Returns MRowID, DocumentID, IsReturn.
CREATE PROCEDURE PM_spInvoice_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN OrglID VARCHAR(10),
    IN OrglRate DECIMAL(18,4), IN iData TINYINT, IN iApp TINYINT, IN DebtDate DATE, IN DebtObjID VARCHAR(50), IN StaffID VARCHAR(50),
    IN PaymentID VARCHAR(50), IN DebtAcctID VARCHAR(50), IN VatAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN CreatorID VARCHAR(20),
    IN iSave TINYINT, IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vNo VARCHAR(100) DEFAULT IFNULL(DocumentID, '');
    IF vNo = '' AND IFNULL(IsAutoID, 0) THEN
        CALL AD_spTransCode_Get('GA_tblEntry', 'DocumentID', TransID, FixedID, LenNo, IsFront, vNo);
    END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = vID) THEN
        IF vID = '' THEN SET vID = PM_fnNewID(); END IF;
        INSERT INTO GA_tblEntry (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE GA_tblEntry e
       SET e.DocumentID = vNo, e.DocumentDate = DocumentDate, e.Memo1 = IFNULL(Memo1, ''), e.Memo2 = IFNULL(Memo2, ''),
           e.ObjectID = IFNULL(ObjectID, ''), e.BranchID = IFNULL(BranchID, ''), e.TransID = IFNULL(TransID, 'PV'),
           e.OrglID = IFNULL(OrglID, 'VND'), e.OrglRate = IFNULL(OrglRate, 1), e.iData = IFNULL(iData, 1), e.iApp = IFNULL(iApp, 3)
     WHERE e.MRowID = vID;
    REPLACE INTO PM_tblInvoice (MRowID, DebtDate, DebtObjID, StaffID, PaymentID, DebtAcctID, VatAcctID, ProjID)
    VALUES (vID, DebtDate, IFNULL(DebtObjID, ''), IFNULL(StaffID, ''), IFNULL(PaymentID, ''), IFNULL(DebtAcctID, ''),
            IFNULL(VatAcctID, ''), IFNULL(ProjID, ''));
    IF EXISTS (SELECT 1 FROM GA_tblEntryDev v WHERE v.SessionID = SessionID) THEN
        DELETE v FROM GA_tblEntryDev v WHERE v.MRowID = vID AND v.SessionID = '';
        UPDATE GA_tblEntryDev v SET v.MRowID = vID, v.SessionID = '' WHERE v.SessionID = SessionID;
    END IF;
    UPDATE PM_tblReceive r SET r.PVMRowID = '' WHERE r.PVMRowID = vID;
    DELETE i FROM PM_tblInvoiceItem i WHERE i.MRowID = vID;
    INSERT INTO PM_tblInvoiceItem (RowID, MRowID, CostUM, OrglAmt, BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis, OrglAmtTax, BaseAmtTax,
           OrglAmtEcs, BaseAmtEcs, OrglAmtBefVat, BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat, Remark1, Remark2, IsPT)
    SELECT t.RowID, vID, t.CostUM, t.OrglAmt, t.BaseAmt, t.PercentDis, t.OrglAmtDis, t.BaseAmtDis, t.OrglAmtTax, t.BaseAmtTax, t.OrglAmtEcs,
           t.BaseAmtEcs, t.OrglAmtBefVat, t.BaseAmtBefVat, t.VatID, t.OrglAmtVat, t.BaseAmtVat, t.Remark1, t.Remark2, t.IsPT
      FROM PM_tmpInvoiceItem t JOIN PM_tblReceiveItem r ON r.RowID = t.RowID
     WHERE t.SessionID = SessionID AND NOT EXISTS (SELECT 1 FROM PM_tblInvoiceItem o WHERE o.RowID = t.RowID);
    DELETE t FROM PM_tmpInvoiceItem t WHERE t.SessionID = SessionID;
    UPDATE PM_tblReceive r SET r.PVMRowID = vID
     WHERE r.MRowID IN (SELECT d.MRowID FROM PM_tblInvoiceItem i JOIN PM_tblReceiveItem d ON d.RowID = i.RowID WHERE i.MRowID = vID);
    SELECT vID AS MRowID, vNo AS DocumentID, TRUE AS IsReturn;
END //

-- Deletes the invoice: the lines that it billed are free to be billed again.
CREATE PROCEDURE PM_spInvoice_Del(IN MRowID VARCHAR(20))
BEGIN
    UPDATE PM_tblReceive r SET r.PVMRowID = '' WHERE r.PVMRowID = MRowID;
    DELETE i FROM PM_tblInvoiceItem i WHERE i.MRowID = MRowID;
    DELETE v FROM PM_tblInvoice v WHERE v.MRowID = MRowID;
    DELETE d FROM GA_tblEntryDev d WHERE d.MRowID = MRowID;
    IF EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = MRowID AND e.TransID = 'PV') THEN CALL GA_spEntry_Del(MRowID); END IF;
END //

-- The header of the receipt numbered PIID, for the invoice that takes its lines.
CREATE PROCEDURE PM_spInvoice_Get(IN PIID VARCHAR(50))
BEGIN
    SELECT e.MRowID, e.ObjectID, r.DebtObjID, e.OrglID, e.OrglRate, r.PaymentID, r.StaffID, r.DebtAcctID, r.VatAcctID, r.ProjID,
           IFNULL(d.DevShipper, '') AS DevShipper, IFNULL(d.DevReceiver, '') AS DevReceiver, IFNULL(d.DevDriver, '') AS DevDriver,
           IFNULL(d.DevAddr, '') AS DevAddr, IFNULL(d.DevTel, '') AS DevTel
      FROM GA_tblEntry e JOIN PM_tblReceive r ON r.MRowID = e.MRowID
      LEFT JOIN GA_tblEntryDev d ON d.MRowID = e.MRowID AND d.SessionID = ''
     WHERE e.DocumentID = PIID AND e.TransID IN ('PI', 'PT')
     LIMIT 1;
END //

-- The lines of an invoice with their receipts' data (IsTemp: those sent under the session given as MRowID).
CREATE PROCEDURE PM_spInvoiceItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT q.RowID, q.MRowID, r.MRowID AS PIMRowID, e.DocumentID AS PIID, e.DocumentDate AS PIDate, r.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemName1, '') AS CellHint, r.ColorID, r.SizeID, r.UMID, r.QtyUM, q.CostUM,
           q.OrglAmt, q.BaseAmt, q.PercentDis, q.OrglAmtDis, q.BaseAmtDis, q.OrglAmtTax, q.BaseAmtTax, q.OrglAmtEcs, q.BaseAmtEcs,
           q.OrglAmtBefVat, q.BaseAmtBefVat, q.VatID, q.OrglAmtVat, q.BaseAmtVat, q.OrglAmtBefVat + q.OrglAmtVat AS OrglAmtAftVat,
           q.BaseAmtBefVat + q.BaseAmtVat AS BaseAmtAftVat, q.Remark1, q.Remark2, q.IsPT
      FROM (SELECT i.* FROM PM_tblInvoiceItem i WHERE NOT IFNULL(IsTemp, 0) AND i.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.SessionID, t.CostUM, t.OrglAmt, t.BaseAmt, t.PercentDis, t.OrglAmtDis, t.BaseAmtDis, t.OrglAmtTax, t.BaseAmtTax,
                   t.OrglAmtEcs, t.BaseAmtEcs, t.OrglAmtBefVat, t.BaseAmtBefVat, t.VatID, t.OrglAmtVat, t.BaseAmtVat, t.Remark1, t.Remark2, t.IsPT
              FROM PM_tmpInvoiceItem t WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID) q
      JOIN PM_tblReceiveItem r ON r.RowID = q.RowID
      JOIN GA_tblEntry e ON e.MRowID = r.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = r.ItemID
     ORDER BY e.DocumentDate, e.DocumentID, r.iRow;
END //

-- Sends a line of the invoice under SessionID with its prices.
CREATE PROCEDURE PM_spInvoiceItem_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN CostUM DECIMAL(18,4), IN OrglAmt DECIMAL(18,4),
    IN BaseAmt DECIMAL(18,4), IN PercentDis DECIMAL(18,4), IN OrglAmtDis DECIMAL(18,4), IN BaseAmtDis DECIMAL(18,4),
    IN OrglAmtTax DECIMAL(18,4), IN BaseAmtTax DECIMAL(18,4), IN OrglAmtEcs DECIMAL(18,4), IN BaseAmtEcs DECIMAL(18,4),
    IN OrglAmtBefVat DECIMAL(18,4), IN BaseAmtBefVat DECIMAL(18,4), IN VatID VARCHAR(50), IN OrglAmtVat DECIMAL(18,4),
    IN BaseAmtVat DECIMAL(18,4), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN IsPT BOOLEAN)
BEGIN
    REPLACE INTO PM_tmpInvoiceItem (SessionID, RowID, MRowID, CostUM, OrglAmt, BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis, OrglAmtTax,
           BaseAmtTax, OrglAmtEcs, BaseAmtEcs, OrglAmtBefVat, BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat, Remark1, Remark2, IsPT)
    VALUES (SessionID, RowID, '', IFNULL(CostUM, 0), IFNULL(OrglAmt, 0), IFNULL(BaseAmt, 0), IFNULL(PercentDis, 0), IFNULL(OrglAmtDis, 0),
            IFNULL(BaseAmtDis, 0), IFNULL(OrglAmtTax, 0), IFNULL(BaseAmtTax, 0), IFNULL(OrglAmtEcs, 0), IFNULL(BaseAmtEcs, 0),
            IFNULL(OrglAmtBefVat, 0), IFNULL(BaseAmtBefVat, 0), IFNULL(VatID, ''), IFNULL(OrglAmtVat, 0), IFNULL(BaseAmtVat, 0),
            IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(IsPT, 0));
END //

-- The receipt lines an invoice may take, of data set iData, that no invoice bills yet, at the receipts' prices: those of the
-- receipts picked under SessionID (CZ_tblSelectedList); IsLoad: the lines picked (CZ_tblItemList.dRowID), or all of the receipt
-- numbered SessionID.
CREATE PROCEDURE PM_spInvoiceItem_GPI(IN SessionID VARCHAR(20), IN iData TINYINT, IN IsLoad BOOLEAN)
BEGIN
    SELECT r.RowID, r.MRowID, r.MRowID AS PIMRowID, e.DocumentID AS PIID, e.DocumentDate AS PIDate, e.ObjectID, r.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemName1, '') AS CellHint, r.ColorID, r.SizeID, r.UMID, r.QtyUM, r.CostUM,
           r.OrglAmt, r.BaseAmt, r.PercentDis, r.OrglAmtDis, r.BaseAmtDis, r.OrglAmtTax, r.BaseAmtTax, r.OrglAmtEcs, r.BaseAmtEcs,
           r.OrglAmtBefVat, r.BaseAmtBefVat, r.VatID, r.OrglAmtVat, r.BaseAmtVat, r.OrglAmtBefVat + r.OrglAmtVat AS OrglAmtAftVat,
           r.BaseAmtBefVat + r.BaseAmtVat AS BaseAmtAftVat, r.Remark1, r.Remark2, e.TransID = 'PT' AS IsPT
      FROM PM_tblReceiveItem r JOIN GA_tblEntry e ON e.MRowID = r.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = r.ItemID
     WHERE e.TransID IN ('PI', 'PT') AND e.iData = IFNULL(iData, e.iData)
       AND NOT EXISTS (SELECT 1 FROM PM_tblInvoiceItem i WHERE i.RowID = r.RowID)
       AND IF(IFNULL(IsLoad, 0), r.RowID IN (SELECT l.dRowID FROM CZ_tblItemList l WHERE l.SessionID = SessionID) OR e.DocumentID = SessionID,
              r.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID))
     ORDER BY e.DocumentDate, e.DocumentID, r.iRow;
END //

DELIMITER ;

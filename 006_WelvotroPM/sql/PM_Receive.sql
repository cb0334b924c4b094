-- Purchase receipts (PI) and returns to the vendor (PT) (PM_clsReceive, PM_frmReceive, PM_frmReturn): the document is a GA_tblEntry
-- row (with GA_tblEntryDev for delivery, invoice and customs, staged by GA_spEntryDev_Save1); PM_tblReceive holds its purchase side
-- (debt, accounts, flags), PM_tblReceiveItem its lines, PM_tmpReceiveItem the lines a save stages under its SessionID. A saved
-- document's lines also stand in IM_tblEntryItem (in for PI, out for PT), where the stock views add them up.

CREATE TABLE PM_tblReceive (
    MRowID       VARCHAR(20) NOT NULL PRIMARY KEY,
    DebtDate     DATE        NULL,
    DebtObjID    VARCHAR(50) NOT NULL DEFAULT '',
    DebtAcctID   VARCHAR(50) NOT NULL DEFAULT '',
    PaymentID    VARCHAR(50) NOT NULL DEFAULT '',
    StaffID      VARCHAR(50) NOT NULL DEFAULT '',
    VatAcctID    VARCHAR(50) NOT NULL DEFAULT '',
    TaxImpAcctID VARCHAR(50) NOT NULL DEFAULT '',
    VatImpAcctID VARCHAR(50) NOT NULL DEFAULT '',
    EcsAcctID    VARCHAR(50) NOT NULL DEFAULT '',
    ProjID       VARCHAR(50) NOT NULL DEFAULT '',
    JobID        VARCHAR(50) NOT NULL DEFAULT '',
    CostID       VARCHAR(50) NOT NULL DEFAULT '',
    IsImport     BOOLEAN     NOT NULL DEFAULT 0,
    IsPT         BOOLEAN     NOT NULL DEFAULT 0,
    IsNoneVat    BOOLEAN     NOT NULL DEFAULT 0,
    PVMRowID     VARCHAR(20) NOT NULL DEFAULT ''
);

CREATE TABLE PM_tblReceiveItem (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID        VARCHAR(20)   NOT NULL,
    SOMRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    POMRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    IRSRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    PIMRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    PODRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID        VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID       VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID        VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID         VARCHAR(50)   NOT NULL DEFAULT '',
    LotID         VARCHAR(50)   NOT NULL DEFAULT '',
    UMID          VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM         DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1        DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2        DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3        DECIMAL(18,4) NOT NULL DEFAULT 0,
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
    StoreID       VARCHAR(50)   NOT NULL DEFAULT '',
    LocalID       VARCHAR(50)   NOT NULL DEFAULT '',
    IvmAcctID     VARCHAR(50)   NOT NULL DEFAULT '',
    Remark1       VARCHAR(4000) NOT NULL DEFAULT '',
    Remark2       VARCHAR(4000) NOT NULL DEFAULT '',
    SignalID      VARCHAR(20)   NOT NULL DEFAULT '',
    IdentityID    VARCHAR(20)   NOT NULL DEFAULT '',
    IsScale       BOOLEAN       NOT NULL DEFAULT 0,
    RdRowID       VARCHAR(20)   NOT NULL DEFAULT '',
    iRow          INT           NOT NULL DEFAULT 0,
    KEY (MRowID),
    KEY (ItemID)
);

CREATE TABLE PM_tmpReceiveItem LIKE PM_tblReceiveItem;
ALTER TABLE PM_tmpReceiveItem ADD SessionID VARCHAR(20) NOT NULL FIRST, ADD IsDel BOOLEAN NOT NULL DEFAULT 0, DROP PRIMARY KEY,
    ADD PRIMARY KEY (SessionID, RowID), DROP KEY MRowID, DROP KEY ItemID;

DELIMITER //

-- The documents of TransID (PV, PT: also the receipts that an invoice bills or a return takes back) that Where (alias G = the
-- document) selects, with the fields the header binds and the lines' totals; iHadPV and iInvoiced (LockInvoiced) 1 when an invoice bills it.
CREATE PROCEDURE PM_spReceive_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @PM_TransID = TransID;
    SET @PM_sql = CONCAT('SELECT G.* FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, DATE_FORMAT(e.DocumentDate, ''%Y/%m'') AS PeriodID, ',
        'e.EntryTime, e.Memo1, e.Memo2, e.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, e.BranchID, e.TransID, e.iData, ',
        'e.OrglID, e.OrglRate, e.iApp, e.iClosed, e.SysID, e.CreatorID, e.CreatedDate, 0 AS iColor, 0 AS Inherited, '''' AS RefID, ',
        'IFNULL(r.DebtDate, e.DocumentDate) AS DebtDate, IFNULL(r.DebtObjID, '''') AS DebtObjID, IFNULL(r.DebtAcctID, '''') AS DebtAcctID, ',
        'IFNULL(r.PaymentID, '''') AS PaymentID, IFNULL(r.StaffID, '''') AS StaffID, IFNULL(r.VatAcctID, '''') AS VatAcctID, ',
        'IFNULL(r.TaxImpAcctID, '''') AS TaxImpAcctID, IFNULL(r.VatImpAcctID, '''') AS VatImpAcctID, IFNULL(r.EcsAcctID, '''') AS EcsAcctID, ',
        'IFNULL(r.ProjID, '''') AS ProjID, IFNULL(r.JobID, '''') AS JobID, IFNULL(r.CostID, '''') AS CostID, IFNULL(r.IsImport, 0) AS IsImport, ',
        'IFNULL(r.IsPT, 0) AS IsPT, IFNULL(r.IsNoneVat, 0) AS IsNoneVat, IF(IFNULL(r.PVMRowID, '''') = '''', 0, 1) AS iHadPV, ',
        'IF(IFNULL(r.PVMRowID, '''') = '''', 0, 1) AS iInvoiced, ',
        'IFNULL(v.DevTruckID, '''') AS DevTruckID, IFNULL(v.DevShipper, '''') AS DevShipper, IFNULL(v.DevReceiver, '''') AS DevReceiver, ',
        'IFNULL(v.DevDriver, '''') AS DevDriver, IFNULL(v.DevAddr, '''') AS DevAddr, IFNULL(v.DevTel, '''') AS DevTel, IFNULL(v.DevWeigh, '''') AS DevWeigh, ',
        'IFNULL(v.InvForm, '''') AS InvForm, IFNULL(v.InvSeri, '''') AS InvSeri, IFNULL(v.InvNo, '''') AS InvNo, IFNULL(v.InvDate, e.DocumentDate) AS InvDate, ',
        'IFNULL(v.InvName, '''') AS InvName, IFNULL(v.InvAddr, '''') AS InvAddr, IFNULL(v.InvCode, '''') AS InvCode, IFNULL(v.InvBuyer, '''') AS InvBuyer, ',
        'IFNULL(v.InvMode, '''') AS InvMode, IFNULL(v.InvRemark, '''') AS InvRemark, IFNULL(v.CusNo, '''') AS CusNo, IFNULL(v.CusDate, e.DocumentDate) AS CusDate, ',
        'IFNULL(v.CusNationID, '''') AS CusNationID, IFNULL(v.CusText, '''') AS CusText, IFNULL(v.CusItem, '''') AS CusItem, IFNULL(v.CusTruck, '''') AS CusTruck, ',
        '(SELECT IFNULL(SUM(d.OrglAmtBefVat + d.OrglAmtVat), 0) FROM PM_tblReceiveItem d WHERE d.MRowID = e.MRowID) AS OrglAmt, ',
        '(SELECT IFNULL(SUM(d.BaseAmtBefVat + d.BaseAmtVat), 0) FROM PM_tblReceiveItem d WHERE d.MRowID = e.MRowID) AS BaseAmt ',
        'FROM GA_tblEntry e JOIN PM_tblReceive r ON r.MRowID = e.MRowID LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = '''' ',
        'LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID WHERE e.TransID = ? OR (? IN (''PV'', ''PT'') AND e.TransID IN (''PI'', ''PT''))) G ',
        IFNULL(`Where`, ''), ' ORDER BY G.DocumentDate, G.DocumentID');
    PREPARE PM_stmt FROM @PM_sql;
    EXECUTE PM_stmt USING @PM_TransID, @PM_TransID;
    DEALLOCATE PREPARE PM_stmt;
END //

-- Adds (iSave 2) or changes a document, takes the delivery/invoice data and the lines staged under SessionID in place of its old
-- ones and puts its lines in stock; returns MRowID, DocumentID, IsReturn. An empty number with IsAutoID gets the next on FixedID.
CREATE PROCEDURE PM_spReceive_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN EntryTime DATETIME,
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10),
    IN OrglID VARCHAR(10), IN OrglRate DECIMAL(18,4), IN iData TINYINT, IN iApp TINYINT, IN DebtDate DATE, IN DebtObjID VARCHAR(50),
    IN DebtAcctID VARCHAR(50), IN PaymentID VARCHAR(50), IN StaffID VARCHAR(50), IN VatAcctID VARCHAR(50), IN TaxImpAcctID VARCHAR(50),
    IN VatImpAcctID VARCHAR(50), IN EcsAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50),
    IN IsImport BOOLEAN, IN IsPT BOOLEAN, IN IsNoneVat BOOLEAN, IN SysID VARCHAR(20), IN CreatorID VARCHAR(20), IN iSave TINYINT,
    IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN, IN SessionID VARCHAR(20))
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
       SET e.DocumentID = vNo, e.DocumentDate = DocumentDate, e.EntryTime = IFNULL(EntryTime, NOW()), e.Memo1 = IFNULL(Memo1, ''),
           e.Memo2 = IFNULL(Memo2, ''), e.ObjectID = IFNULL(ObjectID, ''), e.BranchID = IFNULL(BranchID, ''), e.TransID = IFNULL(TransID, 'PI'),
           e.OrglID = IFNULL(OrglID, 'VND'), e.OrglRate = IFNULL(OrglRate, 1), e.iData = IFNULL(iData, 1), e.iApp = IFNULL(iApp, 3),
           e.SysID = IFNULL(SysID, '')
     WHERE e.MRowID = vID;
    INSERT IGNORE INTO PM_tblReceive (MRowID) VALUES (vID);
    UPDATE PM_tblReceive r
       SET r.DebtDate = DebtDate, r.DebtObjID = IFNULL(DebtObjID, ''), r.DebtAcctID = IFNULL(DebtAcctID, ''), r.PaymentID = IFNULL(PaymentID, ''),
           r.StaffID = IFNULL(StaffID, ''), r.VatAcctID = IFNULL(VatAcctID, ''), r.TaxImpAcctID = IFNULL(TaxImpAcctID, ''),
           r.VatImpAcctID = IFNULL(VatImpAcctID, ''), r.EcsAcctID = IFNULL(EcsAcctID, ''), r.ProjID = IFNULL(ProjID, ''), r.JobID = IFNULL(JobID, ''),
           r.CostID = IFNULL(CostID, ''), r.IsImport = IFNULL(IsImport, 0), r.IsPT = IFNULL(IsPT, 0), r.IsNoneVat = IFNULL(IsNoneVat, 0)
     WHERE r.MRowID = vID;
    IF EXISTS (SELECT 1 FROM GA_tblEntryDev v WHERE v.SessionID = SessionID) THEN
        DELETE v FROM GA_tblEntryDev v WHERE v.MRowID = vID AND v.SessionID = '';
        UPDATE GA_tblEntryDev v SET v.MRowID = vID, v.SessionID = '' WHERE v.SessionID = SessionID;
    END IF;
    IF EXISTS (SELECT 1 FROM PM_tmpReceiveItem t WHERE t.SessionID = SessionID) THEN
        DELETE i FROM PM_tblReceiveItem i
         WHERE i.MRowID = vID AND NOT EXISTS (SELECT 1 FROM PM_tmpReceiveItem t WHERE t.SessionID = SessionID AND t.RowID = i.RowID
                                                  AND t.IsDel = 0 AND t.ItemID <> '');
        REPLACE INTO PM_tblReceiveItem (RowID, MRowID, SOMRowID, MPMRowID, POMRowID, IRSRowID, PIMRowID, PODRowID, ItemID, ColorID, SizeID,
               AbcID, LotID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, CostUM, OrglAmt, BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis, OrglAmtTax,
               BaseAmtTax, OrglAmtEcs, BaseAmtEcs, OrglAmtBefVat, BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat, StoreID, LocalID, IvmAcctID,
               Remark1, Remark2, SignalID, IdentityID, IsScale, RdRowID, iRow)
        SELECT t.RowID, vID, t.SOMRowID, t.MPMRowID, t.POMRowID, t.IRSRowID, t.PIMRowID, t.PODRowID, t.ItemID, t.ColorID, t.SizeID,
               t.AbcID, t.LotID, t.UMID, t.QtyUM, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.CostUM, t.OrglAmt, t.BaseAmt, t.PercentDis, t.OrglAmtDis,
               t.BaseAmtDis, t.OrglAmtTax, t.BaseAmtTax, t.OrglAmtEcs, t.BaseAmtEcs, t.OrglAmtBefVat, t.BaseAmtBefVat, t.VatID, t.OrglAmtVat,
               t.BaseAmtVat, t.StoreID, t.LocalID, t.IvmAcctID, t.Remark1, t.Remark2, t.SignalID, t.IdentityID, t.IsScale, t.RdRowID, t.iRow
          FROM PM_tmpReceiveItem t
         WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.ItemID <> '';
        DELETE t FROM PM_tmpReceiveItem t WHERE t.SessionID = SessionID;
    END IF;
    -- The stock lines: the goods at their cost before VAT (import and excise taxes included).
    DELETE s FROM IM_tblEntryItem s WHERE s.MRowID = vID;
    INSERT INTO IM_tblEntryItem (RowID, MRowID, SOMRowID, MPMRowID, ItemID, ColorID, SizeID, AbcID, LotID, QtyUM1, QtyUM2, QtyUM3, CostAmt,
           StoreID, LocalID, IvmAcctID, OffAcctID, ProjID, JobID, CostID, Remark1, Remark2, IsScale, IdentityID, RdRowID, IsInput, iRow)
    SELECT i.RowID, vID, i.SOMRowID, i.MPMRowID, i.ItemID, i.ColorID, i.SizeID, i.AbcID, i.LotID, i.QtyUM1, i.QtyUM2, i.QtyUM3,
           i.BaseAmtBefVat + i.BaseAmtTax + i.BaseAmtEcs, i.StoreID, i.LocalID, i.IvmAcctID, IFNULL(DebtAcctID, ''), IFNULL(ProjID, ''),
           IFNULL(JobID, ''), IFNULL(CostID, ''), i.Remark1, i.Remark2, i.IsScale, i.IdentityID, i.RdRowID, IFNULL(TransID, 'PI') <> 'PT', i.iRow
      FROM PM_tblReceiveItem i JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE i.MRowID = vID;
    SELECT vID AS MRowID, vNo AS DocumentID, TRUE AS IsReturn;
END //

CREATE PROCEDURE PM_spReceive_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN LoginID VARCHAR(20))
BEGIN
    DELETE s FROM IM_tblEntryItem s WHERE s.MRowID = MRowID;
    DELETE i FROM PM_tblReceiveItem i WHERE i.MRowID = MRowID;
    DELETE r FROM PM_tblReceive r WHERE r.MRowID = MRowID;
    CALL GA_spEntry_Del(MRowID);
END //

-- One line of the grid, staged under SessionID (RowState Deleted: the line is dropped on save; a new line gets its RowID here).
CREATE PROCEDURE PM_spReceiveTmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN SOMRowID VARCHAR(20),
    IN MPMRowID VARCHAR(20), IN POMRowID VARCHAR(20), IN IRSRowID VARCHAR(20), IN PIMRowID VARCHAR(20), IN PODRowID VARCHAR(20),
    IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN AbcID VARCHAR(50), IN LotID VARCHAR(50), IN UMID VARCHAR(50),
    IN QtyUM DECIMAL(18,4), IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4), IN CostUM DECIMAL(18,4),
    IN OrglAmt DECIMAL(18,4), IN BaseAmt DECIMAL(18,4), IN PercentDis DECIMAL(18,4), IN OrglAmtDis DECIMAL(18,4), IN BaseAmtDis DECIMAL(18,4),
    IN OrglAmtTax DECIMAL(18,4), IN BaseAmtTax DECIMAL(18,4), IN OrglAmtEcs DECIMAL(18,4), IN BaseAmtEcs DECIMAL(18,4),
    IN OrglAmtBefVat DECIMAL(18,4), IN BaseAmtBefVat DECIMAL(18,4), IN VatID VARCHAR(50), IN OrglAmtVat DECIMAL(18,4),
    IN BaseAmtVat DECIMAL(18,4), IN StoreID VARCHAR(50), IN LocalID VARCHAR(50), IN IvmAcctID VARCHAR(50), IN Remark1 VARCHAR(4000),
    IN Remark2 VARCHAR(4000), IN SignalID VARCHAR(20), IN IdentityID VARCHAR(20), IN IsScale BOOLEAN, IN RdRowID VARCHAR(20), IN iRow INT,
    IN RowState VARCHAR(10))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        IF IFNULL(RowID, '') <> '' THEN
            REPLACE INTO PM_tmpReceiveItem (SessionID, RowID, MRowID, IsDel) VALUES (SessionID, RowID, IFNULL(MRowID, ''), 1);
        END IF;
    ELSE
        REPLACE INTO PM_tmpReceiveItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, POMRowID, IRSRowID, PIMRowID, PODRowID, ItemID, ColorID,
               SizeID, AbcID, LotID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, CostUM, OrglAmt, BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis,
               OrglAmtTax, BaseAmtTax, OrglAmtEcs, BaseAmtEcs, OrglAmtBefVat, BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat, StoreID, LocalID,
               IvmAcctID, Remark1, Remark2, SignalID, IdentityID, IsScale, RdRowID, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', PM_fnNewID(), RowID), IFNULL(MRowID, ''), IFNULL(SOMRowID, ''), IFNULL(MPMRowID, ''),
               IFNULL(POMRowID, ''), IFNULL(IRSRowID, ''), IFNULL(PIMRowID, ''), IFNULL(PODRowID, ''), IFNULL(ItemID, ''), IFNULL(ColorID, ''),
               IFNULL(SizeID, ''), IFNULL(AbcID, ''), IFNULL(LotID, ''), IFNULL(UMID, ''), IFNULL(QtyUM, 0), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0),
               IFNULL(QtyUM3, 0), IFNULL(CostUM, 0), IFNULL(OrglAmt, 0), IFNULL(BaseAmt, 0), IFNULL(PercentDis, 0), IFNULL(OrglAmtDis, 0),
               IFNULL(BaseAmtDis, 0), IFNULL(OrglAmtTax, 0), IFNULL(BaseAmtTax, 0), IFNULL(OrglAmtEcs, 0), IFNULL(BaseAmtEcs, 0),
               IFNULL(OrglAmtBefVat, 0), IFNULL(BaseAmtBefVat, 0), IFNULL(VatID, ''), IFNULL(OrglAmtVat, 0), IFNULL(BaseAmtVat, 0),
               IFNULL(StoreID, ''), IFNULL(LocalID, ''), IFNULL(IvmAcctID, ''), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(SignalID, ''),
               IFNULL(IdentityID, ''), IFNULL(IsScale, 0), IFNULL(RdRowID, ''), IFNULL(iRow, 0));
    END IF;
END //

-- The lines of document MRowID, or (IsTemp) the lines staged under the SessionID given as MRowID, with the item's units and names;
-- iLocked 2 (item fixed, no delete) on a line that a return or an allocation (PODRowID) or an invoice (its RowID) took.
CREATE PROCEDURE PM_spReceiveItem_Load(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT q.*, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemName1, '') AS CellHint, IFNULL(c.iItem, 0) AS iItem,
           IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3, IFNULL(c.Factor, 1) AS Factor,
           IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.iDecUM, 0) AS iDecUM, IFNULL(c.iDecUM1, 0) AS iDecUM1,
           IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.iDecUM3, 0) AS iDecUM3, IFNULL(c.VatID1, '') AS VatID1,
           q.OrglAmtBefVat + q.OrglAmtVat AS OrglAmtAftVat, q.BaseAmtBefVat + q.BaseAmtVat AS BaseAmtAftVat,
           IFNULL(p.OrderID, '') AS POID, IFNULL(s.OrderID, '') AS SOID, IFNULL(a.AbcName1, '') AS AbcName1, IFNULL(l.LotNo, '') AS LotNo,
           IFNULL(r.DocumentID, '') AS RSID, '' AS FrameID,
           IF(EXISTS (SELECT 1 FROM PM_tblReceiveItem k WHERE k.PODRowID = q.RowID)
              OR EXISTS (SELECT 1 FROM PM_tblInvoiceItem v WHERE v.RowID = q.RowID), 2, 0) AS iLocked, IFNULL(o.SODRowID, '') AS SODRowID,
           IFNULL(o.PCMRowID, '') AS PCMRowID
      FROM (SELECT i.* FROM PM_tblReceiveItem i WHERE NOT IFNULL(IsTemp, 0) AND i.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.MRowID, t.SOMRowID, t.MPMRowID, t.POMRowID, t.IRSRowID, t.PIMRowID, t.PODRowID, t.ItemID, t.ColorID, t.SizeID,
                   t.AbcID, t.LotID, t.UMID, t.QtyUM, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.CostUM, t.OrglAmt, t.BaseAmt, t.PercentDis, t.OrglAmtDis,
                   t.BaseAmtDis, t.OrglAmtTax, t.BaseAmtTax, t.OrglAmtEcs, t.BaseAmtEcs, t.OrglAmtBefVat, t.BaseAmtBefVat, t.VatID, t.OrglAmtVat,
                   t.BaseAmtVat, t.StoreID, t.LocalID, t.IvmAcctID, t.Remark1, t.Remark2, t.SignalID, t.IdentityID, t.IsScale, t.RdRowID, t.iRow
              FROM PM_tmpReceiveItem t WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID AND t.IsDel = 0) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID
      LEFT JOIN CL_tblItemAbc a ON a.AbcID = q.AbcID
      LEFT JOIN CL_tblItemLot l ON l.LotID = q.LotID
      LEFT JOIN PM_tblOrder p ON p.MRowID = q.POMRowID
      LEFT JOIN SM_tblOrder s ON s.MRowID = q.SOMRowID LEFT JOIN PM_tblOrderItem o ON o.RowID = q.PODRowID
      LEFT JOIN GA_tblEntry r ON r.MRowID = (SELECT d.MRowID FROM IM_tblRequireItem d WHERE d.RowID = q.IRSRowID AND q.IRSRowID <> '')
     ORDER BY q.iRow;
END //

-- The staged lines whose purchase order (POMRowID) is another vendor's (DealObjID or DebtObjID) or in another currency.
CREATE PROCEDURE PM_spReceive_Err(IN SessionID VARCHAR(20), IN DealObjID VARCHAR(50), IN DebtObjID VARCHAR(50), IN OrglID VARCHAR(10))
BEGIN
    SELECT DISTINCT p.OrderID, p.OrderDate, p.ObjectID, p.DebtObjID, p.OrglID
      FROM PM_tmpReceiveItem t JOIN PM_tblOrder p ON p.MRowID = t.POMRowID
     WHERE t.SessionID = SessionID AND t.IsDel = 0
       AND (p.ObjectID <> IFNULL(DealObjID, '') OR (p.DebtObjID <> '' AND p.DebtObjID <> IFNULL(DebtObjID, '')) OR p.OrglID <> IFNULL(OrglID, 'VND'));
END //

-- The staged lines with no item quantity.
CREATE PROCEDURE PM_spReceiveItem_Limit1(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT t.RowID, t.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, t.UMID, t.QtyUM, 0 AS QtyLimit
      FROM PM_tmpReceiveItem t LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID
     WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.ItemID <> '' AND t.QtyUM <= 0
     ORDER BY t.iRow;
END //

-- The staged lines taken from a purchase order (PT: from a receipt) that bring the order line (PT: the receipt line) past its
-- quantity, this document's own saved lines left out.
CREATE PROCEDURE PM_spReceiveItem_Limit2(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    SELECT t.RowID, t.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, t.UMID, t.QtyUM, o.QtyUM AS QtyLimit
      FROM PM_tmpReceiveItem t
      JOIN (SELECT d.RowID, d.QtyUM FROM PM_tblOrderItem d WHERE IFNULL(TransID, 'PI') = 'PI'
            UNION ALL SELECT d.RowID, d.QtyUM FROM PM_tblReceiveItem d WHERE TransID = 'PT') o ON o.RowID = t.PODRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID
     WHERE t.SessionID = SessionID AND t.IsDel = 0
       AND t.QtyUM + (SELECT IFNULL(SUM(r.QtyUM), 0) FROM PM_tblReceiveItem r JOIN GA_tblEntry e ON e.MRowID = r.MRowID
                       WHERE r.PODRowID = t.PODRowID AND e.TransID = IFNULL(TransID, 'PI') AND r.MRowID <> IFNULL(MRowID, '')) > o.QtyUM
     ORDER BY t.iRow;
END //

-- The header of the source document the receipt takes in: a purchase order (POID), or a receipt (PIID), by MRowID.
CREATE PROCEDURE PM_spReceive_Info(IN POID VARCHAR(20), IN RSID VARCHAR(20), IN PIID VARCHAR(20))
BEGIN
    IF IFNULL(PIID, '') <> '' THEN
        SELECT e.BranchID, e.ObjectID, r.DebtObjID, r.StaffID, r.PaymentID, e.OrglID, e.OrglRate, IFNULL(v.DevShipper, '') AS DevShipper,
               IFNULL(v.DevReceiver, '') AS DevReceiver, IFNULL(v.DevDriver, '') AS DevDriver, IFNULL(v.DevAddr, '') AS DevAddr,
               IFNULL(v.DevTel, '') AS DevTel, r.ProjID, e.Memo1, e.Memo2, r.IsImport, r.IsNoneVat
          FROM GA_tblEntry e JOIN PM_tblReceive r ON r.MRowID = e.MRowID LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = ''
         WHERE e.MRowID = PIID;
    ELSE
        SELECT o.BranchID, o.ObjectID, o.DebtObjID, o.StaffID, o.PaymentID, o.OrglID, o.OrglRate, o.DevShipper, o.DevReceiver, o.DevDriver,
               o.DevAddr, o.DevTel, '' AS ProjID, o.Memo1, o.Memo2, 0 AS IsImport, 0 AS IsNoneVat
          FROM PM_tblOrder o
         WHERE o.MRowID = POID;
    END IF;
END //

DELIMITER ;

-- Saving the delivery notes (SI) and sales returns (ST): a save stages the lines under its SessionID in SM_tblDeliveryTmp (a new
-- line gets its RowID there), the commissions in SM_tblDeliveryComTmp and the delivery data in GA_tblEntryDev (GA_spEntryDev_Save1);
-- the checks read the staged lines; SM_spDelivery_Save then puts them in place of the note's old ones.

CREATE TABLE SM_tblDeliveryTmp (
    SessionID     VARCHAR(20)   NOT NULL,
    RowID         VARCHAR(20)   NOT NULL,
    MRowID        VARCHAR(20)   NOT NULL DEFAULT '',
    SOMRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    IRSRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    SIMRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID        VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID       VARCHAR(25)   NOT NULL DEFAULT 'ZZZ',
    SizeID        VARCHAR(25)   NOT NULL DEFAULT 'ZZZ',
    AbcID         VARCHAR(25)   NOT NULL DEFAULT 'ZZZ',
    LotID         VARCHAR(25)   NOT NULL DEFAULT '',
    UMID          VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM         DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1        DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2        DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3        DECIMAL(18,4) NOT NULL DEFAULT 0,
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
    CostUM1       DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM2       DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt       DECIMAL(18,4) NOT NULL DEFAULT 0,
    StoreID       VARCHAR(50)   NOT NULL DEFAULT '',
    LocalID       VARCHAR(50)   NOT NULL DEFAULT '',
    IvmAcctID     VARCHAR(50)   NOT NULL DEFAULT '',
    OffAcctID     VARCHAR(50)   NOT NULL DEFAULT '',
    SaleAcctID    VARCHAR(50)   NOT NULL DEFAULT '',
    DisAcctID     VARCHAR(50)   NOT NULL DEFAULT '',
    ProjID        VARCHAR(50)   NOT NULL DEFAULT '',
    SignalID      VARCHAR(10)   NOT NULL DEFAULT '',
    IdentityID    VARCHAR(50)   NOT NULL DEFAULT '',
    RdRowID       VARCHAR(20)   NOT NULL DEFAULT '',
    Remark1       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2       VARCHAR(250)  NOT NULL DEFAULT '',
    Label         VARCHAR(20)   NOT NULL DEFAULT '',
    IsScale       BOOLEAN       NOT NULL DEFAULT 0,
    IsFixed       BOOLEAN       NOT NULL DEFAULT 0,
    IsGift        BOOLEAN       NOT NULL DEFAULT 0,
    iRow          INT           NOT NULL DEFAULT 0,
    PRIMARY KEY (SessionID, RowID)
);

CREATE TABLE SM_tblDeliveryComTmp (
    SessionID  VARCHAR(20)   NOT NULL,
    RowID      VARCHAR(20)   NOT NULL,
    ReceiverID VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID     VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1     DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2     DECIMAL(18,4) NOT NULL DEFAULT 0,
    UnitCom1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    UnitCom2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    PerCom     DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmt    DECIMAL(18,4) NOT NULL DEFAULT 0,
    ComAmt     DECIMAL(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (SessionID, RowID)
);

DELIMITER //

CREATE PROCEDURE SM_spDeliveryTmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN SOMRowID VARCHAR(20),
    IN SODRowID VARCHAR(20), IN IRSRowID VARCHAR(20), IN SIMRowID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(25),
    IN SizeID VARCHAR(25), IN AbcID VARCHAR(25), IN LotID VARCHAR(25), IN UMID VARCHAR(50), IN QtyUM DECIMAL(18,4), IN QtyUM1 DECIMAL(18,4),
    IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4), IN UnitUM DECIMAL(18,4), IN OrglAmt DECIMAL(18,4), IN BaseAmt DECIMAL(18,4),
    IN PercentDis DECIMAL(18,4), IN OrglAmtDis DECIMAL(18,4), IN BaseAmtDis DECIMAL(18,4), IN OrglAmtBefVat DECIMAL(18,4),
    IN BaseAmtBefVat DECIMAL(18,4), IN VatID VARCHAR(10), IN OrglAmtVat DECIMAL(18,4), IN BaseAmtVat DECIMAL(18,4), IN CostUM1 DECIMAL(18,4),
    IN CostUM2 DECIMAL(18,4), IN CostAmt DECIMAL(18,4), IN StoreID VARCHAR(50), IN LocalID VARCHAR(50), IN IvmAcctID VARCHAR(50),
    IN OffAcctID VARCHAR(50), IN SaleAcctID VARCHAR(50), IN DisAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN SignalID VARCHAR(10),
    IN IdentityID VARCHAR(50), IN RdRowID VARCHAR(20), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN Label VARCHAR(20),
    IN IsScale BOOLEAN, IN IsFixed BOOLEAN, IN IsGift BOOLEAN, IN iRow INT)
BEGIN
    REPLACE INTO SM_tblDeliveryTmp (SessionID, RowID, MRowID, SOMRowID, SODRowID, IRSRowID, SIMRowID, ItemID, ColorID, SizeID, AbcID, LotID,
        UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, UnitUM, OrglAmt, BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis, OrglAmtBefVat, BaseAmtBefVat,
        VatID, OrglAmtVat, BaseAmtVat, CostUM1, CostUM2, CostAmt, StoreID, LocalID, IvmAcctID, OffAcctID, SaleAcctID, DisAcctID, ProjID,
        SignalID, IdentityID, RdRowID, Remark1, Remark2, Label, IsScale, IsFixed, IsGift, iRow)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), IFNULL(MRowID, ''), IFNULL(SOMRowID, ''),
        IFNULL(SODRowID, ''), IFNULL(IRSRowID, ''), IFNULL(SIMRowID, ''), IFNULL(ItemID, ''), IFNULL(ColorID, 'ZZZ'), IFNULL(SizeID, 'ZZZ'),
        IFNULL(AbcID, 'ZZZ'), IFNULL(LotID, ''), IFNULL(UMID, ''), IFNULL(QtyUM, 0), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(QtyUM3, 0),
        IFNULL(UnitUM, 0), IFNULL(OrglAmt, 0), IFNULL(BaseAmt, 0), IFNULL(PercentDis, 0), IFNULL(OrglAmtDis, 0), IFNULL(BaseAmtDis, 0),
        IFNULL(OrglAmtBefVat, 0), IFNULL(BaseAmtBefVat, 0), IFNULL(VatID, ''), IFNULL(OrglAmtVat, 0), IFNULL(BaseAmtVat, 0),
        IFNULL(CostUM1, 0), IFNULL(CostUM2, 0), IFNULL(CostAmt, 0), IFNULL(StoreID, ''), IFNULL(LocalID, ''), IFNULL(IvmAcctID, ''),
        IFNULL(OffAcctID, ''), IFNULL(SaleAcctID, ''), IFNULL(DisAcctID, ''), IFNULL(ProjID, ''), IFNULL(SignalID, ''),
        IFNULL(IdentityID, ''), IFNULL(RdRowID, ''), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(Label, ''), IFNULL(IsScale, 0),
        IFNULL(IsFixed, 0), IFNULL(IsGift, 0), IFNULL(iRow, 0));
END //

CREATE PROCEDURE SM_spDeliveryCom_Save(IN SessionID VARCHAR(20), IN ReceiverID VARCHAR(50), IN ItemID VARCHAR(50), IN QtyUM1 DECIMAL(18,4),
    IN QtyUM2 DECIMAL(18,4), IN UnitCom1 DECIMAL(18,4), IN UnitCom2 DECIMAL(18,4), IN PerCom DECIMAL(18,4), IN BaseAmt DECIMAL(18,4),
    IN ComAmt DECIMAL(18,4))
BEGIN
    IF IFNULL(ReceiverID, '') <> '' THEN
        INSERT INTO SM_tblDeliveryComTmp (SessionID, RowID, ReceiverID, ItemID, QtyUM1, QtyUM2, UnitCom1, UnitCom2, PerCom, BaseAmt, ComAmt)
        VALUES (SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), ReceiverID, IFNULL(ItemID, ''), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0),
                IFNULL(UnitCom1, 0), IFNULL(UnitCom2, 0), IFNULL(PerCom, 0), IFNULL(BaseAmt, 0), IFNULL(ComAmt, 0));
    END IF;
END //

-- Adds (iSave 2) or changes a note and puts the lines, commissions and delivery data staged under SessionID in place of its old ones
-- (a blank line: no item, quantity or amount, is left out) and its lines in IM_tblEntryItem, where the stock views add them up;
-- returns MRowID, DocumentID, IsReturn. An empty number with IsAutoID gets the next one on FixedID.
CREATE PROCEDURE SM_spDelivery_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATETIME, IN EntryTime DATETIME,
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10),
    IN OrglID VARCHAR(10), IN OrglRate DECIMAL(18,4), IN iData TINYINT, IN iApp TINYINT, IN DebtDate DATETIME, IN DebtObjID VARCHAR(50),
    IN DebtAcctID VARCHAR(50), IN PaymentID VARCHAR(50), IN StaffID VARCHAR(50), IN DeliverID VARCHAR(50), IN VatAcctID VARCHAR(50),
    IN CostAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN IsST BOOLEAN, IN IsNoneVat BOOLEAN,
    IN IsVatCost BOOLEAN, IN DebtID VARCHAR(20), IN CreatorID VARCHAR(20), IN iSave TINYINT, IN FixedID VARCHAR(50), IN LenNo TINYINT,
    IN IsFront BOOLEAN, IN IsAutoID BOOLEAN, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(100) DEFAULT IFNULL(DocumentID, '');
    IF vDoc = '' AND IFNULL(IsAutoID, 0) THEN
        CALL AD_spTransCode_Get('GA_tblEntry', 'DocumentID', TransID, FixedID, IF(IFNULL(LenNo, 0) = 0, 4, LenNo), IsFront, vDoc);
    END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO GA_tblEntry (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    INSERT IGNORE INTO SM_tblDelivery (MRowID) VALUES (vID);
    UPDATE GA_tblEntry e
       SET e.DocumentID = vDoc, e.DocumentDate = DocumentDate, e.EntryTime = IFNULL(EntryTime, NOW()), e.Memo1 = IFNULL(Memo1, ''),
           e.Memo2 = IFNULL(Memo2, ''), e.ObjectID = IFNULL(ObjectID, ''), e.BranchID = IFNULL(BranchID, ''), e.TransID = IFNULL(TransID, 'SI'),
           e.OrglID = IFNULL(OrglID, 'VND'), e.OrglRate = IFNULL(OrglRate, 1), e.iData = IFNULL(iData, 1), e.iApp = IFNULL(iApp, 3),
           e.ProjID = IFNULL(ProjID, '')
     WHERE e.MRowID = vID;
    UPDATE SM_tblDelivery s
       SET s.DebtDate = DebtDate, s.DebtObjID = IFNULL(DebtObjID, ''), s.DebtAcctID = IFNULL(DebtAcctID, ''), s.PaymentID = IFNULL(PaymentID, ''),
           s.StaffID = IFNULL(StaffID, ''), s.DeliverID = IFNULL(DeliverID, ''), s.VatAcctID = IFNULL(VatAcctID, ''),
           s.CostAcctID = IFNULL(CostAcctID, ''), s.ProjID = IFNULL(ProjID, ''), s.JobID = IFNULL(JobID, ''), s.CostID = IFNULL(CostID, ''),
           s.IsST = IFNULL(IsST, 0), s.IsNoneVat = IFNULL(IsNoneVat, 0), s.IsVatCost = IFNULL(IsVatCost, 0), s.DebtID = IFNULL(DebtID, '')
     WHERE s.MRowID = vID;
    DELETE b FROM SM_tblDeliverySub b WHERE b.MRowID = vID;
    DELETE d FROM SM_tblDeliveryItem d WHERE d.MRowID = vID;
    INSERT INTO SM_tblDeliveryItem (RowID, MRowID, ItemID, ColorID, SizeID, AbcID, LotID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, UnitUM, OrglAmt,
           BaseAmt, VatID, OrglAmtVat, BaseAmtVat, StoreID, LocalID, iRow, PercentDis, OrglAmtDis, BaseAmtDis, OrglAmtBefVat, BaseAmtBefVat,
           CostUM1, CostUM2, CostAmt, IvmAcctID, OffAcctID, SaleAcctID, DisAcctID, ProjID, SignalID, IdentityID, RdRowID, IsScale, IsFixed, IsGift)
    SELECT t.RowID, vID, t.ItemID, t.ColorID, t.SizeID, t.AbcID, t.LotID, t.UMID, t.QtyUM, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.UnitUM, t.OrglAmt,
           t.BaseAmt, t.VatID, t.OrglAmtVat, t.BaseAmtVat, t.StoreID, t.LocalID, t.iRow, t.PercentDis, t.OrglAmtDis, t.BaseAmtDis,
           t.OrglAmtBefVat, t.BaseAmtBefVat, t.CostUM1, t.CostUM2, t.CostAmt, t.IvmAcctID, t.OffAcctID, t.SaleAcctID, t.DisAcctID, t.ProjID,
           t.SignalID, t.IdentityID, t.RdRowID, t.IsScale, t.IsFixed, t.IsGift
      FROM SM_tblDeliveryTmp t
     WHERE t.SessionID = SessionID AND NOT (t.ItemID = '' AND t.QtyUM = 0 AND t.OrglAmt = 0);
    INSERT INTO SM_tblDeliverySub (RowID, MRowID, SOMRowID, SODRowID, IRSRowID, SIMRowID, Remark1, Remark2, Label)
    SELECT t.RowID, vID, t.SOMRowID, t.SODRowID, t.IRSRowID, t.SIMRowID, t.Remark1, t.Remark2, t.Label
      FROM SM_tblDeliveryTmp t
     WHERE t.SessionID = SessionID AND NOT (t.ItemID = '' AND t.QtyUM = 0 AND t.OrglAmt = 0);
    DELETE t FROM SM_tblDeliveryTmp t WHERE t.SessionID = SessionID;
    DELETE c FROM SM_tblDeliveryCom c WHERE c.MRowID = vID;
    INSERT INTO SM_tblDeliveryCom (RowID, MRowID, ReceiverID, ItemID, QtyUM1, QtyUM2, UnitCom1, UnitCom2, PerCom, BaseAmt, ComAmt)
    SELECT c.RowID, vID, c.ReceiverID, c.ItemID, c.QtyUM1, c.QtyUM2, c.UnitCom1, c.UnitCom2, c.PerCom, c.BaseAmt, c.ComAmt
      FROM SM_tblDeliveryComTmp c WHERE c.SessionID = SessionID;
    DELETE c FROM SM_tblDeliveryComTmp c WHERE c.SessionID = SessionID;
    IF EXISTS (SELECT 1 FROM GA_tblEntryDev v WHERE v.SessionID = SessionID) THEN
        DELETE v FROM GA_tblEntryDev v WHERE v.MRowID = vID AND v.SessionID = '';
        UPDATE GA_tblEntryDev v SET v.MRowID = vID, v.SessionID = '' WHERE v.SessionID = SessionID;
    END IF;
    -- The stock lines, under the lines' keys: a note's goods go out of their store, a return's come back in, at the line's cost.
    DELETE k FROM IM_tblEntryItem k WHERE k.MRowID = vID;
    INSERT INTO IM_tblEntryItem (RowID, MRowID, SOMRowID, SODRowID, IRSRowID, ItemID, ColorID, SizeID, AbcID, LotID, QtyUM1, QtyUM2, QtyUM3,
           CostAmt, StoreID, LocalID, IvmAcctID, OffAcctID, ProjID, JobID, CostID, Remark1, Remark2, IsScale, IdentityID, RdRowID, IsInput, iRow)
    SELECT d.RowID, vID, IFNULL(b.SOMRowID, ''), IFNULL(b.SODRowID, ''), IFNULL(b.IRSRowID, ''), d.ItemID, d.ColorID, d.SizeID, d.AbcID,
           d.LotID, d.QtyUM1, d.QtyUM2, d.QtyUM3, d.CostAmt, d.StoreID, d.LocalID, d.IvmAcctID, d.OffAcctID, d.ProjID, IFNULL(JobID, ''),
           IFNULL(CostID, ''), IFNULL(b.Remark1, ''), IFNULL(b.Remark2, ''), d.IsScale, d.IdentityID, d.RdRowID, IFNULL(TransID, 'SI') = 'ST', d.iRow
      FROM SM_tblDeliveryItem d JOIN CL_tblItemList c ON c.ItemID = d.ItemID LEFT JOIN SM_tblDeliverySub b ON b.RowID = d.RowID
     WHERE d.MRowID = vID;
    SELECT vID AS MRowID, vDoc AS DocumentID, TRUE AS IsReturn;
END //

CREATE PROCEDURE SM_spDelivery_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN LoginID VARCHAR(20))
BEGIN
    DELETE k FROM IM_tblEntryItem k WHERE k.MRowID = MRowID;
    DELETE b FROM SM_tblDeliverySub b WHERE b.MRowID = MRowID;
    DELETE d FROM SM_tblDeliveryItem d WHERE d.MRowID = MRowID;
    DELETE c FROM SM_tblDeliveryCom c WHERE c.MRowID = MRowID;
    DELETE s FROM SM_tblDelivery s WHERE s.MRowID = MRowID;
    CALL GA_spEntry_Del(MRowID);
END //

-- The staged lines taken from an order (SOMRowID) of another customer or currency than the note's (grid SOIHR).
CREATE PROCEDURE SM_spDelivery_Err(IN SessionID VARCHAR(20), IN DealObjID VARCHAR(50), IN DebtObjID VARCHAR(50), IN OrglID VARCHAR(10))
BEGIN
    SELECT t.RowID, t.ItemID, o.OrderID AS EntryID, o.ObjectID, o.DebtObjID, o.OrglID
      FROM SM_tblDeliveryTmp t JOIN SM_tblOrder o ON o.MRowID = t.SOMRowID
     WHERE t.SessionID = SessionID
       AND (o.ObjectID <> IFNULL(DealObjID, '') OR o.OrglID <> IFNULL(OrglID, '')
            OR (o.DebtObjID <> '' AND o.DebtObjID <> IFNULL(DebtObjID, '')));
END //

-- The staged lines that deliver more of an order line (in its unit) than the order holds, counting the other notes (grid SILMT).
CREATE PROCEDURE SM_spDeliveryItem_LimitSO(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT t.RowID, o.OrderID AS EntryID, t.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, d.QtyUM AS SOQtyUM,
           t.QtyUM + IFNULL((SELECT SUM(x.QtyUM) FROM SM_tblDeliverySub b JOIN SM_tblDeliveryItem x ON x.RowID = b.RowID
                              WHERE b.SODRowID = t.SODRowID AND b.MRowID <> IFNULL(MRowID, '')), 0) AS QtyUM
      FROM SM_tblDeliveryTmp t JOIN SM_tblOrderItem d ON d.RowID = t.SODRowID JOIN SM_tblOrder o ON o.MRowID = d.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID
     WHERE t.SessionID = SessionID
    HAVING QtyUM > SOQtyUM;
END //

-- The staged lines that take more of a requisition line (IRSRowID, taken from IS or IR) than it holds, in the base unit, counting
-- the other notes' lines that carry it (grid SILMT, the requisition's number as EntryID).
CREATE PROCEDURE SM_spDeliveryItem_LimitRS(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT t.RowID, e.DocumentID AS EntryID, t.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, r.QtyUM1 AS SOQtyUM,
           t.QtyUM1 + IFNULL((SELECT SUM(x.QtyUM1) FROM SM_tblDeliverySub b JOIN SM_tblDeliveryItem x ON x.RowID = b.RowID
                               WHERE b.IRSRowID = t.IRSRowID AND b.MRowID <> IFNULL(MRowID, '')), 0) AS QtyUM
      FROM SM_tblDeliveryTmp t JOIN IM_tblRequireItem r ON r.RowID = t.IRSRowID JOIN GA_tblEntry e ON e.MRowID = r.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID
     WHERE t.SessionID = SessionID
    HAVING QtyUM > SOQtyUM;
END //

-- The lines staged under SessionID by a quotation (SQ), an order (SO) or a note (SI, ST) whose unit price lies outside the price range
-- in force on SellDate for the branch (or for every branch) and currency (grid SPRE): a blank colour or size on the range fits any.
CREATE PROCEDURE SM_spPriceRange_Set(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN SellDate DATE, IN BranchID VARCHAR(10),
    IN OrglID VARCHAR(10))
BEGIN
    SELECT l.RowID, l.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, l.UMID, l.UnitUM, r.UnitMin, r.UnitMax
      FROM (SELECT t.RowID, t.ItemID, t.ColorID, t.SizeID, t.UMID, t.UnitUM FROM SM_tblDeliveryTmp t
             WHERE TransID NOT IN ('SO', 'SQ') AND t.SessionID = SessionID
            UNION ALL
            SELECT o.RowID, o.ItemID, o.ColorID, o.SizeID, o.UMID, o.UnitUM FROM SM_tblOrderTmp o WHERE TransID = 'SO' AND o.SessionID = SessionID
            UNION ALL
            SELECT q.RowID, q.ItemID, q.ColorID, q.SizeID, q.UMID, q.UnitUM FROM SM_tblQuoteTmp q WHERE TransID = 'SQ' AND q.SessionID = SessionID) l
      JOIN SM_tblPriceRangeItem r ON r.ItemID = l.ItemID AND r.ColorID IN ('', l.ColorID) AND r.SizeID IN ('', l.SizeID)
                                 AND r.UMID IN ('', l.UMID)
      JOIN SM_tblPriceRange p ON p.MRowID = r.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = l.ItemID
     WHERE p.iApp >= 3 AND p.iClosed = 0 AND SellDate BETWEEN p.Date1 AND p.Date2 AND p.OrglID = IFNULL(OrglID, 'VND')
       AND (p.BranchID = IFNULL(BranchID, '') OR NOT p.IsBranch)
       AND (l.UnitUM < r.UnitMin OR (r.UnitMax > 0 AND l.UnitUM > r.UnitMax));
END //

DELIMITER ;

-- The freight of the notes (SM_clsDeliveryFee, menu SRT): per note of the customer and truck in the dates, its weight in the unit
-- given (lines sold in it, or in the item's second unit when that is it) with the fee per unit and amount entered for it.
CREATE TABLE SM_tblDeliveryFee (
    MRowID      VARCHAR(20)   NOT NULL PRIMARY KEY,
    Content     VARCHAR(250)  NOT NULL DEFAULT '',
    QtyKG       DECIMAL(18,4) NOT NULL DEFAULT 0,
    FeeKG       DECIMAL(18,4) NOT NULL DEFAULT 0,
    FeeAmt      DECIMAL(18,4) NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //
CREATE PROCEDURE SM_spDeliveryFee_Load(IN MenuID VARCHAR(10), IN UserID VARCHAR(20), IN Date1 DATETIME, IN Date2 DATETIME,
    IN ObjectID VARCHAR(50), IN TruckID VARCHAR(50), IN UMID VARCHAR(50))
BEGIN
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, IFNULL(v.DevTruckID, '') AS TruckID,
           IFNULL(f.Content, '') AS Content,
           IFNULL(f.QtyKG, (SELECT IFNULL(SUM(CASE WHEN d.UMID = UMID THEN d.QtyUM WHEN i.UMID2 = UMID THEN d.QtyUM2 ELSE 0 END), 0)
                              FROM SM_tblDeliveryItem d LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID WHERE d.MRowID = e.MRowID)) AS QtyKG,
           IFNULL(f.FeeKG, 0) AS FeeKG, IFNULL(f.FeeAmt, 0) AS FeeAmt
      FROM GA_tblEntry e JOIN SM_tblDelivery s ON s.MRowID = e.MRowID
      LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = ''
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
      LEFT JOIN SM_tblDeliveryFee f ON f.MRowID = e.MRowID
     WHERE e.DocumentDate >= DATE(Date1) AND e.DocumentDate < DATE(Date2) + INTERVAL 1 DAY
       AND (IFNULL(ObjectID, '') = '' OR e.ObjectID = ObjectID) AND (IFNULL(TruckID, '') = '' OR v.DevTruckID = TruckID)
     ORDER BY e.DocumentDate, e.DocumentID;
END //

CREATE PROCEDURE SM_spDeliveryFee_Save(IN MRowID VARCHAR(20), IN Content VARCHAR(250), IN QtyKG DECIMAL(18,4), IN FeeKG DECIMAL(18,4),
    IN FeeAmt DECIMAL(18,4), IN CreatorID VARCHAR(20))
BEGIN
    REPLACE INTO SM_tblDeliveryFee (MRowID, Content, QtyKG, FeeKG, FeeAmt, CreatorID)
    VALUES (MRowID, IFNULL(Content, ''), IFNULL(QtyKG, 0), IFNULL(FeeKG, 0), IFNULL(FeeAmt, 0), IFNULL(CreatorID, ''));
END //

DELIMITER ;

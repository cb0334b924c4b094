-- Sales orders (SO): the header SM_tblOrder (SM_clsOrder.ListSave's fields), its lines SM_tblOrderItem, and the lines a save
-- stages first under its SessionID in SM_tblOrderTmp (SM_spOrderTmp_Save, called by SM_clsOrder and SF_SalesOrder; a new line
-- gets its RowID there); the header's save (SM_spOrder_Save, SF_spOrder_Save) then takes the staged lines into SM_tblOrderItem.

CREATE TABLE SM_tblOrder (
    MRowID       VARCHAR(20)      NOT NULL PRIMARY KEY,
    OrderID      VARCHAR(50)      NOT NULL DEFAULT '',
    OrderDate    DATETIME         NULL,
    Memo1        VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2        VARCHAR(250)     NOT NULL DEFAULT '',
    ObjectID     VARCHAR(50)      NOT NULL DEFAULT '',
    DebtObjID    VARCHAR(50)      NOT NULL DEFAULT '',
    StaffID      VARCHAR(50)      NOT NULL DEFAULT '',
    PaymentID    VARCHAR(50)      NOT NULL DEFAULT '',
    BranchID     VARCHAR(10)      NOT NULL DEFAULT '',
    TransID      VARCHAR(10)      NOT NULL DEFAULT 'SO',
    OrglID       VARCHAR(10)      NOT NULL DEFAULT 'VND',
    OrglRate     DECIMAL(18,4)    NOT NULL DEFAULT 1,
    DeliverID    VARCHAR(50)      NOT NULL DEFAULT '',
    DevAddrID    VARCHAR(50)      NOT NULL DEFAULT '',
    DevObjectPO  VARCHAR(100)     NOT NULL DEFAULT '',
    DevDateCount DATETIME         NULL,
    DevDateShip  DATETIME         NULL,
    DevPortID    VARCHAR(50)      NOT NULL DEFAULT '',
    DevShipper   VARCHAR(250)     NOT NULL DEFAULT '',
    DevReceiver  VARCHAR(250)     NOT NULL DEFAULT '',
    DevDriver    VARCHAR(250)     NOT NULL DEFAULT '',
    DevAddr      VARCHAR(500)     NOT NULL DEFAULT '',
    DevTel       VARCHAR(100)     NOT NULL DEFAULT '',
    DevMobile    VARCHAR(100)     NOT NULL DEFAULT '',
    DevRemark    VARCHAR(500)     NOT NULL DEFAULT '',
    ContractNo   VARCHAR(100)     NOT NULL DEFAULT '',
    ObjSignID    VARCHAR(20)      NOT NULL DEFAULT '',
    IsParent     BOOLEAN          NOT NULL DEFAULT 0,
    IsWO         BOOLEAN          NOT NULL DEFAULT 0,
    iSOType      TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iApp         TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed      TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID    VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate  DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (OrderID)
);

CREATE TABLE SM_tblOrderItem (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID        VARCHAR(20)   NOT NULL,
    SOMRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    SQMRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    SQDRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    DevDate       DATETIME      NULL,
    LtdDate       DATETIME      NULL,
    StoreID       VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID        VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID       VARCHAR(25)   NOT NULL DEFAULT 'ZZZ',
    SizeID        VARCHAR(25)   NOT NULL DEFAULT 'ZZZ',
    AbcID         VARCHAR(25)   NOT NULL DEFAULT 'ZZZ',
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
    Margin1       DECIMAL(18,4) NOT NULL DEFAULT 0,
    Margin2       DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2       VARCHAR(250)  NOT NULL DEFAULT '',
    SignalID      VARCHAR(10)   NOT NULL DEFAULT '',
    IsReserve     BOOLEAN       NOT NULL DEFAULT 0,
    Label         VARCHAR(20)   NOT NULL DEFAULT '',
    iRow          INT           NOT NULL DEFAULT 0,
    KEY (MRowID)
);

CREATE TABLE SM_tblOrderTmp LIKE SM_tblOrderItem;
ALTER TABLE SM_tblOrderTmp ADD SessionID VARCHAR(20) NOT NULL FIRST, DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

DELIMITER //

CREATE PROCEDURE SM_spOrderTmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN SOMRowID VARCHAR(20),
    IN SQMRowID VARCHAR(20), IN SODRowID VARCHAR(20), IN SQDRowID VARCHAR(20), IN DevDate DATETIME, IN LtdDate DATETIME,
    IN StoreID VARCHAR(50), IN ItemID VARCHAR(50), IN ColorID VARCHAR(25), IN SizeID VARCHAR(25), IN AbcID VARCHAR(25),
    IN UMID VARCHAR(50), IN QtyUM DECIMAL(18,4), IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4),
    IN UnitUM DECIMAL(18,4), IN OrglAmt DECIMAL(18,4), IN BaseAmt DECIMAL(18,4), IN PercentDis DECIMAL(18,4),
    IN OrglAmtDis DECIMAL(18,4), IN BaseAmtDis DECIMAL(18,4), IN OrglAmtBefVat DECIMAL(18,4), IN BaseAmtBefVat DECIMAL(18,4),
    IN VatID VARCHAR(10), IN OrglAmtVat DECIMAL(18,4), IN BaseAmtVat DECIMAL(18,4), IN Margin1 DECIMAL(18,4),
    IN Margin2 DECIMAL(18,4), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN SignalID VARCHAR(10), IN IsReserve BOOLEAN,
    IN Label VARCHAR(20), IN iRow INT)
BEGIN
    REPLACE INTO SM_tblOrderTmp (SessionID, RowID, MRowID, SOMRowID, SQMRowID, SODRowID, SQDRowID, DevDate, LtdDate, StoreID, ItemID,
        ColorID, SizeID, AbcID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, UnitUM, OrglAmt, BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis,
        OrglAmtBefVat, BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat, Margin1, Margin2, Remark1, Remark2, SignalID, IsReserve, Label, iRow)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), IFNULL(MRowID, ''), IFNULL(SOMRowID, ''),
        IFNULL(SQMRowID, ''), IFNULL(SODRowID, ''), IFNULL(SQDRowID, ''), DevDate, LtdDate, IFNULL(StoreID, ''), IFNULL(ItemID, ''),
        IFNULL(ColorID, 'ZZZ'), IFNULL(SizeID, 'ZZZ'), IFNULL(AbcID, 'ZZZ'), IFNULL(UMID, ''), IFNULL(QtyUM, 0), IFNULL(QtyUM1, 0),
        IFNULL(QtyUM2, 0), IFNULL(QtyUM3, 0), IFNULL(UnitUM, 0), IFNULL(OrglAmt, 0), IFNULL(BaseAmt, 0), IFNULL(PercentDis, 0),
        IFNULL(OrglAmtDis, 0), IFNULL(BaseAmtDis, 0), IFNULL(OrglAmtBefVat, 0), IFNULL(BaseAmtBefVat, 0), IFNULL(VatID, ''),
        IFNULL(OrglAmtVat, 0), IFNULL(BaseAmtVat, 0), IFNULL(Margin1, 0), IFNULL(Margin2, 0), IFNULL(Remark1, ''),
        IFNULL(Remark2, ''), IFNULL(SignalID, ''), IFNULL(IsReserve, 0), IFNULL(Label, ''), IFNULL(iRow, 0));
END //

DELIMITER ;

-- The order's commissions (SM_clsOrder.ComLoad, the screen's commission grid SOC): a receiver's share of an item's sales.
CREATE TABLE SM_tblOrderCom (
    RowID      VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID     VARCHAR(20)   NOT NULL,
    ReceiverID VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID     VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1     DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2     DECIMAL(18,4) NOT NULL DEFAULT 0,
    UnitCom1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    UnitCom2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    PerCom     DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmt    DECIMAL(18,4) NOT NULL DEFAULT 0,
    ComAmt     DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (MRowID)
);

-- The delivery notes' commissions (SM_clsDelivery.ComLoad, the screens' commission grid SIC/STC), as the order's.
CREATE TABLE SM_tblDeliveryCom LIKE SM_tblOrderCom;

DELIMITER //

-- How far order MRowID is carried out, in percent of its lines' base quantity (SO's bar prgSO and the edit locks that read it;
-- AP_tblEntryMap's ProgrFn for the approval's withdraw rule): a parent order's lines ordered by its child orders (SODRowID), another
-- order's lines delivered by the notes less the returns (SM_tblDeliverySub by SODRowID, as SM's order reports count ProgrSO).
CREATE FUNCTION SM_fnOrderProgr(MRowID VARCHAR(20)) RETURNS DECIMAL(18,2)
    READS SQL DATA
BEGIN
    DECLARE vQty DECIMAL(18,4); DECLARE vDone DECIMAL(18,4);
    SELECT SUM(d.QtyUM1), SUM(IF(o.IsParent, (SELECT IFNULL(SUM(c.QtyUM1), 0) FROM SM_tblOrderItem c WHERE c.SODRowID = d.RowID),
               (SELECT IFNULL(SUM(IF(e.TransID = 'ST', -1, 1) * i.QtyUM1), 0) FROM SM_tblDeliverySub b JOIN SM_tblDeliveryItem i ON i.RowID = b.RowID
                  JOIN GA_tblEntry e ON e.MRowID = i.MRowID WHERE b.SODRowID = d.RowID)))
      INTO vQty, vDone
      FROM SM_tblOrder o JOIN SM_tblOrderItem d ON d.MRowID = o.MRowID WHERE o.MRowID = MRowID;
    RETURN IF(IFNULL(vQty, 0) = 0, 0, LEAST(100, GREATEST(0, ROUND(vDone * 100 / vQty, 2))));
END //

-- An order's state as the list colours it and the dashboard's tile counts it (SM_spOrder_DBA): 0 closed, 2 awaiting approval (iApp
-- below 3), and of the approved ones by their ship date 3 not yet due, 4 due today, 5 overdue; else 0.
CREATE FUNCTION SM_fnOrderColor(MRowID VARCHAR(20)) RETURNS TINYINT
    READS SQL DATA
BEGIN
    RETURN (SELECT AP_fnDueColor(o.iClosed, o.iApp, DATE(o.DevDateShip)) FROM SM_tblOrder o WHERE o.MRowID = MRowID);
END //

-- The order list of SM_frmOrder (alias S in the screen's Where), with the fields its header binds and its lines' totals (number and
-- date also as DocumentID/DocumentDate, which IM's pickers read): the orders of TransID; a picker passing another kind (SI's, ST's,
-- the master plan's) gets every order. ProgrSO is SM_fnOrderProgr; ProgrMP the share of the lines' base quantity that production's
-- master plans took (MM_tblMasterR by SODRowID). iColor, on UserID's own orders, is SM_fnOrderColor, what the dashboard's tile counts.
CREATE PROCEDURE SM_spOrder_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @SM_sql = CONCAT('SELECT S.* FROM (SELECT o.*, DATE_FORMAT(o.OrderDate, ''%Y/%m'') AS PeriodID, o.OrderID AS DocumentID, o.OrderDate AS DocumentDate, ',
        'IFNULL(c.ObjectName1, '''') AS ObjectName1, IFNULL(c.NationID, '''') AS NationID, ',
        'IFNULL((SELECT g.SNSigner FROM CL_tblObjectSigner g WHERE g.RowID = o.ObjSignID), '''') AS SNSigner, ',
        'SM_fnOrderProgr(o.MRowID) AS ProgrSO, ',
        'IFNULL(LEAST(100, ROUND((SELECT SUM(r.QtyUM1) FROM MM_tblMasterR r JOIN SM_tblOrderItem d ON d.RowID = r.SODRowID WHERE d.MRowID = o.MRowID) * 100 / ',
        '(SELECT NULLIF(SUM(d.QtyUM1), 0) FROM SM_tblOrderItem d WHERE d.MRowID = o.MRowID), 2)), 0) AS ProgrMP, ',
        'IF(o.CreatorID = ?, SM_fnOrderColor(o.MRowID), 0) AS iColor, ',
        '(SELECT IFNULL(SUM(d.OrglAmt), 0) FROM SM_tblOrderItem d WHERE d.MRowID = o.MRowID) AS OrglAmt, ',
        '(SELECT IFNULL(SUM(d.BaseAmt), 0) FROM SM_tblOrderItem d WHERE d.MRowID = o.MRowID) AS BaseAmt ',
        'FROM SM_tblOrder o LEFT JOIN CL_tblObjectList c ON c.ObjectID = o.ObjectID ',
        'WHERE (o.TransID = ? OR ? NOT IN (SELECT x.TransID FROM SM_tblOrder x))) S ',
        IFNULL(`Where`, ''), ' ORDER BY S.OrderDate, S.OrderID');
    PREPARE SM_stmt FROM @SM_sql;
    EXECUTE SM_stmt USING UserID, TransID, TransID;
    DEALLOCATE PREPARE SM_stmt;
END //

-- The order's lines (IsTemp: those staged under the session given as MRowID), with the item's name, stock units and decimals;
-- ViewI3ID is the key MM_spNorm_Stt's ViewF3ID gives (AP_clsNormStatus). iLocked is 2 on a line that a later document took (a
-- delivery note or return, a child order, a master plan of production or delivery): the screen keeps its item and refuses its delete.
CREATE PROCEDURE SM_spOrderItem_Load(IN UserID VARCHAR(20), IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.MRowID, d.SOMRowID, d.SQMRowID, d.SODRowID, d.SQDRowID, d.DevDate, d.LtdDate, d.StoreID, d.ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(i.ItemName1, '') AS CellHint, IFNULL(i.iItem, 0) AS iItem,
           d.ColorID, d.SizeID, d.AbcID, d.UMID, IFNULL(i.UMID1, '') AS UMID1, IFNULL(i.UMID2, '') AS UMID2,
           IFNULL(i.UMID3, '') AS UMID3, IFNULL(i.Factor, 1) AS Factor, IFNULL(i.Factor1, 1) AS Factor1,
           IFNULL(i.Factor3, 1) AS Factor3, IFNULL(i.iDecUM, 0) AS iDecUM, IFNULL(i.iDecUM1, 0) AS iDecUM1, IFNULL(i.iDecUM2, 0) AS iDecUM2,
           IFNULL(i.iDecUM3, 0) AS iDecUM3, '' AS FrameID,
           IF(EXISTS (SELECT 1 FROM SM_tblDeliverySub b WHERE b.SODRowID = d.RowID) OR EXISTS (SELECT 1 FROM SM_tblOrderItem c WHERE c.SODRowID = d.RowID)
              OR EXISTS (SELECT 1 FROM MM_tblMasterR r WHERE r.SODRowID = d.RowID) OR EXISTS (SELECT 1 FROM SM_tblMasterItem m WHERE m.SODRowID = d.RowID), 2, 0) AS iLocked,
           d.QtyUM, d.QtyUM1, d.QtyUM2, d.QtyUM3, d.UnitUM, d.OrglAmt, d.BaseAmt,
           d.PercentDis, d.OrglAmtDis, d.BaseAmtDis, d.OrglAmtBefVat, d.BaseAmtBefVat, d.VatID, d.OrglAmtVat, d.BaseAmtVat,
           d.OrglAmtBefVat + d.OrglAmtVat AS OrglAmtAftVat, d.BaseAmtBefVat + d.BaseAmtVat AS BaseAmtAftVat,
           d.Margin1, d.Margin2, d.Remark1, d.Remark2, d.SignalID, d.IsReserve <> 0 AS IsReserve, d.Label, d.iRow,
           CONCAT(d.ItemID, '|', d.ColorID, '|', d.SizeID) AS ViewI3ID
      FROM (SELECT t.RowID, t.MRowID, t.SOMRowID, t.SQMRowID, t.SODRowID, t.SQDRowID, t.DevDate, t.LtdDate, t.StoreID, t.ItemID,
                   t.ColorID, t.SizeID, t.AbcID, t.UMID, t.QtyUM, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.UnitUM, t.OrglAmt, t.BaseAmt,
                   t.PercentDis, t.OrglAmtDis, t.BaseAmtDis, t.OrglAmtBefVat, t.BaseAmtBefVat, t.VatID, t.OrglAmtVat,
                   t.BaseAmtVat, t.Margin1, t.Margin2, t.Remark1, t.Remark2, t.SignalID, t.IsReserve, t.Label, t.iRow
              FROM SM_tblOrderTmp t WHERE IsTemp AND t.SessionID = MRowID
            UNION ALL
            SELECT o.* FROM SM_tblOrderItem o WHERE NOT IsTemp AND o.MRowID = MRowID) d
      LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     ORDER BY d.iRow;
END //

-- The lines of order DataID (picked in the inherit dialog) as new lines of the order being entered: new row IDs, no order or quotation
-- links, the item's name and units as SM_spOrderItem_Load gives them.
CREATE PROCEDURE SM_spOrderItem_IHR(IN DataID VARCHAR(20), IN EntryID VARCHAR(20))
BEGIN
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, '' AS SOMRowID, '' AS SQMRowID, '' AS SODRowID, '' AS SQDRowID,
           o.DevDate, o.LtdDate, o.StoreID, o.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(i.ItemName1, '') AS CellHint,
           IFNULL(i.iItem, 0) AS iItem, o.ColorID, o.SizeID, o.AbcID, o.UMID, IFNULL(i.UMID1, '') AS UMID1, IFNULL(i.UMID2, '') AS UMID2,
           IFNULL(i.UMID3, '') AS UMID3, IFNULL(i.Factor, 1) AS Factor, IFNULL(i.Factor1, 1) AS Factor1, IFNULL(i.Factor3, 1) AS Factor3,
           IFNULL(i.iDecUM, 0) AS iDecUM, IFNULL(i.iDecUM1, 0) AS iDecUM1, IFNULL(i.iDecUM2, 0) AS iDecUM2, IFNULL(i.iDecUM3, 0) AS iDecUM3,
           '' AS FrameID, 0 AS iLocked, o.QtyUM, o.QtyUM1, o.QtyUM2, o.QtyUM3, o.UnitUM, o.OrglAmt, o.BaseAmt, o.PercentDis, o.OrglAmtDis,
           o.BaseAmtDis, o.OrglAmtBefVat, o.BaseAmtBefVat, o.VatID, o.OrglAmtVat, o.BaseAmtVat, o.OrglAmtBefVat + o.OrglAmtVat AS OrglAmtAftVat,
           o.BaseAmtBefVat + o.BaseAmtVat AS BaseAmtAftVat, o.Margin1, o.Margin2, o.Remark1, o.Remark2, o.SignalID,
           o.IsReserve <> 0 AS IsReserve, o.Label, o.iRow, CONCAT(o.ItemID, '|', o.ColorID, '|', o.SizeID) AS ViewI3ID
      FROM SM_tblOrderItem o LEFT JOIN CL_tblItemList i ON i.ItemID = o.ItemID
     WHERE o.MRowID = DataID
     ORDER BY o.iRow;
END //

-- The order of number SOID (SM_clsOrder.ListGet, MM_clsMaster.InfoSO_Get, ...).
CREATE PROCEDURE SM_spOrder_Get(IN SOID VARCHAR(50))
BEGIN
    SELECT o.* FROM SM_tblOrder o WHERE o.OrderID = SOID;
END //

-- The order's commissions with the receiver's name (IsTmp is 0 from the screen: the saved ones).
CREATE PROCEDURE SM_spOrderCom_Load(IN MRowID VARCHAR(20), IN IsTmp TINYINT)
BEGIN
    SELECT c.RowID, c.MRowID, c.ReceiverID, IFNULL(o.ObjectName1, '') AS ReceiverName, c.ItemID, c.QtyUM1, c.QtyUM2,
           c.UnitCom1, c.UnitCom2, c.PerCom, c.BaseAmt, c.ComAmt, IFNULL(i.UMID1, '') AS UMID1, IFNULL(i.UMID2, '') AS UMID2
      FROM SM_tblOrderCom c LEFT JOIN CL_tblObjectList o ON o.ObjectID = c.ReceiverID LEFT JOIN CL_tblItemList i ON i.ItemID = c.ItemID
     WHERE c.MRowID = MRowID;
END //

DELIMITER ;

-- The commissions a save stages under its SessionID (SM_spOrderCom_Save) before SM_spOrder_Save takes them.
CREATE TABLE SM_tblOrderComTmp LIKE SM_tblOrderCom;
ALTER TABLE SM_tblOrderComTmp ADD SessionID VARCHAR(20) NOT NULL FIRST, DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

DELIMITER //

CREATE PROCEDURE SM_spOrderCom_Save(IN SessionID VARCHAR(20), IN ReceiverID VARCHAR(50), IN ItemID VARCHAR(50), IN QtyUM1 DECIMAL(18,4),
    IN QtyUM2 DECIMAL(18,4), IN UnitCom1 DECIMAL(18,4), IN UnitCom2 DECIMAL(18,4), IN PerCom DECIMAL(18,4), IN BaseAmt DECIMAL(18,4),
    IN ComAmt DECIMAL(18,4))
BEGIN
    INSERT INTO SM_tblOrderComTmp (SessionID, RowID, MRowID, ReceiverID, ItemID, QtyUM1, QtyUM2, UnitCom1, UnitCom2, PerCom, BaseAmt, ComAmt)
    VALUES (SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', IFNULL(ReceiverID, ''), IFNULL(ItemID, ''), IFNULL(QtyUM1, 0),
        IFNULL(QtyUM2, 0), IFNULL(UnitCom1, 0), IFNULL(UnitCom2, 0), IFNULL(PerCom, 0), IFNULL(BaseAmt, 0), IFNULL(ComAmt, 0));
END //

-- Adds (iSave 2) or changes an order and puts the lines and commissions staged under SessionID in place of its old ones (a blank
-- line: no item, quantity or amount, is left out); returns MRowID, OrderID, IsReturn. An empty number with IsAutoID gets the
-- next one on FixedID (AD_spTransCode_Get).
CREATE PROCEDURE SM_spOrder_Save(IN MRowID VARCHAR(20), IN OrderID VARCHAR(50), IN OrderDate DATETIME, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN DebtObjID VARCHAR(50), IN StaffID VARCHAR(50), IN PaymentID VARCHAR(50),
    IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN OrglID VARCHAR(10), IN OrglRate DECIMAL(18,4), IN DeliverID VARCHAR(50),
    IN DevAddrID VARCHAR(50), IN DevObjectPO VARCHAR(100), IN DevDateCount DATETIME, IN DevDateShip DATETIME, IN DevPortID VARCHAR(50),
    IN DevShipper VARCHAR(250), IN DevReceiver VARCHAR(250), IN DevDriver VARCHAR(250), IN DevAddr VARCHAR(500), IN DevTel VARCHAR(100),
    IN DevMobile VARCHAR(100), IN DevRemark VARCHAR(500), IN ContractNo VARCHAR(100), IN IsParent BOOLEAN, IN IsWO BOOLEAN,
    IN iSOType TINYINT, IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN FixedID VARCHAR(50), IN LenNo TINYINT,
    IN IsFront BOOLEAN, IN IsAutoID BOOLEAN, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(100) DEFAULT IFNULL(OrderID, '');
    IF vDoc = '' AND IFNULL(IsAutoID, 0) THEN
        CALL AD_spTransCode_Get('SM_tblOrder', 'OrderID', TransID, FixedID, IF(IFNULL(LenNo, 0) = 0, 4, LenNo), IsFront, vDoc);
    END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM SM_tblOrder o WHERE o.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO SM_tblOrder (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE SM_tblOrder o
       SET o.OrderID = vDoc, o.OrderDate = OrderDate, o.Memo1 = IFNULL(Memo1, ''), o.Memo2 = IFNULL(Memo2, ''),
           o.ObjectID = IFNULL(ObjectID, ''), o.DebtObjID = IFNULL(DebtObjID, ''), o.StaffID = IFNULL(StaffID, ''),
           o.PaymentID = IFNULL(PaymentID, ''), o.BranchID = IFNULL(BranchID, ''), o.TransID = IFNULL(TransID, 'SO'),
           o.OrglID = IFNULL(OrglID, 'VND'), o.OrglRate = IFNULL(OrglRate, 1), o.DeliverID = IFNULL(DeliverID, ''),
           o.DevAddrID = IFNULL(DevAddrID, ''), o.DevObjectPO = IFNULL(DevObjectPO, ''), o.DevDateCount = DevDateCount,
           o.DevDateShip = DevDateShip, o.DevPortID = IFNULL(DevPortID, ''), o.DevShipper = IFNULL(DevShipper, ''),
           o.DevReceiver = IFNULL(DevReceiver, ''), o.DevDriver = IFNULL(DevDriver, ''), o.DevAddr = IFNULL(DevAddr, ''),
           o.DevTel = IFNULL(DevTel, ''), o.DevMobile = IFNULL(DevMobile, ''), o.DevRemark = IFNULL(DevRemark, ''),
           o.ContractNo = IFNULL(ContractNo, ''), o.IsParent = IFNULL(IsParent, 0), o.IsWO = IFNULL(IsWO, 0),
           o.iSOType = IFNULL(iSOType, 0), o.iApp = IFNULL(iApp, 3)
     WHERE o.MRowID = vID;
    DELETE d FROM SM_tblOrderItem d WHERE d.MRowID = vID;
    INSERT INTO SM_tblOrderItem (RowID, MRowID, SOMRowID, SQMRowID, SODRowID, SQDRowID, DevDate, LtdDate, StoreID, ItemID, ColorID, SizeID,
           AbcID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, UnitUM, OrglAmt, BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis, OrglAmtBefVat,
           BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat, Margin1, Margin2, Remark1, Remark2, SignalID, IsReserve, Label, iRow)
    SELECT t.RowID, vID, t.SOMRowID, t.SQMRowID, t.SODRowID, t.SQDRowID, t.DevDate, t.LtdDate, t.StoreID, t.ItemID, t.ColorID, t.SizeID,
           t.AbcID, t.UMID, t.QtyUM, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.UnitUM, t.OrglAmt, t.BaseAmt, t.PercentDis, t.OrglAmtDis, t.BaseAmtDis,
           t.OrglAmtBefVat, t.BaseAmtBefVat, t.VatID, t.OrglAmtVat, t.BaseAmtVat, t.Margin1, t.Margin2, t.Remark1, t.Remark2, t.SignalID,
           t.IsReserve, t.Label, t.iRow
      FROM SM_tblOrderTmp t
     WHERE t.SessionID = SessionID AND NOT (t.ItemID = '' AND t.QtyUM = 0 AND t.OrglAmt = 0);
    DELETE t FROM SM_tblOrderTmp t WHERE t.SessionID = SessionID;
    DELETE c FROM SM_tblOrderCom c WHERE c.MRowID = vID;
    INSERT INTO SM_tblOrderCom (RowID, MRowID, ReceiverID, ItemID, QtyUM1, QtyUM2, UnitCom1, UnitCom2, PerCom, BaseAmt, ComAmt)
    SELECT c.RowID, vID, c.ReceiverID, c.ItemID, c.QtyUM1, c.QtyUM2, c.UnitCom1, c.UnitCom2, c.PerCom, c.BaseAmt, c.ComAmt
      FROM SM_tblOrderComTmp c WHERE c.SessionID = SessionID;
    DELETE c FROM SM_tblOrderComTmp c WHERE c.SessionID = SessionID;
    SELECT vID AS MRowID, vDoc AS OrderID, TRUE AS IsReturn;
END //

CREATE PROCEDURE SM_spOrder_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN LoginID VARCHAR(20))
BEGIN
    DELETE d FROM SM_tblOrderItem d WHERE d.MRowID = MRowID;
    DELETE c FROM SM_tblOrderCom c WHERE c.MRowID = MRowID;
    DELETE o FROM SM_tblOrder o WHERE o.MRowID = MRowID;
END //

-- The staged lines taken from a quotation (SQMRowID) or an order (SOMRowID) of another customer or currency than the order's.
CREATE PROCEDURE SM_spOrder_Err(IN SessionID VARCHAR(20), IN ObjectID VARCHAR(50), IN OrglID VARCHAR(10))
BEGIN
    SELECT t.RowID, t.ItemID, o.OrderID AS EntryID, o.ObjectID, o.OrglID
      FROM SM_tblOrderTmp t JOIN SM_tblOrder o ON o.MRowID = t.SOMRowID
     WHERE t.SessionID = SessionID AND (o.ObjectID <> IFNULL(ObjectID, '') OR o.OrglID <> IFNULL(OrglID, ''))
    UNION ALL
    SELECT t.RowID, t.ItemID, q.QuoteID, q.ObjectID, q.OrglID
      FROM SM_tblOrderTmp t JOIN SM_tblQuote q ON q.MRowID = t.SQMRowID
     WHERE t.SessionID = SessionID AND (q.ObjectID <> IFNULL(ObjectID, '') OR q.OrglID <> IFNULL(OrglID, ''));
END //

-- The staged lines whose quantity is outside the item's order limits: the catalog (CL_tblItemList) holds no limits yet, so none is.
CREATE PROCEDURE SM_spOrderItem_Limit(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT t.RowID, t.ItemID, t.QtyUM FROM SM_tblOrderTmp t WHERE t.SessionID = SessionID AND FALSE;
END //

DELIMITER ;

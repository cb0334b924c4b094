-- Sales orders (SO): the header SM_tblOrder (SM_clsOrder.ListSave's fields), its lines SM_tblOrderItem, and the lines a save
-- stages first under its SessionID in SM_tblOrderTmp (SM_spOrderTmp_Save, called by SM_clsOrder and SF_SalesOrder); the
-- header's save (SM_spOrder_Save, SF_spOrder_Save) then takes the staged lines of its MRowID into SM_tblOrderItem.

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
    VALUES (SessionID, RowID, IFNULL(MRowID, ''), IFNULL(SOMRowID, ''),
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

DELIMITER //

-- The order list of SM_frmOrder (alias S in the screen's Where), with the fields its header binds and its lines' totals.
CREATE PROCEDURE SM_spOrder_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @SM_sql = CONCAT('SELECT S.* FROM (SELECT o.*, DATE_FORMAT(o.OrderDate, ''%Y/%m'') AS PeriodID, ',
        'IFNULL(c.ObjectName1, '''') AS ObjectName1, IFNULL(c.NationID, '''') AS NationID, '''' AS SNSigner, ',
        '0 AS ProgrSO, 0 AS ProgrMP, 0 AS iColor, ',
        '(SELECT IFNULL(SUM(d.OrglAmt), 0) FROM SM_tblOrderItem d WHERE d.MRowID = o.MRowID) AS OrglAmt, ',
        '(SELECT IFNULL(SUM(d.BaseAmt), 0) FROM SM_tblOrderItem d WHERE d.MRowID = o.MRowID) AS BaseAmt ',
        'FROM SM_tblOrder o LEFT JOIN CL_tblObjectList c ON c.ObjectID = o.ObjectID WHERE o.TransID = ?) S ',
        IFNULL(`Where`, ''), ' ORDER BY S.OrderDate, S.OrderID');
    PREPARE SM_stmt FROM @SM_sql;
    EXECUTE SM_stmt USING TransID;
    DEALLOCATE PREPARE SM_stmt;
END //

-- The order's lines (IsTemp: those staged under the session given as MRowID), with the item's name and stock units.
CREATE PROCEDURE SM_spOrderItem_Load(IN UserID VARCHAR(20), IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.MRowID, d.SOMRowID, d.SQMRowID, d.SODRowID, d.SQDRowID, d.DevDate, d.LtdDate, d.StoreID, d.ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(i.ItemName1, '') AS CellHint, IFNULL(i.iItem, 0) AS iItem,
           d.ColorID, d.SizeID, d.AbcID, d.UMID, IFNULL(i.UMID1, '') AS UMID1, IFNULL(i.UMID2, '') AS UMID2,
           IFNULL(i.UMID3, '') AS UMID3, IFNULL(i.Factor, 1) AS Factor, IFNULL(i.Factor1, 1) AS Factor1,
           IFNULL(i.Factor3, 1) AS Factor3, d.QtyUM, d.QtyUM1, d.QtyUM2, d.QtyUM3, d.UnitUM, d.OrglAmt, d.BaseAmt,
           d.PercentDis, d.OrglAmtDis, d.BaseAmtDis, d.OrglAmtBefVat, d.BaseAmtBefVat, d.VatID, d.OrglAmtVat, d.BaseAmtVat,
           d.OrglAmtBefVat + d.OrglAmtVat AS OrglAmtAftVat, d.BaseAmtBefVat + d.BaseAmtVat AS BaseAmtAftVat,
           d.Margin1, d.Margin2, d.Remark1, d.Remark2, d.SignalID, d.IsReserve, d.Label, d.iRow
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

-- The order's commissions with the receiver's name (IsTmp is 0 from the screen: the saved ones).
CREATE PROCEDURE SM_spOrderCom_Load(IN MRowID VARCHAR(20), IN IsTmp TINYINT)
BEGIN
    SELECT c.RowID, c.MRowID, c.ReceiverID, IFNULL(o.ObjectName1, '') AS ReceiverName, c.ItemID, c.QtyUM1, c.QtyUM2,
           c.UnitCom1, c.UnitCom2, c.PerCom, c.BaseAmt, c.ComAmt
      FROM SM_tblOrderCom c LEFT JOIN CL_tblObjectList o ON o.ObjectID = c.ReceiverID
     WHERE c.MRowID = MRowID;
END //

DELIMITER ;

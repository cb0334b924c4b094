-- Purchase orders (PO: PM_clsOrder, PM_frmOrder): the header PM_tblOrder (PM_clsOrder.ListSave's fields), its lines
-- PM_tblOrderItem (PM_clsOrder.ItemSave's fields) and the lines a save stages first under its SessionID in PM_tmpOrderItem.

CREATE TABLE PM_tblOrder (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    OrderID     VARCHAR(50)      NOT NULL DEFAULT '',
    OrderDate   DATE             NOT NULL,
    Memo1       VARCHAR(500)     NOT NULL DEFAULT '',
    Memo2       VARCHAR(500)     NOT NULL DEFAULT '',
    ObjectID    VARCHAR(50)      NOT NULL DEFAULT '',
    DebtObjID   VARCHAR(50)      NOT NULL DEFAULT '',
    StaffID     VARCHAR(50)      NOT NULL DEFAULT '',
    PaymentID   VARCHAR(50)      NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    TransID     VARCHAR(10)      NOT NULL DEFAULT 'PO',
    OrglID      VARCHAR(10)      NOT NULL DEFAULT 'VND',
    OrglRate    DECIMAL(18,4)    NOT NULL DEFAULT 1,
    QuotationNo VARCHAR(100)     NOT NULL DEFAULT '',
    ContractNo  VARCHAR(100)     NOT NULL DEFAULT '',
    DevShipper  VARCHAR(250)     NOT NULL DEFAULT '',
    DevReceiver VARCHAR(250)     NOT NULL DEFAULT '',
    DevDriver   VARCHAR(250)     NOT NULL DEFAULT '',
    DevAddr     VARCHAR(500)     NOT NULL DEFAULT '',
    DevTel      VARCHAR(100)     NOT NULL DEFAULT '',
    DevMobile   VARCHAR(100)     NOT NULL DEFAULT '',
    IsParent    BOOLEAN          NOT NULL DEFAULT 0,
    IsOSS       BOOLEAN          NOT NULL DEFAULT 0,
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    BankRowID   VARCHAR(50)      NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (OrderID)
);

-- The order's bank account (CL_tblObjectBank.MRowID), which the order screen's bank button sets through AP_spEntry_Upd.
CREATE VIEW PM_tblOrderDev AS SELECT o.MRowID, o.BankRowID FROM PM_tblOrder o;

CREATE TABLE PM_tblOrderItem (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID        VARCHAR(20)   NOT NULL,
    SOMRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    PRMRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    PCMRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    POMRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    PRDRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    PODRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    DevDate       DATE          NULL,
    StoreID       VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID        VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID       VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID        VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID         VARCHAR(50)   NOT NULL DEFAULT '',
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
    MarginPer     DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1       VARCHAR(4000) NOT NULL DEFAULT '',
    Remark2       VARCHAR(4000) NOT NULL DEFAULT '',
    ProjID        VARCHAR(50)   NOT NULL DEFAULT '',
    SignalID      VARCHAR(20)   NOT NULL DEFAULT '',
    ToolsID       VARCHAR(25)   NOT NULL DEFAULT '',
    iRow          INT           NOT NULL DEFAULT 0,
    KEY (MRowID)
);

CREATE TABLE PM_tmpOrderItem LIKE PM_tblOrderItem;
ALTER TABLE PM_tmpOrderItem ADD SessionID VARCHAR(20) NOT NULL FIRST, ADD IsDel BOOLEAN NOT NULL DEFAULT 0, DROP PRIMARY KEY,
    ADD PRIMARY KEY (SessionID, RowID), DROP KEY MRowID;

DELIMITER //

-- How far the order is received (PO's bar prgPO, the locks on its edit, the approval's withdraw rule through AP_tblEntryMap.ProgrFn):
-- the QtyUM1 that receipts (PI) take of each line, up to the line's own, in percent of the lines' QtyUM1.
CREATE FUNCTION PM_fnOrderProgr(MRowID VARCHAR(20)) RETURNS DECIMAL(18,2) READS SQL DATA
BEGIN
    RETURN (SELECT IFNULL(100 * SUM(LEAST(d.QtyUM1, IFNULL(x.QtyRec, 0))) / NULLIF(SUM(d.QtyUM1), 0), 0)
              FROM PM_tblOrderItem d
              LEFT JOIN (SELECT r.PODRowID, SUM(r.QtyUM1) AS QtyRec FROM PM_tblReceiveItem r JOIN GA_tblEntry e ON e.MRowID = r.MRowID
                          WHERE e.TransID = 'PI' AND r.PODRowID <> '' GROUP BY r.PODRowID) x ON x.PODRowID = d.RowID
             WHERE d.MRowID = MRowID);
END //

-- The order's state as the list colours it and the dashboard's tile counts it (iColor): closed 0; 2 awaiting approval; of the approved,
-- by its lines' first delivery date, 3 not yet due, 4 due today, 5 overdue.
CREATE FUNCTION PM_fnOrderColor(MRowID VARCHAR(20)) RETURNS TINYINT READS SQL DATA
BEGIN
    RETURN (SELECT AP_fnDueColor(o.iClosed, o.iApp, MIN(d.DevDate))
              FROM PM_tblOrder o LEFT JOIN PM_tblOrderItem d ON d.MRowID = o.MRowID WHERE o.MRowID = MRowID GROUP BY o.MRowID, o.iClosed, o.iApp);
END //

-- The orders of TransID (all of them for the document that picks from them) that Where (alias P = the order) selects, with the fields the header binds and the lines' totals;
-- iColor, on UserID's own orders, what the dashboard's tile counts, as SO's list; Date1 and Date2, the lines' first and last delivery dates
-- (the order date without lines), the period of the row menu's delivery schedule (PM84).
CREATE PROCEDURE PM_spOrder_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @PM_TransID = TransID, @PM_user = IFNULL(UserID, '');
    SET @PM_sql = CONCAT('SELECT P.* FROM (SELECT o.*, DATE_FORMAT(o.OrderDate, ''%Y/%m'') AS PeriodID, ',
        'o.OrderID AS DocumentID, o.OrderDate AS DocumentDate, IFNULL(c.ObjectName1, '''') AS ObjectName1, PM_fnOrderProgr(o.MRowID) AS ProgrPO, ',
        'IF(o.CreatorID = @PM_user, PM_fnOrderColor(o.MRowID), 0) AS iColor, ',
        '(SELECT IFNULL(SUM(d.OrglAmt), 0) FROM PM_tblOrderItem d WHERE d.MRowID = o.MRowID) AS OrglAmt, ',
        '(SELECT IFNULL(SUM(d.BaseAmt), 0) FROM PM_tblOrderItem d WHERE d.MRowID = o.MRowID) AS BaseAmt, ',
        '(SELECT IFNULL(MIN(d.DevDate), o.OrderDate) FROM PM_tblOrderItem d WHERE d.MRowID = o.MRowID) AS Date1, ',
        '(SELECT IFNULL(MAX(d.DevDate), o.OrderDate) FROM PM_tblOrderItem d WHERE d.MRowID = o.MRowID) AS Date2 ',
        'FROM PM_tblOrder o LEFT JOIN CL_tblObjectList c ON c.ObjectID = o.ObjectID ',
        'WHERE (o.TransID = ? OR ? NOT IN (SELECT x.TransID FROM PM_tblOrder x))) P ',
        IFNULL(`Where`, ''), ' ORDER BY P.OrderDate, P.OrderID');
    PREPARE PM_stmt FROM @PM_sql;
    EXECUTE PM_stmt USING @PM_TransID, @PM_TransID;
    DEALLOCATE PREPARE PM_stmt;
END //

-- Adds (iSave 2) or changes an order and puts the lines staged under SessionID in place of its old ones; returns MRowID,
-- OrderID, IsReturn. An empty number with IsAutoID gets the next one on FixedID (AD_spTransCode_Get).
CREATE PROCEDURE PM_spOrder_Save(IN MRowID VARCHAR(20), IN OrderID VARCHAR(50), IN OrderDate DATE, IN Memo1 VARCHAR(500),
    IN Memo2 VARCHAR(500), IN ObjectID VARCHAR(50), IN DebtObjID VARCHAR(50), IN StaffID VARCHAR(50), IN PaymentID VARCHAR(50),
    IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN OrglID VARCHAR(10), IN OrglRate DECIMAL(18,4), IN QuotationNo VARCHAR(100),
    IN ContractNo VARCHAR(100), IN DevShipper VARCHAR(250), IN DevReceiver VARCHAR(250), IN DevDriver VARCHAR(250),
    IN DevAddr VARCHAR(500), IN DevTel VARCHAR(100), IN DevMobile VARCHAR(100), IN IsParent BOOLEAN, IN IsOSS BOOLEAN,
    IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN,
    IN IsAutoID BOOLEAN, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vNo VARCHAR(100) DEFAULT IFNULL(OrderID, '');
    IF vNo = '' AND IFNULL(IsAutoID, 0) THEN
        CALL AD_spTransCode_Get('PM_tblOrder', 'OrderID', TransID, FixedID, LenNo, IsFront, vNo);
    END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM PM_tblOrder o WHERE o.MRowID = vID) THEN
        IF vID = '' THEN SET vID = PM_fnNewID(); END IF;
        INSERT INTO PM_tblOrder (MRowID, OrderDate, CreatorID) VALUES (vID, OrderDate, IFNULL(CreatorID, ''));
    END IF;
    UPDATE PM_tblOrder o
       SET o.OrderID = vNo, o.OrderDate = OrderDate, o.Memo1 = IFNULL(Memo1, ''), o.Memo2 = IFNULL(Memo2, ''),
           o.ObjectID = IFNULL(ObjectID, ''), o.DebtObjID = IFNULL(DebtObjID, ''), o.StaffID = IFNULL(StaffID, ''),
           o.PaymentID = IFNULL(PaymentID, ''), o.BranchID = IFNULL(BranchID, ''), o.TransID = IFNULL(TransID, 'PO'),
           o.OrglID = IFNULL(OrglID, 'VND'), o.OrglRate = IFNULL(OrglRate, 1), o.QuotationNo = IFNULL(QuotationNo, ''),
           o.ContractNo = IFNULL(ContractNo, ''), o.DevShipper = IFNULL(DevShipper, ''), o.DevReceiver = IFNULL(DevReceiver, ''),
           o.DevDriver = IFNULL(DevDriver, ''), o.DevAddr = IFNULL(DevAddr, ''), o.DevTel = IFNULL(DevTel, ''),
           o.DevMobile = IFNULL(DevMobile, ''), o.IsParent = IFNULL(IsParent, 0), o.IsOSS = IFNULL(IsOSS, 0), o.iApp = IFNULL(iApp, 3)
     WHERE o.MRowID = vID;
    IF EXISTS (SELECT 1 FROM PM_tmpOrderItem t WHERE t.SessionID = SessionID) THEN
        DELETE i FROM PM_tblOrderItem i
         WHERE i.MRowID = vID AND NOT EXISTS (SELECT 1 FROM PM_tmpOrderItem t WHERE t.SessionID = SessionID AND t.RowID = i.RowID
                                                  AND t.IsDel = 0 AND t.ItemID <> '');
        REPLACE INTO PM_tblOrderItem (RowID, MRowID, SOMRowID, MPMRowID, PRMRowID, PCMRowID, POMRowID, SODRowID, PRDRowID, PODRowID,
               DevDate, StoreID, ItemID, ColorID, SizeID, AbcID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, CostUM, OrglAmt, BaseAmt,
               PercentDis, OrglAmtDis, BaseAmtDis, OrglAmtTax, BaseAmtTax, OrglAmtEcs, BaseAmtEcs, OrglAmtBefVat, BaseAmtBefVat, VatID,
               OrglAmtVat, BaseAmtVat, MarginPer, Remark1, Remark2, ProjID, SignalID, ToolsID, iRow)
        SELECT t.RowID, vID, t.SOMRowID, t.MPMRowID, t.PRMRowID, t.PCMRowID, t.POMRowID, t.SODRowID, t.PRDRowID, t.PODRowID,
               t.DevDate, t.StoreID, t.ItemID, t.ColorID, t.SizeID, t.AbcID, t.UMID, t.QtyUM, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.CostUM,
               t.OrglAmt, t.BaseAmt, t.PercentDis, t.OrglAmtDis, t.BaseAmtDis, t.OrglAmtTax, t.BaseAmtTax, t.OrglAmtEcs, t.BaseAmtEcs,
               t.OrglAmtBefVat, t.BaseAmtBefVat, t.VatID, t.OrglAmtVat, t.BaseAmtVat, t.MarginPer, t.Remark1, t.Remark2, t.ProjID,
               t.SignalID, t.ToolsID, t.iRow
          FROM PM_tmpOrderItem t
         WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.ItemID <> '';
        DELETE t FROM PM_tmpOrderItem t WHERE t.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, vNo AS OrderID, TRUE AS IsReturn;
END //

CREATE PROCEDURE PM_spOrder_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN LoginID VARCHAR(20))
BEGIN
    DELETE i FROM PM_tblOrderItem i WHERE i.MRowID = MRowID;
    DELETE o FROM PM_tblOrder o WHERE o.MRowID = MRowID;
END //

-- One line of the grid, staged under SessionID (RowState Deleted: the line is dropped on save; a new line gets its RowID here).
CREATE PROCEDURE PM_spOrderTmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN SOMRowID VARCHAR(20),
    IN MPMRowID VARCHAR(20), IN PRMRowID VARCHAR(20), IN PCMRowID VARCHAR(20), IN POMRowID VARCHAR(20), IN SODRowID VARCHAR(20),
    IN PRDRowID VARCHAR(20), IN PODRowID VARCHAR(20), IN DevDate DATETIME, IN StoreID VARCHAR(50), IN ItemID VARCHAR(50),
    IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN AbcID VARCHAR(50), IN UMID VARCHAR(50), IN QtyUM DECIMAL(18,4),
    IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4), IN CostUM DECIMAL(18,4), IN OrglAmt DECIMAL(18,4),
    IN BaseAmt DECIMAL(18,4), IN PercentDis DECIMAL(18,4), IN OrglAmtDis DECIMAL(18,4), IN BaseAmtDis DECIMAL(18,4),
    IN OrglAmtTax DECIMAL(18,4), IN BaseAmtTax DECIMAL(18,4), IN OrglAmtEcs DECIMAL(18,4), IN BaseAmtEcs DECIMAL(18,4),
    IN OrglAmtBefVat DECIMAL(18,4), IN BaseAmtBefVat DECIMAL(18,4), IN VatID VARCHAR(50), IN OrglAmtVat DECIMAL(18,4),
    IN BaseAmtVat DECIMAL(18,4), IN MarginPer DECIMAL(18,4), IN Remark1 VARCHAR(4000), IN Remark2 VARCHAR(4000),
    IN ProjID VARCHAR(50), IN SignalID VARCHAR(20), IN ToolsID VARCHAR(25), IN iRow INT, IN RowState VARCHAR(10))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        IF IFNULL(RowID, '') <> '' THEN
            REPLACE INTO PM_tmpOrderItem (SessionID, RowID, MRowID, IsDel) VALUES (SessionID, RowID, IFNULL(MRowID, ''), 1);
        END IF;
    ELSE
        REPLACE INTO PM_tmpOrderItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, PRMRowID, PCMRowID, POMRowID, SODRowID, PRDRowID,
               PODRowID, DevDate, StoreID, ItemID, ColorID, SizeID, AbcID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, CostUM, OrglAmt,
               BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis, OrglAmtTax, BaseAmtTax, OrglAmtEcs, BaseAmtEcs, OrglAmtBefVat,
               BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat, MarginPer, Remark1, Remark2, ProjID, SignalID, ToolsID, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', PM_fnNewID(), RowID), IFNULL(MRowID, ''), IFNULL(SOMRowID, ''),
               IFNULL(MPMRowID, ''), IFNULL(PRMRowID, ''), IFNULL(PCMRowID, ''), IFNULL(POMRowID, ''), IFNULL(SODRowID, ''),
               IFNULL(PRDRowID, ''), IFNULL(PODRowID, ''), DevDate, IFNULL(StoreID, ''), IFNULL(ItemID, ''), IFNULL(ColorID, ''),
               IFNULL(SizeID, ''), IFNULL(AbcID, ''), IFNULL(UMID, ''), IFNULL(QtyUM, 0), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0),
               IFNULL(QtyUM3, 0), IFNULL(CostUM, 0), IFNULL(OrglAmt, 0), IFNULL(BaseAmt, 0), IFNULL(PercentDis, 0),
               IFNULL(OrglAmtDis, 0), IFNULL(BaseAmtDis, 0), IFNULL(OrglAmtTax, 0), IFNULL(BaseAmtTax, 0), IFNULL(OrglAmtEcs, 0),
               IFNULL(BaseAmtEcs, 0), IFNULL(OrglAmtBefVat, 0), IFNULL(BaseAmtBefVat, 0), IFNULL(VatID, ''), IFNULL(OrglAmtVat, 0),
               IFNULL(BaseAmtVat, 0), IFNULL(MarginPer, 0), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(ProjID, ''),
               IFNULL(SignalID, ''), IFNULL(ToolsID, ''), IFNULL(iRow, 0));
    END IF;
END //

-- The lines of order MRowID, or (IsTemp) the lines staged under the SessionID given as MRowID, with the item's units; a line's
-- Deadline is its sales order line's (SODRowID) delivery limit, or none (9999-12-31); iLocked 2 (item fixed, no delete) on a line
-- that a receipt or a child order (PODRowID) took.
CREATE PROCEDURE PM_spOrderItem_Load(IN UserID VARCHAR(20), IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT q.*, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemName1, '') AS CellHint, IFNULL(c.iItem, 0) AS iItem,
           IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3, IFNULL(c.Factor, 1) AS Factor,
           IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.iDecUM, 0) AS iDecUM,
           IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.iDecUM3, 0) AS iDecUM3,
           q.OrglAmtBefVat + q.OrglAmtVat AS OrglAmtAftVat, q.BaseAmtBefVat + q.BaseAmtVat AS BaseAmtAftVat,
           IFNULL(s.OrderID, '') AS SOID, IFNULL(a.AbcName1, '') AS AbcName1, CAST(IFNULL(l.LtdDate, '9999-12-31') AS DATE) AS Deadline,
           '' AS FrameID, IF(EXISTS (SELECT 1 FROM PM_tblReceiveItem r WHERE r.PODRowID = q.RowID)
                             OR EXISTS (SELECT 1 FROM PM_tblOrderItem k WHERE k.PODRowID = q.RowID), 2, 0) AS iLocked
      FROM (SELECT i.* FROM PM_tblOrderItem i WHERE NOT IFNULL(IsTemp, 0) AND i.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.MRowID, t.SOMRowID, t.MPMRowID, t.PRMRowID, t.PCMRowID, t.POMRowID, t.SODRowID, t.PRDRowID, t.PODRowID,
                   t.DevDate, t.StoreID, t.ItemID, t.ColorID, t.SizeID, t.AbcID, t.UMID, t.QtyUM, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.CostUM,
                   t.OrglAmt, t.BaseAmt, t.PercentDis, t.OrglAmtDis, t.BaseAmtDis, t.OrglAmtTax, t.BaseAmtTax, t.OrglAmtEcs, t.BaseAmtEcs,
                   t.OrglAmtBefVat, t.BaseAmtBefVat, t.VatID, t.OrglAmtVat, t.BaseAmtVat, t.MarginPer, t.Remark1, t.Remark2, t.ProjID,
                   t.SignalID, t.ToolsID, t.iRow
              FROM PM_tmpOrderItem t WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID AND t.IsDel = 0) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID
      LEFT JOIN CL_tblItemAbc a ON a.AbcID = q.AbcID
      LEFT JOIN SM_tblOrder s ON s.MRowID = q.SOMRowID
      LEFT JOIN SM_tblOrderItem l ON l.RowID = q.SODRowID
     ORDER BY q.iRow;
END //

CREATE PROCEDURE PM_spOrderItem_Date(IN RowID VARCHAR(20), IN DevDate DATETIME, IN UserID VARCHAR(20))
BEGIN
    UPDATE PM_tblOrderItem i SET i.DevDate = DevDate WHERE i.RowID = RowID;
END //

-- The staged lines whose quantity is too small to order (none or less).
CREATE PROCEDURE PM_spOrderItem_Limit(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT t.RowID, t.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, t.ColorID, t.SizeID, t.UMID, t.QtyUM
      FROM PM_tmpOrderItem t LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID
     WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.ItemID <> '' AND t.QtyUM <= 0
     ORDER BY t.iRow;
END //

DELIMITER ;

-- MM's production orders (MM_clsOrder: MO, and OM's outsourcing orders OO on the same class): the order header, its products and
-- scrap (F, IsScrap 1), its materials (M), and the lines a save stages under its SessionID. A line's ViewF3ID is its product's
-- item|colour|size key; a material line carries the ViewF3ID of the product it serves. Materials issued to an order are IM's stock
-- lines with MOMRowID = the order.

CREATE TABLE MM_tblOrder (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    OrderID     VARCHAR(50)  NOT NULL DEFAULT '',
    OrderDate   DATE         NULL,
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    StageID     VARCHAR(50)  NOT NULL DEFAULT '',
    ObjectID    VARCHAR(50)  NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    StoreID     VARCHAR(50)  NOT NULL DEFAULT '',
    TransID     VARCHAR(10)  NOT NULL DEFAULT 'MO',
    DevShipper  VARCHAR(100) NOT NULL DEFAULT '',
    DevReceiver VARCHAR(100) NOT NULL DEFAULT '',
    DevDriver   VARCHAR(100) NOT NULL DEFAULT '',
    DevAddr     VARCHAR(250) NOT NULL DEFAULT '',
    DevTel      VARCHAR(50)  NOT NULL DEFAULT '',
    DevMobile   VARCHAR(50)  NOT NULL DEFAULT '',
    IsWrap      BOOLEAN      NOT NULL DEFAULT 0,
    IsDebtM     BOOLEAN      NOT NULL DEFAULT 0,
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iSource     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (OrderID),
    KEY (TransID, OrderDate)
);

-- The production orders alone, as the order pickers list them (CL_tblIDMap 'MO').
CREATE VIEW MM_vwOrderMO AS SELECT o.* FROM MM_tblOrder o WHERE o.TransID = 'MO';

CREATE TABLE MM_tblOrderF (
    RowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    MRMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    StoreID   VARCHAR(50)   NOT NULL DEFAULT '',
    FItemID   VARCHAR(50)   NOT NULL DEFAULT '',
    FColorID  VARCHAR(50)   NOT NULL DEFAULT '',
    FSizeID   VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID     VARCHAR(50)   NOT NULL DEFAULT '',
    LotID     VARCHAR(50)   NOT NULL DEFAULT '',
    MarginPer DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    UMID      VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM     DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostOM    DECIMAL(18,4) NOT NULL DEFAULT 0,
    AmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    VatID     VARCHAR(50)   NOT NULL DEFAULT '',
    AmtOfVat  DECIMAL(18,4) NOT NULL DEFAULT 0,
    MachineID VARCHAR(50)   NOT NULL DEFAULT '',
    DateTime1 DATETIME      NULL,
    DateTime2 DATETIME      NULL,
    WorkHour  DECIMAL(18,4) NOT NULL DEFAULT 0,
    VerID     VARCHAR(50)   NOT NULL DEFAULT '',
    IsScrap   BOOLEAN       NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    ViewF3ID  VARCHAR(160)  NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    KEY (MRowID),
    KEY (MPMRowID)
);

CREATE TABLE MM_tmpOrderF LIKE MM_tblOrderF;
ALTER TABLE MM_tmpOrderF ADD SessionID VARCHAR(20) NOT NULL FIRST, DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

CREATE TABLE MM_tblOrderM (
    RowID    VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    SOMRowID VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID VARCHAR(20)   NOT NULL DEFAULT '',
    DevDate  DATETIME      NULL,
    StoreID  VARCHAR(50)   NOT NULL DEFAULT '',
    MItemID  VARCHAR(50)   NOT NULL DEFAULT '',
    MColorID VARCHAR(50)   NOT NULL DEFAULT '',
    MSizeID  VARCHAR(50)   NOT NULL DEFAULT '',
    MAbcID   VARCHAR(50)   NOT NULL DEFAULT '',
    MLotID   VARCHAR(50)   NOT NULL DEFAULT '',
    LossPer  DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsWrap   BOOLEAN       NOT NULL DEFAULT 0,
    Remark1  VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2  VARCHAR(250)  NOT NULL DEFAULT '',
    ViewF3ID VARCHAR(160)  NOT NULL DEFAULT '',
    iRow     INT           NOT NULL DEFAULT 0,
    KEY (MRowID)
);

CREATE TABLE MM_tmpOrderM LIKE MM_tblOrderM;
ALTER TABLE MM_tmpOrderM ADD SessionID VARCHAR(20) NOT NULL FIRST, DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

DELIMITER //

-- How far an order (MO, OO) is received, in percent (0-100): its products that receipts (MF, OF) took over its product lines.
CREATE FUNCTION MM_fnOrderProgr(MRowID VARCHAR(20)) RETURNS DECIMAL(18,2)
    READS SQL DATA
BEGIN
    RETURN IFNULL(LEAST(100, (SELECT SUM(p.QtyUM1) FROM MM_tblProductF p WHERE p.MOMRowID = MRowID AND p.IsScrap = 0) * 100
                             / NULLIF((SELECT SUM(f.QtyUM1) FROM MM_tblOrderF f WHERE f.MRowID = MRowID AND f.IsScrap = 0), 0)), 0);
END //

-- An order's state as the list colours it and the dashboard's tiles count it (MM_spOrder_DBA), as SO's: 9 closed, 2 awaiting
-- approval (iApp below 3), and of the approved by its deadline (the latest of its products' DateTime2) 3 not yet due, 4 due today,
-- 5 overdue; 0 approved with no deadline.
CREATE FUNCTION MM_fnOrderColor(MRowID VARCHAR(20)) RETURNS TINYINT
    READS SQL DATA
BEGIN
    DECLARE vDue DATE;
    DECLARE vApp TINYINT;
    DECLARE vClosed TINYINT;
    SELECT o.iApp, o.iClosed, (SELECT DATE(MAX(f.DateTime2)) FROM MM_tblOrderF f WHERE f.MRowID = o.MRowID AND f.IsScrap = 0)
      INTO vApp, vClosed, vDue FROM MM_tblOrder o WHERE o.MRowID = MRowID;
    RETURN IF(vClosed <> 0, 9, AP_fnDueColor(0, vApp, vDue));
END //

-- The orders of TransID (every order for a caller that is not itself an order, MO or OO) that Where selects (alias M = the order; A = the user's right on its branch, read by the list's Except);
-- number and date also as DocumentID/DocumentDate, which IM's pickers read; ProcPer and ProgrMF how far it is received
-- (MM_fnOrderProgr), ProgrMM how far its materials are issued (IM's lines out to it, less those back in, over its material lines);
-- iColor, on UserID's own orders, what the dashboard's tile counts, as SO's list; Date1 and Date2, its products' first and last
-- deadlines (the order date without products), the period of the row menu's production schedule (MM84).
CREATE PROCEDURE MM_spOrder_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @MM_user = IFNULL(UserID, ''), @MM_trans = IFNULL(TransID, '');
    SET @MM_sql = CONCAT('SELECT M.* FROM (SELECT o.*, DATE_FORMAT(o.OrderDate, ''%Y/%m'') AS PeriodID, o.OrderID AS DocumentID, o.OrderDate AS DocumentDate, ',
        'IFNULL(c.ObjectName1, '''') AS ObjectName1, MM_fnOrderProgr(o.MRowID) AS ProcPer, IF(o.CreatorID = @MM_user, MM_fnOrderColor(o.MRowID), 0) AS iColor, ',
        'MM_fnOrderProgr(o.MRowID) AS ProgrMF, CAST(IFNULL(LEAST(100, GREATEST(0, (SELECT SUM(IF(i.IsInput OR e.SysID = ''MOC'', -i.QtyUM1, i.QtyUM1)) ',
        'FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID WHERE i.MOMRowID = o.MRowID ',
        'AND NOT (i.IsInput AND EXISTS (SELECT 1 FROM MM_tblOrderF p WHERE p.MRowID = i.MOMRowID AND p.FItemID = i.ItemID))) * 100 ',
        '/ NULLIF((SELECT SUM(m.QtyUM1) FROM MM_tblOrderM m WHERE m.MRowID = o.MRowID), 0))), 0) AS DECIMAL(18,2)) AS ProgrMM, ',
        '(SELECT IFNULL(SUM(f.QtyUM1), 0) FROM MM_tblOrderF f WHERE f.MRowID = o.MRowID AND f.IsScrap = 0) AS QtyUM1, ',
        '(SELECT IFNULL(DATE(MIN(f.DateTime2)), o.OrderDate) FROM MM_tblOrderF f WHERE f.MRowID = o.MRowID AND f.IsScrap = 0) AS Date1, ',
        '(SELECT IFNULL(DATE(MAX(f.DateTime2)), o.OrderDate) FROM MM_tblOrderF f WHERE f.MRowID = o.MRowID AND f.IsScrap = 0) AS Date2 ',
        'FROM MM_tblOrder o LEFT JOIN CL_tblObjectList c ON c.ObjectID = o.ObjectID ',
        'WHERE (o.TransID = ? OR ? NOT IN (''MO'', ''OO''))) M ',
        'LEFT JOIN (SELECT a.BranchID AS aBranchID, a.iSPC FROM AD_tblMenuAllow a WHERE a.UserID = ? AND a.MenuID = ?) A ON A.aBranchID = M.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY M.OrderDate, M.OrderID');
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt USING @MM_trans, @MM_trans, @MM_user, @MM_trans;
    DEALLOCATE PREPARE MM_stmt;
END //

CREATE PROCEDURE MM_spOrder_Get(IN MOID VARCHAR(50))
BEGIN
    SELECT o.*, IFNULL(b.ObjectName1, '') AS ObjectName1 FROM MM_tblOrder o LEFT JOIN CL_tblObjectList b ON b.ObjectID = o.ObjectID
     WHERE o.OrderID = MOID;
END //

-- Adds (a new key when MRowID is empty; an empty number with IsAutoID gets the next one on FixedID) or changes an order and puts
-- the product and material lines staged under SessionID in place of its old ones (the header store only when StoreID is sent).
-- Returns MRowID, OrderID, IsReturn.
CREATE PROCEDURE MM_spOrder_Save(IN MRowID VARCHAR(20), IN OrderID VARCHAR(50), IN OrderDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN StageID VARCHAR(50), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10),
    IN DevShipper VARCHAR(100), IN DevReceiver VARCHAR(100), IN DevDriver VARCHAR(100), IN DevAddr VARCHAR(250), IN DevTel VARCHAR(50),
    IN DevMobile VARCHAR(50), IN IsWrap BOOLEAN, IN IsDebtM BOOLEAN, IN iApp TINYINT, IN iSource TINYINT, IN CreatorID VARCHAR(20),
    IN iSave TINYINT, IN SessionID VARCHAR(20), IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN,
    IN StoreID VARCHAR(50))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(50) DEFAULT IFNULL(OrderID, '');
    DECLARE vFix VARCHAR(50) DEFAULT IFNULL(FixedID, '');
    DECLARE vLen TINYINT DEFAULT IF(IFNULL(LenNo, 0) = 0, 4, LenNo);
    DECLARE vNo INT DEFAULT 0;
    IF vDoc = '' AND IFNULL(IsAutoID, 0) THEN
        SELECT IFNULL(MAX(CAST(IF(IsFront, LEFT(o.OrderID, vLen), RIGHT(o.OrderID, vLen)) AS UNSIGNED)), 0) + 1 INTO vNo
          FROM MM_tblOrder o
         WHERE o.TransID = TransID AND CHAR_LENGTH(o.OrderID) = CHAR_LENGTH(vFix) + vLen
           AND IF(IsFront, RIGHT(o.OrderID, CHAR_LENGTH(vFix)), LEFT(o.OrderID, CHAR_LENGTH(vFix))) = vFix;
        SET vDoc = IF(IsFront, CONCAT(LPAD(vNo, vLen, '0'), vFix), CONCAT(vFix, LPAD(vNo, vLen, '0')));
    END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM MM_tblOrder o WHERE o.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO MM_tblOrder (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE MM_tblOrder o
       SET o.OrderID = vDoc, o.OrderDate = OrderDate, o.Memo1 = IFNULL(Memo1, ''), o.Memo2 = IFNULL(Memo2, ''),
           o.StageID = IFNULL(StageID, ''), o.ObjectID = IFNULL(ObjectID, ''), o.BranchID = IFNULL(BranchID, ''),
           o.TransID = IFNULL(TransID, 'MO'), o.DevShipper = IFNULL(DevShipper, ''), o.DevReceiver = IFNULL(DevReceiver, ''),
           o.DevDriver = IFNULL(DevDriver, ''), o.DevAddr = IFNULL(DevAddr, ''), o.DevTel = IFNULL(DevTel, ''),
           o.DevMobile = IFNULL(DevMobile, ''), o.IsWrap = IFNULL(IsWrap, 0), o.IsDebtM = IFNULL(IsDebtM, 0), o.iApp = IFNULL(iApp, 3),
           o.iSource = IFNULL(iSource, 0), o.StoreID = IFNULL(StoreID, o.StoreID)
     WHERE o.MRowID = vID;
    IF EXISTS (SELECT 1 FROM MM_tmpOrderF t WHERE t.SessionID = SessionID) THEN
        DELETE f FROM MM_tblOrderF f WHERE f.MRowID = vID;
        INSERT INTO MM_tblOrderF (RowID, MRowID, SOMRowID, MPMRowID, MRMRowID, SODRowID, StoreID, FItemID, FColorID, FSizeID, AbcID, LotID,
               MarginPer, QtyUM1, QtyUM2, UMID, QtyUM, CostOM, AmtBefVat, VatID, AmtOfVat, MachineID, DateTime1, DateTime2, WorkHour, VerID,
               IsScrap, Remark1, Remark2, ViewF3ID, iRow)
        SELECT t.RowID, vID, t.SOMRowID, t.MPMRowID, t.MRMRowID, t.SODRowID, t.StoreID, t.FItemID, t.FColorID, t.FSizeID, t.AbcID, t.LotID,
               t.MarginPer, t.QtyUM1, t.QtyUM2, t.UMID, t.QtyUM, t.CostOM, t.AmtBefVat, t.VatID, t.AmtOfVat, t.MachineID, t.DateTime1,
               t.DateTime2, t.WorkHour, t.VerID, t.IsScrap, t.Remark1, t.Remark2, t.ViewF3ID, t.iRow
          FROM MM_tmpOrderF t WHERE t.SessionID = SessionID;
        DELETE t FROM MM_tmpOrderF t WHERE t.SessionID = SessionID;
    END IF;
    IF EXISTS (SELECT 1 FROM MM_tmpOrderM t WHERE t.SessionID = SessionID) THEN
        DELETE m FROM MM_tblOrderM m WHERE m.MRowID = vID;
        INSERT INTO MM_tblOrderM (RowID, MRowID, SOMRowID, MPMRowID, SODRowID, DevDate, StoreID, MItemID, MColorID, MSizeID, MAbcID, MLotID,
               LossPer, QtyUM1, QtyUM2, IsWrap, Remark1, Remark2, ViewF3ID, iRow)
        SELECT t.RowID, vID, t.SOMRowID, t.MPMRowID, t.SODRowID, t.DevDate, t.StoreID, t.MItemID, t.MColorID, t.MSizeID, t.MAbcID, t.MLotID,
               t.LossPer, t.QtyUM1, t.QtyUM2, t.IsWrap, t.Remark1, t.Remark2, t.ViewF3ID, t.iRow
          FROM MM_tmpOrderM t WHERE t.SessionID = SessionID;
        DELETE t FROM MM_tmpOrderM t WHERE t.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, vDoc AS OrderID, TRUE AS IsReturn;
END //

CREATE PROCEDURE MM_spOrder_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE m FROM MM_tblOrderM m WHERE m.MRowID = MRowID;
    DELETE f FROM MM_tblOrderF f WHERE f.MRowID = MRowID;
    DELETE o FROM MM_tblOrder o WHERE o.MRowID = MRowID;
END //

-- One product or scrap line of the grid, staged under SessionID (a new line gets its RowID and product key here; lines without an
-- item are left out).
CREATE PROCEDURE MM_spOrderF_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN SOMRowID VARCHAR(20), IN MPMRowID VARCHAR(20),
    IN MRMRowID VARCHAR(20), IN SODRowID VARCHAR(20), IN StoreID VARCHAR(50), IN FItemID VARCHAR(50), IN FColorID VARCHAR(50),
    IN FSizeID VARCHAR(50), IN AbcID VARCHAR(50), IN LotID VARCHAR(50), IN MarginPer DECIMAL(18,4), IN QtyUM1 DECIMAL(18,4),
    IN QtyUM2 DECIMAL(18,4), IN UMID VARCHAR(50), IN QtyUM DECIMAL(18,4), IN CostOM DECIMAL(18,4), IN AmtBefVat DECIMAL(18,4),
    IN VatID VARCHAR(50), IN AmtOfVat DECIMAL(18,4), IN MachineID VARCHAR(50), IN DateTime1 DATETIME, IN DateTime2 DATETIME,
    IN WorkHour DECIMAL(18,4), IN VerID VARCHAR(50), IN IsScrap BOOLEAN, IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250),
    IN ViewF3ID VARCHAR(160), IN iRow INT)
BEGIN
    IF IFNULL(FItemID, '') <> '' THEN
        REPLACE INTO MM_tmpOrderF (SessionID, RowID, SOMRowID, MPMRowID, MRMRowID, SODRowID, StoreID, FItemID, FColorID, FSizeID, AbcID,
               LotID, MarginPer, QtyUM1, QtyUM2, UMID, QtyUM, CostOM, AmtBefVat, VatID, AmtOfVat, MachineID, DateTime1, DateTime2, WorkHour,
               VerID, IsScrap, Remark1, Remark2, ViewF3ID, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), IFNULL(SOMRowID, ''), IFNULL(MPMRowID, ''),
               IFNULL(MRMRowID, ''), IFNULL(SODRowID, ''), IFNULL(StoreID, ''), FItemID, IFNULL(FColorID, ''), IFNULL(FSizeID, ''),
               IFNULL(AbcID, ''), IFNULL(LotID, ''), IFNULL(MarginPer, 0), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(UMID, ''),
               IFNULL(QtyUM, 0), IFNULL(CostOM, 0), IFNULL(AmtBefVat, 0), IFNULL(VatID, ''), IFNULL(AmtOfVat, 0), IFNULL(MachineID, ''),
               DateTime1, DateTime2, IFNULL(WorkHour, 0), IFNULL(VerID, ''), IFNULL(IsScrap, 0), IFNULL(Remark1, ''), IFNULL(Remark2, ''),
               CONCAT(FItemID, '|', IFNULL(FColorID, ''), '|', IFNULL(FSizeID, '')), IFNULL(iRow, 0));
    END IF;
END //

-- The product and scrap lines of order MRowID (IsTemp: those staged under the session given as MRowID), with the item's units; the
-- product also as ItemID, which the lines' row menu (CLIPR, CLI) reads; iLocked 2 on a line whose product a receipt (MF, OF) took
-- of the order, which keeps its product and refuses its deletion.
-- One table is read at a time (no UNION), so IsScrap keeps its BOOLEAN type for the screen.
CREATE PROCEDURE MM_spOrderF_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SET @MM_id = MRowID;
    SET @MM_sql = CONCAT('SELECT q.RowID, q.MRowID, q.SOMRowID, q.MPMRowID, q.MRMRowID, q.SODRowID, q.StoreID, q.FItemID, q.FItemID AS ItemID, ',
        'IFNULL(c.ItemName1, '''') AS ItemName1, q.FColorID, q.FSizeID, q.AbcID, q.LotID, IFNULL(l.LotNo, '''') AS LotNo, ',
        'IFNULL(c.StageID, '''') AS StageID, c.iItem, IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2, c.iDecUM, c.iDecUM1, ',
        'c.iDecUM2, c.Factor, c.Factor1, q.MarginPer, IFNULL(n.ScrapPer1, 0) AS ScrapPer, q.QtyUM1, q.QtyUM2, q.UMID, q.QtyUM, q.CostOM, ',
        'q.AmtBefVat, q.VatID, q.AmtOfVat, q.AmtBefVat + q.AmtOfVat AS AmtAftVat, q.MachineID, q.DateTime1, q.DateTime2, q.WorkHour, ',
        'q.VerID, q.IsScrap, q.Remark1, q.Remark2, q.ViewF3ID, CONCAT(q.FItemID, ''|'', q.FColorID, ''|'', q.FSizeID) AS ViewI3ID, ',
        'IFNULL(s.DevDate, q.DateTime2) AS DevDateSO, q.iRow, IF(EXISTS (SELECT 1 FROM MM_tblProductF p WHERE p.MOMRowID = q.MRowID ',
        'AND q.MRowID <> '''' AND p.FItemID = q.FItemID AND p.FColorID = q.FColorID AND p.FSizeID = q.FSizeID AND p.IsScrap = q.IsScrap), 2, 0) AS iLocked, ',
        'IFNULL(c.UMID3, '''') AS UMID3, IFNULL(c.iDecUM3, 0) AS iDecUM3, ',
        'IFNULL(c.Factor3, 0) AS Factor3, q.QtyUM1 * IFNULL(c.Factor3, 0) AS QtyUM3, CAST(IFNULL(s.DevDate, ''9999-12-31'') AS DATETIME) AS Deadline, ',
        ''''' AS FrameID, '''' AS CellHint ',
        'FROM ', IF(IFNULL(IsTemp, 0), 'MM_tmpOrderF', 'MM_tblOrderF'), ' q ',
        'LEFT JOIN CL_tblItemList c ON c.ItemID = q.FItemID LEFT JOIN CL_tblItemLot l ON l.LotID = q.LotID ',
        'LEFT JOIN MM_tblNorm n ON n.MRowID = MM_fnNormID(q.FItemID, q.FColorID, q.FSizeID, q.VerID) ',
        'LEFT JOIN SM_tblOrderItem s ON s.RowID = q.SODRowID ',
        'WHERE q.', IF(IFNULL(IsTemp, 0), 'SessionID', 'MRowID'), ' = ? ORDER BY q.IsScrap, q.iRow');
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt USING @MM_id;
    DEALLOCATE PREPARE MM_stmt;
END //

-- The staged lines (SessionID) as they stand: scrap lines are entered on the scrap grid.
CREATE PROCEDURE MM_spOrderS_Calc(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN IsAdd BOOLEAN)
BEGIN
    CALL MM_spOrderF_Load(SessionID, TRUE);
END //

-- One material line of the grid, staged under SessionID (lines without an item are left out).
CREATE PROCEDURE MM_spOrderM_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN SOMRowID VARCHAR(20),
    IN MPMRowID VARCHAR(20), IN SODRowID VARCHAR(20), IN DevDate DATETIME, IN StoreID VARCHAR(50), IN MItemID VARCHAR(50),
    IN MColorID VARCHAR(50), IN MSizeID VARCHAR(50), IN MAbcID VARCHAR(50), IN MLotID VARCHAR(50), IN LossPer DECIMAL(18,4),
    IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN IsWrap BOOLEAN, IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250),
    IN ViewF3ID VARCHAR(160), IN iRow INT)
BEGIN
    IF IFNULL(MItemID, '') <> '' THEN
        REPLACE INTO MM_tmpOrderM (SessionID, RowID, MRowID, SOMRowID, MPMRowID, SODRowID, DevDate, StoreID, MItemID, MColorID, MSizeID,
               MAbcID, MLotID, LossPer, QtyUM1, QtyUM2, IsWrap, Remark1, Remark2, ViewF3ID, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), IFNULL(MRowID, ''), IFNULL(SOMRowID, ''),
               IFNULL(MPMRowID, ''), IFNULL(SODRowID, ''), DevDate, IFNULL(StoreID, ''), MItemID, IFNULL(MColorID, ''), IFNULL(MSizeID, ''),
               IFNULL(MAbcID, ''), IFNULL(MLotID, ''), IFNULL(LossPer, 0), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(IsWrap, 0),
               IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(ViewF3ID, ''), IFNULL(iRow, 0));
    END IF;
END //

-- The material lines of order MRowID (IsTemp: those staged under the session given as MRowID), with the item's units and the
-- product each serves (FItemID, from its ViewF3ID); iLocked 2 on a material that IM's stock lines took for the order.
CREATE PROCEDURE MM_spOrderM_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT q.RowID, q.MRowID, q.SOMRowID, q.MPMRowID, q.SODRowID, q.DevDate, q.StoreID, q.MItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           q.MColorID, q.MSizeID, q.MAbcID, q.MLotID, q.MLotID AS LotID, IFNULL(l.LotNo, '') AS LotNo, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL(c.UMID2, '') AS UMID2, c.iDecUM1, c.iDecUM2, c.Factor1, q.LossPer, q.QtyUM1, q.QtyUM2, q.IsWrap, q.Remark1, q.Remark2,
           q.ViewF3ID, SUBSTRING_INDEX(q.ViewF3ID, '|', 1) AS FItemID, q.iRow,
           IF(EXISTS (SELECT 1 FROM IM_tblEntryItem i WHERE i.MOMRowID = q.MRowID AND q.MRowID <> '' AND i.ItemID = q.MItemID
                      AND i.ColorID = q.MColorID AND i.SizeID = q.MSizeID), 2, 0) AS iLocked, IFNULL(c.UMID3, '') AS UMID3,
           IFNULL(c.iDecUM3, 0) AS iDecUM3, IFNULL(c.Factor3, 0) AS Factor3, q.QtyUM1 * IFNULL(c.Factor3, 0) AS QtyUM3, '' AS CellHint
      FROM (SELECT m.RowID, m.MRowID, m.SOMRowID, m.MPMRowID, m.SODRowID, m.DevDate, m.StoreID, m.MItemID, m.MColorID, m.MSizeID, m.MAbcID,
                   m.MLotID, m.LossPer, m.QtyUM1, m.QtyUM2, m.IsWrap, m.Remark1, m.Remark2, m.ViewF3ID, m.iRow
              FROM MM_tblOrderM m WHERE NOT IFNULL(IsTemp, 0) AND m.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.MRowID, t.SOMRowID, t.MPMRowID, t.SODRowID, t.DevDate, t.StoreID, t.MItemID, t.MColorID, t.MSizeID, t.MAbcID,
                   t.MLotID, t.LossPer, t.QtyUM1, t.QtyUM2, t.IsWrap, t.Remark1, t.Remark2, t.ViewF3ID, t.iRow
              FROM MM_tmpOrderM t WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.MItemID LEFT JOIN CL_tblItemLot l ON l.LotID = q.MLotID
     ORDER BY q.iRow;
END //

-- The materials of the product lines staged under SessionID: each product's quantity times its norm's materials (with their loss);
-- a packing order (IsWrap) also takes the product itself.
CREATE PROCEDURE MM_spOrderM_Calc(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN IsWrap BOOLEAN, IN IsAdd BOOLEAN)
BEGIN
    SELECT '' AS RowID, IFNULL(MRowID, '') AS MRowID, q.SOMRowID, q.MPMRowID, q.SODRowID, q.DevDate, IFNULL(c.StoreID, '') AS StoreID,
           q.MItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.MColorID, q.MSizeID, '' AS MAbcID, '' AS MLotID, '' AS LotID, '' AS LotNo,
           IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, c.iDecUM1, c.iDecUM2, c.Factor1, q.LossPer, q.QtyUM1, q.QtyUM2,
           q.IsWrap, '' AS Remark1, '' AS Remark2, q.ViewF3ID, SUBSTRING_INDEX(q.ViewF3ID, '|', 1) AS FItemID,
           ROW_NUMBER() OVER (ORDER BY q.iRow, q.nRow) AS iRow, 0 AS iLocked, IFNULL(c.UMID3, '') AS UMID3, IFNULL(c.iDecUM3, 0) AS iDecUM3,
           IFNULL(c.Factor3, 0) AS Factor3, q.QtyUM1 * IFNULL(c.Factor3, 0) AS QtyUM3, '' AS CellHint
      FROM (SELECT t.SOMRowID, t.MPMRowID, t.SODRowID, t.DateTime1 AS DevDate, m.MItemID, m.MColorID, m.MSizeID, m.LossPer,
                   CAST(t.QtyUM1 * m.QtyUM1 * (1 + m.LossPer / 100) AS DECIMAL(18,4)) AS QtyUM1,
                   CAST(t.QtyUM1 * m.QtyUM2 * (1 + m.LossPer / 100) AS DECIMAL(18,4)) AS QtyUM2, m.MItemID = t.FItemID AS IsWrap,
                   t.ViewF3ID, t.iRow, m.iRow AS nRow
              FROM MM_tmpOrderF t JOIN MM_tblNormM m ON m.MRowID = MM_fnNormID(t.FItemID, t.FColorID, t.FSizeID, t.VerID)
             WHERE t.SessionID = SessionID AND t.IsScrap = 0
            UNION ALL
            SELECT t.SOMRowID, t.MPMRowID, t.SODRowID, t.DateTime1, t.FItemID, t.FColorID, t.FSizeID, 0, t.QtyUM1, t.QtyUM2, TRUE, t.ViewF3ID,
                   t.iRow, 0
              FROM MM_tmpOrderF t WHERE IFNULL(IsWrap, 0) AND t.SessionID = SessionID AND t.IsScrap = 0) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.MItemID;
END //

-- The materials order MRowID still holds: issued to it (IM stock lines out with MOMRowID = the order) less returned (lines in) less
-- what its received products took (the order's material quantity times the share of its product received). Rows with some left.
CREATE PROCEDURE MM_spOrderM_Bal(IN MRowID VARCHAR(20))
BEGIN
    SELECT b.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, b.ColorID, b.SizeID, IFNULL(c.UMID1, '') AS UMID, IFNULL(c.UMID1, '') AS UMID1,
           b.QtyIssued, b.QtyUsed, b.QtyIssued - b.QtyUsed AS QtyUM, b.QtyIssued - b.QtyUsed AS QtyUM1
      FROM (SELECT i.ItemID, i.ColorID, i.SizeID, SUM(IF(i.IsInput, -i.QtyUM1, i.QtyUM1)) AS QtyIssued,
                   IFNULL((SELECT SUM(m.QtyUM1 * LEAST(1, IFNULL((SELECT SUM(r.QtyUM1) FROM IM_tblEntryItem r
                                                                   WHERE r.MOMRowID = MRowID AND r.IsInput = 1
                                                                     AND CONCAT(r.ItemID, '|', r.ColorID, '|', r.SizeID) = m.ViewF3ID), 0)
                                                   / NULLIF((SELECT SUM(f.QtyUM1) FROM MM_tblOrderF f
                                                              WHERE f.MRowID = MRowID AND f.IsScrap = 0 AND f.ViewF3ID = m.ViewF3ID), 0)))
                             FROM MM_tblOrderM m WHERE m.MRowID = MRowID AND m.MItemID = i.ItemID AND m.MColorID = i.ColorID
                              AND m.MSizeID = i.SizeID), 0) AS QtyUsed
              FROM IM_tblEntryItem i
             WHERE i.MOMRowID = MRowID
               AND EXISTS (SELECT 1 FROM MM_tblOrderM m WHERE m.MRowID = MRowID AND m.MItemID = i.ItemID AND m.MColorID = i.ColorID
                              AND m.MSizeID = i.SizeID)
             GROUP BY i.ItemID, i.ColorID, i.SizeID) b
      LEFT JOIN CL_tblItemList c ON c.ItemID = b.ItemID
     WHERE b.QtyIssued - b.QtyUsed > 0
     ORDER BY b.ItemID, b.ColorID, b.SizeID;
END //

CREATE PROCEDURE MM_spOrderM_BalM(IN MRowID VARCHAR(20))
BEGIN
    CALL MM_spOrderM_Bal(MRowID);
END //

-- The staged products (SessionID) that take more of a plan (MPMRowID) than it holds of them, allowing MM_tblSetup.OverMO %
-- (OM_tblSetup.OverOO for OO): the plan's quantity less what the other orders (not MRowID) hold of it.
CREATE PROCEDURE MM_spOrderF_Over1(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    DECLARE vPer DECIMAL(18,4) DEFAULT 0;
    IF TransID = 'MO' THEN
        SET vPer = IFNULL((SELECT s.OverMO FROM MM_tblSetup s LIMIT 1), 0);
    ELSE
        SET vPer = IFNULL((SELECT s.OverOO FROM OM_tblSetup s LIMIT 1), 0);
    END IF;
    SELECT q.MPID, q.FItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.FColorID, q.FSizeID, IFNULL(c.UMID1, '') AS UMID1, q.QtyUM1MP,
           q.QtyUM1MO, q.QtyUM1
      FROM (SELECT p.MasterID AS MPID, t.MPMRowID, t.FItemID, t.FColorID, t.FSizeID, SUM(t.QtyUM1) AS QtyUM1,
                   (SELECT IFNULL(SUM(r.QtyUM1), 0) FROM MM_tblMasterR r
                     WHERE r.MRowID = t.MPMRowID AND r.ItemID = t.FItemID AND r.ColorID = t.FColorID AND r.SizeID = t.FSizeID) AS QtyUM1MP,
                   (SELECT IFNULL(SUM(f.QtyUM1), 0) FROM MM_tblOrderF f
                     WHERE f.MPMRowID = t.MPMRowID AND f.FItemID = t.FItemID AND f.FColorID = t.FColorID AND f.FSizeID = t.FSizeID
                       AND f.IsScrap = 0 AND f.MRowID <> IFNULL(MRowID, '')) AS QtyUM1MO
              FROM MM_tmpOrderF t JOIN MM_tblMaster p ON p.MRowID = t.MPMRowID
             WHERE t.SessionID = SessionID AND t.IsScrap = 0
             GROUP BY p.MasterID, t.MPMRowID, t.FItemID, t.FColorID, t.FSizeID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.FItemID
     WHERE q.QtyUM1 + q.QtyUM1MO > q.QtyUM1MP * (1 + vPer / 100);
END //

-- The dates of one saved product line, as AP_frmDevDate gives them.
CREATE PROCEDURE MM_spOrderF_Date(IN RowID VARCHAR(20), IN DateTime1 DATETIME, IN DateTime2 DATETIME, IN UserID VARCHAR(20))
BEGIN
    UPDATE MM_tblOrderF f SET f.DateTime1 = DateTime1, f.DateTime2 = DateTime2 WHERE f.RowID = RowID;
END //

-- The staged product lines (SessionID) with no quantity to make.
CREATE PROCEDURE MM_spOrderF_Limit(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT t.RowID, t.FItemID, IFNULL(c.ItemName1, '') AS ItemName1, t.FColorID, t.FSizeID, IFNULL(c.UMID1, '') AS UMID1, t.QtyUM1
      FROM MM_tmpOrderF t LEFT JOIN CL_tblItemList c ON c.ItemID = t.FItemID
     WHERE t.SessionID = SessionID AND t.IsScrap = 0 AND t.QtyUM1 <= 0
     ORDER BY t.iRow;
END //

-- The same against production/outsourcing requests (MRMRowID): the request line's quantity less what the other orders hold of it.
CREATE PROCEDURE MM_spOrderF_Over2(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    DECLARE vPer DECIMAL(18,4) DEFAULT IF(TransID = 'MO', IFNULL((SELECT s.OverMO FROM MM_tblSetup s LIMIT 1), 0),
                                                          IFNULL((SELECT s.OverOO FROM OM_tblSetup s LIMIT 1), 0));
    SELECT q.MRID, q.FItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.FColorID, q.FSizeID, IFNULL(c.UMID1, '') AS UMID1, q.QtyUM1MR,
           q.QtyUM1MO, q.QtyUM1
      FROM (SELECT h.RequireID AS MRID, t.FItemID, t.FColorID, t.FSizeID, SUM(t.QtyUM1) AS QtyUM1,
                   (SELECT IFNULL(SUM(i.QtyUM1), 0) FROM MM_tblRequireItem i
                     WHERE i.MRowID = t.MRMRowID AND i.FItemID = t.FItemID AND i.FColorID = t.FColorID AND i.FSizeID = t.FSizeID) AS QtyUM1MR,
                   (SELECT IFNULL(SUM(f.QtyUM1), 0) FROM MM_tblOrderF f
                     WHERE f.MRMRowID = t.MRMRowID AND f.FItemID = t.FItemID AND f.FColorID = t.FColorID AND f.FSizeID = t.FSizeID
                       AND f.IsScrap = 0 AND f.MRowID <> IFNULL(MRowID, '')) AS QtyUM1MO
              FROM MM_tmpOrderF t JOIN MM_tblRequire h ON h.MRowID = t.MRMRowID
             WHERE t.SessionID = SessionID AND t.IsScrap = 0
             GROUP BY h.RequireID, t.MRMRowID, t.FItemID, t.FColorID, t.FSizeID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.FItemID
     WHERE q.QtyUM1 + q.QtyUM1MO > q.QtyUM1MR * (1 + vPer / 100);
END //

DELIMITER ;

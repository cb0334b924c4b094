-- Purchase requests (PM_clsRequest, PM_frmRequest, PM_frmRequestTools): header, lines and the lines a save stages under its SessionID.

CREATE TABLE PM_tblRequest (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    RequestID   VARCHAR(30)  NOT NULL DEFAULT '',
    RequestDate DATE         NOT NULL,
    Memo1       VARCHAR(500) NOT NULL DEFAULT '',
    Memo2       VARCHAR(500) NOT NULL DEFAULT '',
    DepartID    VARCHAR(50)  NOT NULL DEFAULT '',
    StaffID     VARCHAR(50)  NOT NULL DEFAULT '',
    ProjID      VARCHAR(50)  NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    TransID     VARCHAR(10)  NOT NULL DEFAULT '',
    DevRequirer VARCHAR(100) NOT NULL DEFAULT '',
    DevShipper  VARCHAR(100) NOT NULL DEFAULT '',
    DevReceiver VARCHAR(100) NOT NULL DEFAULT '',
    DevDriver   VARCHAR(100) NOT NULL DEFAULT '',
    DevAddr     VARCHAR(250) NOT NULL DEFAULT '',
    DevTel      VARCHAR(50)  NOT NULL DEFAULT '',
    DevMobile   VARCHAR(50)  NOT NULL DEFAULT '',
    IsOSS       BOOLEAN      NOT NULL DEFAULT 0,
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iColor      TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (RequestID)
);

CREATE TABLE PM_tblRequestItem (
    RowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL,
    SOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    IPMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    DevDate   DATE          NULL,
    StoreID   VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID     VARCHAR(50)   NOT NULL DEFAULT '',
    MarginPer DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3    DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt   DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1   VARCHAR(4000) NOT NULL DEFAULT '',
    Remark2   VARCHAR(4000) NOT NULL DEFAULT '',
    SignalID  VARCHAR(20)   NOT NULL DEFAULT '',
    ToolsID   VARCHAR(25)   NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    KEY (MRowID)
);

CREATE TABLE PM_tmpRequestItem (
    SessionID VARCHAR(20)   NOT NULL,
    RowID     VARCHAR(20)   NOT NULL,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    IPMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    DevDate   DATE          NULL,
    StoreID   VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID     VARCHAR(50)   NOT NULL DEFAULT '',
    MarginPer DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3    DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt   DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1   VARCHAR(4000) NOT NULL DEFAULT '',
    Remark2   VARCHAR(4000) NOT NULL DEFAULT '',
    SignalID  VARCHAR(20)   NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    IsDel     BOOLEAN       NOT NULL DEFAULT 0,
    PRIMARY KEY (SessionID, RowID)
);

DELIMITER //

-- How far the request is ordered (PR's bar prgPO; the approval's withdraw rule through AP_tblEntryMap.ProgrFn): the QtyUM1 that
-- order lines (PO) take of each line, up to the line's own, in percent of the lines' QtyUM1.
CREATE FUNCTION PM_fnRequestProgr(MRowID VARCHAR(20)) RETURNS DECIMAL(18,2) READS SQL DATA
BEGIN
    RETURN (SELECT IFNULL(100 * SUM(LEAST(i.QtyUM1, IFNULL(x.QtyPO, 0))) / NULLIF(SUM(i.QtyUM1), 0), 0)
              FROM PM_tblRequestItem i
              LEFT JOIN (SELECT o.PRDRowID, SUM(o.QtyUM1) AS QtyPO FROM PM_tblOrderItem o WHERE o.PRDRowID <> '' GROUP BY o.PRDRowID) x
                ON x.PRDRowID = i.RowID
             WHERE i.MRowID = MRowID);
END //

-- How far the request is received (PR's bar prgPR): the QtyUM1 that receipts (PI) take of the order lines made from each line, up to
-- the line's own, in percent of the lines' QtyUM1.
CREATE FUNCTION PM_fnRequestRecv(MRowID VARCHAR(20)) RETURNS DECIMAL(18,2) READS SQL DATA
BEGIN
    RETURN (SELECT IFNULL(100 * SUM(LEAST(i.QtyUM1, IFNULL(x.QtyRec, 0))) / NULLIF(SUM(i.QtyUM1), 0), 0)
              FROM PM_tblRequestItem i
              LEFT JOIN (SELECT o.PRDRowID, SUM(r.QtyUM1) AS QtyRec FROM PM_tblOrderItem o JOIN PM_tblReceiveItem r ON r.PODRowID = o.RowID
                           JOIN GA_tblEntry e ON e.MRowID = r.MRowID WHERE o.PRDRowID <> '' AND e.TransID = 'PI' GROUP BY o.PRDRowID) x
                ON x.PRDRowID = i.RowID
             WHERE i.MRowID = MRowID);
END //

-- A request line's lock (PM_spRequestItem_Load's iLocked): 2 once an order or a comparison (PRDRowID) took it, else 0.
CREATE FUNCTION PM_fnRequestLock(RowID VARCHAR(20)) RETURNS TINYINT READS SQL DATA
BEGIN
    RETURN IF(EXISTS (SELECT 1 FROM PM_tblOrderItem o WHERE o.PRDRowID = RowID)
              OR EXISTS (SELECT 1 FROM PM_tblCompareItem k WHERE k.PRDRowID = RowID), 2, 0);
END //

-- The requests of TransID (all of them for the order or comparison that picks from them) that Where (alias P = request) selects.
CREATE PROCEDURE PM_spRequest_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    DECLARE w TEXT DEFAULT TRIM(IFNULL(`Where`, ''));
    SET @PM_TransID = TransID;
    SET @PM_sql = CONCAT('SELECT P.MRowID, P.RequestID, P.RequestDate, P.Memo1, P.Memo2, P.DepartID, D.ObjectName1 AS DepartName, ',
        'P.StaffID, S.ObjectName1 AS StaffName, P.ProjID, P.BranchID, P.TransID, P.DevRequirer, P.DevShipper, P.DevReceiver, ',
        'P.DevDriver, P.DevAddr, P.DevTel, P.DevMobile, P.IsOSS, P.iApp, P.iClosed, P.iColor, P.CreatorID, P.CreatedDate, ',
        '(SELECT IFNULL(SUM(I.QtyUM1), 0) FROM PM_tblRequestItem I WHERE I.MRowID = P.MRowID) AS QtyUM1, ',
        'PM_fnRequestProgr(P.MRowID) AS ProgrPO, PM_fnRequestRecv(P.MRowID) AS ProgrPR ',
        'FROM PM_tblRequest P LEFT JOIN CL_tblObjectList D ON D.ObjectID = P.DepartID LEFT JOIN CL_tblObjectList S ON S.ObjectID = P.StaffID ',
        IF(w = '', 'WHERE ', CONCAT(IF(UPPER(LEFT(w, 5)) = 'WHERE', w, CONCAT('WHERE ', w)), ' AND ')),
        '(P.TransID = ? OR ? NOT IN (SELECT X.TransID FROM PM_tblRequest X)) ORDER BY P.RequestDate, P.RequestID');
    PREPARE PM_stmt FROM @PM_sql;
    EXECUTE PM_stmt USING @PM_TransID, @PM_TransID;
    DEALLOCATE PREPARE PM_stmt;
END //

-- Adds (iSave 2) or changes a request and replaces its lines with those staged under SessionID (but the blank one); returns MRowID,
-- RequestID, IsReturn.
CREATE PROCEDURE PM_spRequest_Save(IN MRowID VARCHAR(20), IN RequestID VARCHAR(30), IN RequestDate DATE, IN Memo1 VARCHAR(500),
    IN Memo2 VARCHAR(500), IN DepartID VARCHAR(50), IN StaffID VARCHAR(50), IN ProjID VARCHAR(50), IN BranchID VARCHAR(10),
    IN TransID VARCHAR(10), IN DevRequirer VARCHAR(100), IN DevShipper VARCHAR(100), IN DevReceiver VARCHAR(100),
    IN DevDriver VARCHAR(100), IN DevAddr VARCHAR(250), IN DevTel VARCHAR(50), IN DevMobile VARCHAR(50), IN IsOSS BOOLEAN,
    IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN FixedID VARCHAR(30), IN LenNo INT, IN IsFront BOOLEAN,
    IN IsAutoID BOOLEAN, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vNo VARCHAR(30) DEFAULT IFNULL(RequestID, '');
    IF iSave = 2 OR vID = '' THEN
        SET vID = PM_fnNewID();
        IF IFNULL(IsAutoID, 0) THEN
            CALL AD_spTransCode_Get('PM_tblRequest', 'RequestID', TransID, FixedID, LenNo, IsFront, vNo);
        END IF;
        INSERT INTO PM_tblRequest (MRowID, RequestID, RequestDate, CreatorID) VALUES (vID, vNo, RequestDate, IFNULL(CreatorID, ''));
    END IF;
    UPDATE PM_tblRequest p
       SET p.RequestID = vNo, p.RequestDate = RequestDate, p.Memo1 = IFNULL(Memo1, ''), p.Memo2 = IFNULL(Memo2, ''),
           p.DepartID = IFNULL(DepartID, ''), p.StaffID = IFNULL(StaffID, ''), p.ProjID = IFNULL(ProjID, ''),
           p.BranchID = IFNULL(BranchID, ''), p.TransID = IFNULL(TransID, ''), p.DevRequirer = IFNULL(DevRequirer, ''),
           p.DevShipper = IFNULL(DevShipper, ''), p.DevReceiver = IFNULL(DevReceiver, ''), p.DevDriver = IFNULL(DevDriver, ''),
           p.DevAddr = IFNULL(DevAddr, ''), p.DevTel = IFNULL(DevTel, ''), p.DevMobile = IFNULL(DevMobile, ''),
           p.IsOSS = IFNULL(IsOSS, 0), p.iApp = IFNULL(iApp, 3)
     WHERE p.MRowID = vID;
    IF EXISTS (SELECT 1 FROM PM_tmpRequestItem t WHERE t.SessionID = SessionID) THEN
        DELETE i FROM PM_tblRequestItem i
         WHERE i.MRowID = vID AND NOT EXISTS (SELECT 1 FROM PM_tmpRequestItem t WHERE t.SessionID = SessionID AND t.RowID = i.RowID AND t.IsDel = 0
                                                  AND t.ItemID <> '');
        REPLACE INTO PM_tblRequestItem (RowID, MRowID, SOMRowID, MPMRowID, IPMRowID, SODRowID, DevDate, StoreID, ItemID, ColorID,
               SizeID, AbcID, MarginPer, QtyUM1, QtyUM2, QtyUM3, CostUM1, CostAmt, Remark1, Remark2, SignalID, ToolsID, iRow)
        SELECT t.RowID, vID, t.SOMRowID, t.MPMRowID, t.IPMRowID, t.SODRowID, t.DevDate, t.StoreID, t.ItemID, t.ColorID, t.SizeID,
               t.AbcID, t.MarginPer, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.CostUM1, t.CostAmt, t.Remark1, t.Remark2, t.SignalID,
               IFNULL((SELECT o.ToolsID FROM PM_tblRequestItem o WHERE o.RowID = t.RowID), ''), t.iRow
          FROM PM_tmpRequestItem t
         WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.ItemID <> '';
        DELETE t FROM PM_tmpRequestItem t WHERE t.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, vNo AS RequestID, 1 AS IsReturn;
END //

CREATE PROCEDURE PM_spRequest_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM PM_tblRequestItem i WHERE i.MRowID = MRowID;
    DELETE p FROM PM_tblRequest p WHERE p.MRowID = MRowID;
END //

-- One line of the grid, staged under SessionID (RowState Deleted: the line is dropped on save; a new line gets its RowID here).
CREATE PROCEDURE PM_spRequestTmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN SOMRowID VARCHAR(20),
    IN MPMRowID VARCHAR(20), IN IPMRowID VARCHAR(20), IN SODRowID VARCHAR(20), IN DevDate DATETIME, IN StoreID VARCHAR(50),
    IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN AbcID VARCHAR(50), IN MarginPer DECIMAL(18,4),
    IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4), IN CostUM1 DECIMAL(18,4), IN CostAmt DECIMAL(18,4),
    IN Remark1 VARCHAR(4000), IN Remark2 VARCHAR(4000), IN SignalID VARCHAR(20), IN iRow INT, IN RowState VARCHAR(10))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        IF IFNULL(RowID, '') <> '' THEN
            REPLACE INTO PM_tmpRequestItem (SessionID, RowID, IsDel) VALUES (SessionID, RowID, 1);
        END IF;
    ELSE
        REPLACE INTO PM_tmpRequestItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, IPMRowID, SODRowID, DevDate, StoreID, ItemID,
               ColorID, SizeID, AbcID, MarginPer, QtyUM1, QtyUM2, QtyUM3, CostUM1, CostAmt, Remark1, Remark2, SignalID, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', PM_fnNewID(), RowID), IFNULL(MRowID, ''), IFNULL(SOMRowID, ''),
               IFNULL(MPMRowID, ''), IFNULL(IPMRowID, ''), IFNULL(SODRowID, ''), DevDate, IFNULL(StoreID, ''), IFNULL(ItemID, ''),
               IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(AbcID, ''), IFNULL(MarginPer, 0), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0),
               IFNULL(QtyUM3, 0), IFNULL(CostUM1, 0), IFNULL(CostAmt, 0), IFNULL(Remark1, ''), IFNULL(Remark2, ''),
               IFNULL(SignalID, ''), IFNULL(iRow, 0));
    END IF;
END //

-- The lines of request MRowID, or (IsTemp) the lines staged under the SessionID given as MRowID, with the item's units; a line's
-- Deadline is its sales order line's (SODRowID) delivery limit, or none (9999-12-31); iLocked 2 (item fixed, no delete) on a line
-- that an order or a comparison (PRDRowID) took.
CREATE PROCEDURE PM_spRequestItem_Load(IN UserID VARCHAR(20), IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.MRowID, i.SOMRowID, i.MPMRowID, i.IPMRowID, i.SODRowID, IFNULL(so.OrderID, '') AS SOID,
           IFNULL(mp.MasterID, '') AS MPID, IFNULL(ip.MasterID, '') AS IPID, i.DevDate,
           i.StoreID, i.ItemID, c.ItemName1, i.ColorID, i.SizeID, i.AbcID, c.UMID, c.UMID1, c.UMID2, c.UMID3, c.Factor, c.Factor1,
           c.Factor3, c.iDecUM, c.iDecUM1, c.iDecUM2, c.iDecUM3, c.iItem, i.MarginPer, i.QtyUM1, i.QtyUM2, i.QtyUM3, i.QtyUM1 AS QtyUM1RM,
           i.CostUM1, i.CostAmt, i.Remark1, i.Remark2, i.SignalID, i.ToolsID, i.iRow, '' AS FrameID, PM_fnRequestLock(i.RowID) AS iLocked, '' AS ViewI3ID,
           CAST(IFNULL(l.LtdDate, '9999-12-31') AS DATE) AS Deadline
      FROM PM_tblRequestItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID LEFT JOIN SM_tblOrderItem l ON l.RowID = i.SODRowID
      LEFT JOIN SM_tblOrder so ON so.MRowID = i.SOMRowID LEFT JOIN MM_tblMaster mp ON mp.MRowID = i.MPMRowID
      LEFT JOIN IM_tblMaster ip ON ip.MRowID = i.IPMRowID
     WHERE NOT IFNULL(IsTemp, 0) AND i.MRowID = MRowID
    UNION ALL
    SELECT t.RowID, t.MRowID, t.SOMRowID, t.MPMRowID, t.IPMRowID, t.SODRowID, IFNULL(so.OrderID, ''), IFNULL(mp.MasterID, ''),
           IFNULL(ip.MasterID, ''), t.DevDate, t.StoreID, t.ItemID, c.ItemName1,
           t.ColorID, t.SizeID, t.AbcID, c.UMID, c.UMID1, c.UMID2, c.UMID3, c.Factor, c.Factor1, c.Factor3, c.iDecUM, c.iDecUM1,
           c.iDecUM2, c.iDecUM3, c.iItem, t.MarginPer, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.QtyUM1, t.CostUM1, t.CostAmt, t.Remark1,
           t.Remark2, t.SignalID, '', t.iRow, '', PM_fnRequestLock(t.RowID), '', CAST(IFNULL(l.LtdDate, '9999-12-31') AS DATE)
      FROM PM_tmpRequestItem t LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID LEFT JOIN SM_tblOrderItem l ON l.RowID = t.SODRowID
      LEFT JOIN SM_tblOrder so ON so.MRowID = t.SOMRowID LEFT JOIN MM_tblMaster mp ON mp.MRowID = t.MPMRowID
      LEFT JOIN IM_tblMaster ip ON ip.MRowID = t.IPMRowID
     WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID AND t.IsDel = 0
     ORDER BY iRow;
END //

CREATE PROCEDURE PM_spRequestItem_Date(IN RowID VARCHAR(20), IN DevDate DATETIME, IN UserID VARCHAR(20))
BEGIN
    UPDATE PM_tblRequestItem i SET i.DevDate = DevDate WHERE i.RowID = RowID;
END //

-- The staged lines of an item whose quantity is too small to request (none or less); the blank line is none.
CREATE PROCEDURE PM_spRequestItem_Limit(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT t.RowID, t.ItemID, c.ItemName1, t.ColorID, t.SizeID, c.UMID1, t.QtyUM1
      FROM PM_tmpRequestItem t LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID
     WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.ItemID <> '' AND t.QtyUM1 <= 0
     ORDER BY t.iRow;
END //

-- The tools (ToolsID) of each line of request MRowID.
CREATE PROCEDURE PM_spRequestTools_Load(IN MRowID VARCHAR(20))
BEGIN
    SELECT i.RowID, i.ItemID, c.ItemName1, i.ColorID, i.SizeID, c.UMID1, i.QtyUM1, i.ToolsID
      FROM PM_tblRequestItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE i.MRowID = MRowID
     ORDER BY i.iRow;
END //

CREATE PROCEDURE PM_spRequestTools_Save(IN RowID VARCHAR(20), IN ToolsID VARCHAR(25))
BEGIN
    UPDATE PM_tblRequestItem i SET i.ToolsID = IFNULL(ToolsID, '') WHERE i.RowID = RowID;
END //

DELIMITER ;

-- Production/outsourcing requirements (MM_clsRequire; MR MM_frmRequire, OR OM_frmRequire): header, lines and the lines a save
-- stages under its SessionID.

CREATE TABLE MM_tblRequire (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    RequireID   VARCHAR(30)  NOT NULL DEFAULT '',
    RequireDate DATE         NOT NULL,
    Memo1       VARCHAR(500) NOT NULL DEFAULT '',
    Memo2       VARCHAR(500) NOT NULL DEFAULT '',
    StageID     VARCHAR(50)  NOT NULL DEFAULT '',
    ObjectID    VARCHAR(50)  NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    TransID     VARCHAR(10)  NOT NULL DEFAULT '',
    DevShipper  VARCHAR(100) NOT NULL DEFAULT '',
    DevReceiver VARCHAR(100) NOT NULL DEFAULT '',
    DevDriver   VARCHAR(100) NOT NULL DEFAULT '',
    DevAddr     VARCHAR(250) NOT NULL DEFAULT '',
    DevTel      VARCHAR(50)  NOT NULL DEFAULT '',
    DevMobile   VARCHAR(50)  NOT NULL DEFAULT '',
    IsWrap      BOOLEAN      NOT NULL DEFAULT 0,
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iColor      TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iSource     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (RequireID)
);

CREATE TABLE MM_tblRequireItem (
    RowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL,
    SOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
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
    CostUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    VerID     VARCHAR(50)   NOT NULL DEFAULT '',
    MachineID VARCHAR(50)   NOT NULL DEFAULT '',
    DateTime1 DATETIME      NULL,
    DateTime2 DATETIME      NULL,
    WorkHour  DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1   VARCHAR(4000) NOT NULL DEFAULT '',
    Remark2   VARCHAR(4000) NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    KEY (MRowID)
);

CREATE TABLE MM_tmpRequireItem LIKE MM_tblRequireItem;
ALTER TABLE MM_tmpRequireItem DROP PRIMARY KEY, ADD SessionID VARCHAR(20) NOT NULL FIRST, ADD IsDel BOOLEAN NOT NULL DEFAULT 0,
    ADD PRIMARY KEY (SessionID, RowID);

DELIMITER //

-- How far a requirement (MR, OR) is ordered, in percent (0-100): its products that orders (MO, OO) took (MM_tblOrderF.MRMRowID)
-- over its lines.
CREATE FUNCTION MM_fnRequireProgr(MRowID VARCHAR(20)) RETURNS DECIMAL(18,2)
    READS SQL DATA
BEGIN
    RETURN IFNULL(LEAST(100, (SELECT SUM(f.QtyUM1) FROM MM_tblOrderF f WHERE f.MRMRowID = MRowID AND f.IsScrap = 0) * 100
                             / NULLIF((SELECT SUM(i.QtyUM1) FROM MM_tblRequireItem i WHERE i.MRowID = MRowID), 0)), 0);
END //

-- The requirements that Where selects (alias M; A = the user's right of menu TransID on its branch); the lists name the kind (MR, OR) in their Except;
-- ProcPer (MR) and ProgrMR (OR) how far each is ordered (MM_fnRequireProgr).
CREATE PROCEDURE MM_spRequire_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @MM_sql = CONCAT('SELECT M.* FROM (SELECT r.MRowID, r.RequireID, r.RequireDate, r.Memo1, r.Memo2, r.StageID, r.ObjectID, ',
        'IFNULL(o.ObjectName1, '''') AS ObjectName1, r.BranchID, r.TransID, r.DevShipper, r.DevReceiver, r.DevDriver, r.DevAddr, ',
        'r.DevTel, r.DevMobile, r.IsWrap, r.iApp, r.iClosed, r.iColor, r.iSource, MM_fnRequireProgr(r.MRowID) AS ProcPer, MM_fnRequireProgr(r.MRowID) AS ProgrMR, ',
        'DATE_FORMAT(r.RequireDate, ''%Y/%m'') AS PeriodID, r.CreatorID, r.CreatedDate ',
        'FROM MM_tblRequire r LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.ObjectID) M ',
        'LEFT JOIN (SELECT a.BranchID AS aBranchID, a.iSPC FROM AD_tblMenuAllow a WHERE a.UserID = ? AND a.MenuID = ?) A ON A.aBranchID = M.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY M.RequireDate, M.RequireID');
    SET @MM_user = IFNULL(UserID, ''), @MM_trans = IFNULL(TransID, '');
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt USING @MM_user, @MM_trans;
    DEALLOCATE PREPARE MM_stmt;
END //

CREATE PROCEDURE MM_spRequire_Get(IN MRID VARCHAR(30))
BEGIN
    SELECT r.MRowID, r.RequireID, r.RequireDate, r.ObjectID, r.StageID, r.BranchID, r.TransID, r.Memo1, r.IsWrap, r.iApp, r.iClosed
      FROM MM_tblRequire r
     WHERE r.MRowID = MRID OR r.RequireID = MRID
     LIMIT 1;
END //

-- Adds (iSave 2; an empty number with IsAutoID gets the next one on FixedID) or changes a requirement and replaces its lines with those
-- staged under SessionID; returns MRowID, RequireID, IsReturn.
CREATE PROCEDURE MM_spRequire_Save(IN MRowID VARCHAR(20), IN RequireID VARCHAR(30), IN RequireDate DATE, IN Memo1 VARCHAR(500),
    IN Memo2 VARCHAR(500), IN StageID VARCHAR(50), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10),
    IN DevShipper VARCHAR(100), IN DevReceiver VARCHAR(100), IN DevDriver VARCHAR(100), IN DevAddr VARCHAR(250), IN DevTel VARCHAR(50),
    IN DevMobile VARCHAR(50), IN IsWrap BOOLEAN, IN iApp TINYINT, IN iSource TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT,
    IN SessionID VARCHAR(20), IN FixedID VARCHAR(30), IN LenNo INT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vNo VARCHAR(30) DEFAULT IFNULL(RequireID, '');
    IF iSave = 2 OR vID = '' THEN
        SET vID = PM_fnNewID();
        IF IFNULL(IsAutoID, 0) AND vNo = '' THEN
            CALL AD_spTransCode_Get('MM_tblRequire', 'RequireID', TransID, FixedID, LenNo, IsFront, vNo);
        END IF;
        INSERT INTO MM_tblRequire (MRowID, RequireID, RequireDate, CreatorID) VALUES (vID, vNo, RequireDate, IFNULL(CreatorID, ''));
    END IF;
    UPDATE MM_tblRequire r
       SET r.RequireID = vNo, r.RequireDate = RequireDate, r.Memo1 = IFNULL(Memo1, ''), r.Memo2 = IFNULL(Memo2, ''),
           r.StageID = IFNULL(StageID, ''), r.ObjectID = IFNULL(ObjectID, ''), r.BranchID = IFNULL(BranchID, ''),
           r.TransID = IFNULL(TransID, ''), r.DevShipper = IFNULL(DevShipper, ''), r.DevReceiver = IFNULL(DevReceiver, ''),
           r.DevDriver = IFNULL(DevDriver, ''), r.DevAddr = IFNULL(DevAddr, ''), r.DevTel = IFNULL(DevTel, ''),
           r.DevMobile = IFNULL(DevMobile, ''), r.IsWrap = IFNULL(IsWrap, 0), r.iApp = IFNULL(iApp, 3), r.iSource = IFNULL(iSource, 0)
     WHERE r.MRowID = vID;
    IF EXISTS (SELECT 1 FROM MM_tmpRequireItem t WHERE t.SessionID = SessionID) THEN
        DELETE i FROM MM_tblRequireItem i
         WHERE i.MRowID = vID AND NOT EXISTS (SELECT 1 FROM MM_tmpRequireItem t WHERE t.SessionID = SessionID AND t.RowID = i.RowID AND t.IsDel = 0);
        REPLACE INTO MM_tblRequireItem (RowID, MRowID, SOMRowID, MPMRowID, SODRowID, StoreID, FItemID, FColorID, FSizeID, AbcID, LotID,
               MarginPer, QtyUM1, QtyUM2, CostUM1, CostUM2, VerID, MachineID, DateTime1, DateTime2, WorkHour, Remark1, Remark2, iRow)
        SELECT t.RowID, vID, t.SOMRowID, t.MPMRowID, t.SODRowID, t.StoreID, t.FItemID, t.FColorID, t.FSizeID, t.AbcID, t.LotID,
               t.MarginPer, t.QtyUM1, t.QtyUM2, t.CostUM1, t.CostUM2, t.VerID, t.MachineID, t.DateTime1, t.DateTime2, t.WorkHour,
               t.Remark1, t.Remark2, t.iRow
          FROM MM_tmpRequireItem t
         WHERE t.SessionID = SessionID AND t.IsDel = 0;
        DELETE t FROM MM_tmpRequireItem t WHERE t.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, vNo AS RequireID, 1 AS IsReturn;
END //

CREATE PROCEDURE MM_spRequire_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM MM_tblRequireItem i WHERE i.MRowID = MRowID;
    DELETE r FROM MM_tblRequire r WHERE r.MRowID = MRowID;
END //

-- One line of the grid, staged under SessionID (RowState Deleted: the line is dropped on save; a new line gets its RowID here).
CREATE PROCEDURE MM_spRequireItem_Save1(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN SOMRowID VARCHAR(20), IN MPMRowID VARCHAR(20),
    IN SODRowID VARCHAR(20), IN StoreID VARCHAR(50), IN FItemID VARCHAR(50), IN FColorID VARCHAR(50), IN FSizeID VARCHAR(50),
    IN AbcID VARCHAR(50), IN LotID VARCHAR(50), IN MarginPer DECIMAL(18,4), IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4),
    IN CostUM1 DECIMAL(18,4), IN CostUM2 DECIMAL(18,4), IN VerID VARCHAR(50), IN MachineID VARCHAR(50), IN DateTime1 DATETIME,
    IN DateTime2 DATETIME, IN WorkHour DECIMAL(18,4), IN Remark1 VARCHAR(4000), IN Remark2 VARCHAR(4000), IN iRow INT,
    IN RowState VARCHAR(10))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        IF IFNULL(RowID, '') <> '' THEN
            REPLACE INTO MM_tmpRequireItem (SessionID, RowID, MRowID, IsDel) VALUES (SessionID, RowID, '', 1);
        END IF;
    ELSEIF IFNULL(FItemID, '') <> '' THEN
        REPLACE INTO MM_tmpRequireItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, SODRowID, StoreID, FItemID, FColorID, FSizeID, AbcID,
               LotID, MarginPer, QtyUM1, QtyUM2, CostUM1, CostUM2, VerID, MachineID, DateTime1, DateTime2, WorkHour, Remark1, Remark2, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', PM_fnNewID(), RowID), '', IFNULL(SOMRowID, ''), IFNULL(MPMRowID, ''),
               IFNULL(SODRowID, ''), IFNULL(StoreID, ''), FItemID, IFNULL(FColorID, ''), IFNULL(FSizeID, ''), IFNULL(AbcID, ''),
               IFNULL(LotID, ''), IFNULL(MarginPer, 0), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(CostUM1, 0), IFNULL(CostUM2, 0),
               IFNULL(VerID, ''), IFNULL(MachineID, ''), DateTime1, DateTime2, IFNULL(WorkHour, 0), IFNULL(Remark1, ''),
               IFNULL(Remark2, ''), IFNULL(iRow, 0));
    END IF;
END //

-- The lines of requirement MRowID, or (IsTemp) those staged under the SessionID given as MRowID, with the item's units; Deadline is
-- the delivery date of the sales-order line the line comes from (none: no limit), and DevDateSO, which MR checks its due date against,
-- the same date (none: the line's own due date); iLocked 2 on a line whose product an order (MO, OO) took of the requirement.
CREATE PROCEDURE MM_spRequireItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.MRowID, i.SOMRowID, i.MPMRowID, i.SODRowID, i.StoreID, i.FItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           IFNULL(c.StageID, '') AS StageID, i.FColorID, i.FSizeID, i.AbcID, i.LotID, IFNULL(l.LotNo, '') AS LotNo, i.MarginPer,
           IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3, IFNULL(c.Factor1, 1) AS Factor1,
           IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.iDecUM3, 0) AS iDecUM3,
           i.QtyUM1, i.QtyUM2, i.QtyUM1 * IFNULL(c.Factor3, 0) AS QtyUM3, i.CostUM1, i.CostUM2, i.QtyUM1 * i.CostUM1 AS CostAmt,
           i.VerID, i.MachineID, i.DateTime1, i.DateTime2, IFNULL(s.DevDate, '9999-12-31') AS Deadline, IFNULL(s.DevDate, i.DateTime2) AS DevDateSO, i.WorkHour, i.Remark1,
           i.Remark2, i.iRow, '' AS FrameID, IF(EXISTS (SELECT 1 FROM MM_tblOrderF f WHERE f.MRMRowID = i.MRowID AND f.FItemID = i.FItemID
           AND f.FColorID = i.FColorID AND f.FSizeID = i.FSizeID), 2, 0) AS iLocked, '' AS CellHint
      FROM MM_tblRequireItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.FItemID LEFT JOIN CL_tblItemLot l ON l.LotID = i.LotID
      LEFT JOIN SM_tblOrderItem s ON s.RowID = i.SODRowID
     WHERE NOT IFNULL(IsTemp, 0) AND i.MRowID = MRowID
    UNION ALL
    SELECT t.RowID, t.MRowID, t.SOMRowID, t.MPMRowID, t.SODRowID, t.StoreID, t.FItemID, IFNULL(c.ItemName1, ''), IFNULL(c.StageID, ''),
           t.FColorID, t.FSizeID, t.AbcID, t.LotID, IFNULL(l.LotNo, ''), t.MarginPer, IFNULL(c.UMID1, ''), IFNULL(c.UMID2, ''),
           IFNULL(c.UMID3, ''), IFNULL(c.Factor1, 1), IFNULL(c.Factor3, 1), IFNULL(c.iDecUM1, 0), IFNULL(c.iDecUM2, 0), IFNULL(c.iDecUM3, 0),
           t.QtyUM1, t.QtyUM2, t.QtyUM1 * IFNULL(c.Factor3, 0), t.CostUM1, t.CostUM2, t.QtyUM1 * t.CostUM1, t.VerID, t.MachineID,
           t.DateTime1, t.DateTime2, IFNULL(s.DevDate, '9999-12-31'), IFNULL(s.DevDate, t.DateTime2), t.WorkHour, t.Remark1, t.Remark2, t.iRow, '', 0, ''
      FROM MM_tmpRequireItem t LEFT JOIN CL_tblItemList c ON c.ItemID = t.FItemID LEFT JOIN CL_tblItemLot l ON l.LotID = t.LotID
      LEFT JOIN SM_tblOrderItem s ON s.RowID = t.SODRowID
     WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID AND t.IsDel = 0
     ORDER BY iRow;
END //

-- The delivery dates of one saved line, as AP_frmDevDate gives them.
CREATE PROCEDURE MM_spRequireItem_Date(IN RowID VARCHAR(20), IN DateTime1 DATETIME, IN DateTime2 DATETIME, IN UserID VARCHAR(20))
BEGIN
    UPDATE MM_tblRequireItem i SET i.DateTime1 = DateTime1, i.DateTime2 = DateTime2 WHERE i.RowID = RowID;
END //

-- The staged lines with no quantity to make.
CREATE PROCEDURE MM_spRequireItem_Limit(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT t.RowID, t.FItemID, c.ItemName1, t.FColorID, t.FSizeID, c.UMID1, t.QtyUM1
      FROM MM_tmpRequireItem t LEFT JOIN CL_tblItemList c ON c.ItemID = t.FItemID
     WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.QtyUM1 <= 0
     ORDER BY t.iRow;
END //

DELIMITER ;

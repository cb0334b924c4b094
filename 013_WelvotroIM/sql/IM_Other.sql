-- IM's other documents: adjustments (IA, IM_clsAlter: lines out and in, IsImp, kept with the stock lines in IM_tblEntryItem and
-- their share in IM_tblAlterItem), stock counts (IST, IM_clsRecord), confirmations of what vouchers really issued (ID/IU,
-- IM_clsConfirm), stock limits (IML, IM_clsSafetyStock), material plans (IP, IM_clsMaster), cost approvals (IEV, IM_clsEvalute)
-- and the conversion margins of item groups (IMZM, IM_clsMargin).

CREATE TABLE IM_tblAlter (
    MRowID    VARCHAR(20) NOT NULL PRIMARY KEY,
    IEModeID1 VARCHAR(50) NOT NULL DEFAULT '',
    IEModeID2 VARCHAR(50) NOT NULL DEFAULT '',
    iOffset   TINYINT UNSIGNED NOT NULL DEFAULT 0
);
CREATE TABLE IM_tblAlterItem (
    RowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    AlloRatio DECIMAL(18,6) NOT NULL DEFAULT 1,
    OffsetID  VARCHAR(20)   NOT NULL DEFAULT ''
);
CREATE TABLE IM_tmpAlterItem LIKE IM_tmpEntryItem;
ALTER TABLE IM_tmpAlterItem ADD AlloRatio DECIMAL(18,6) NOT NULL DEFAULT 1, ADD OffsetID VARCHAR(20) NOT NULL DEFAULT '';

CREATE TABLE IM_tblRecord (
    MRowID  VARCHAR(20) NOT NULL PRIMARY KEY,
    DocumentID VARCHAR(50) NOT NULL DEFAULT '',
    StoreID VARCHAR(50) NOT NULL DEFAULT ''
);
CREATE TABLE IM_tblRecordItem (
    RowID      VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID     VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID     VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID    VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID     VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID      VARCHAR(50)   NOT NULL DEFAULT '',
    LotID      VARCHAR(50)   NOT NULL DEFAULT '',
    IdentityID VARCHAR(20)   NOT NULL DEFAULT '',
    SOmRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    QtyUM1     DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2     DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3     DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt    DECIMAL(18,4) NOT NULL DEFAULT 0,
    StoreID    VARCHAR(50)   NOT NULL DEFAULT '',
    LocalID    VARCHAR(50)   NOT NULL DEFAULT '',
    IvmAcctID  VARCHAR(50)   NOT NULL DEFAULT '',
    Remark1    VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2    VARCHAR(250)  NOT NULL DEFAULT '',
    IsFixed    BOOLEAN       NOT NULL DEFAULT 0,
    IsScale    BOOLEAN       NOT NULL DEFAULT 0,
    iRow       INT           NOT NULL DEFAULT 0,
    KEY (MRowID)
);
CREATE TABLE IM_tmpRecordItem LIKE IM_tblRecordItem;
ALTER TABLE IM_tmpRecordItem ADD SessionID VARCHAR(20) NOT NULL DEFAULT '' FIRST, ADD IsDel BOOLEAN NOT NULL DEFAULT 0,
    DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

CREATE TABLE IM_tblConfirm (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    EntryID     VARCHAR(50)      NOT NULL DEFAULT '',
    EntryDate   DATE             NULL,
    TransID     VARCHAR(10)      NOT NULL DEFAULT '',
    TransIV     VARCHAR(10)      NOT NULL DEFAULT '',
    StoreID     VARCHAR(50)      NOT NULL DEFAULT '',
    ObjectID    VARCHAR(50)      NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    Memo1       VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)     NOT NULL DEFAULT '',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE IM_tblConfirmItem (
    RowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    IVmRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    IVDRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    ViewI3ID  VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID     VARCHAR(50)   NOT NULL DEFAULT '',
    LotID     VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3    DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt   DECIMAL(18,4) NOT NULL DEFAULT 0,
    StoreID   VARCHAR(50)   NOT NULL DEFAULT '',
    LocalID   VARCHAR(50)   NOT NULL DEFAULT '',
    IvmAcctID VARCHAR(50)   NOT NULL DEFAULT '',
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    IsFixed   BOOLEAN       NOT NULL DEFAULT 0,
    iRow      INT           NOT NULL DEFAULT 0,
    KEY (MRowID), KEY (IVDRowID)
);
CREATE TABLE IM_tmpConfirmItem LIKE IM_tblConfirmItem;
ALTER TABLE IM_tmpConfirmItem ADD SessionID VARCHAR(20) NOT NULL DEFAULT '' FIRST, ADD IsDel BOOLEAN NOT NULL DEFAULT 0,
    DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

CREATE TABLE IM_tblSafetyStock (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    MenuID      VARCHAR(10)      NOT NULL DEFAULT '',
    StoreID     VARCHAR(50)      NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    Date1       DATE             NULL,
    Date2       DATE             NULL,
    Memo1       VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)     NOT NULL DEFAULT '',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);
-- A limit line: an item (ItemID, colour, size) or, ItemID empty, an item group (ItemGrpID).
CREATE TABLE IM_tblSafetyStockItem (
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    ItemGrpID VARCHAR(50)   NOT NULL DEFAULT '',
    UMID      VARCHAR(50)   NOT NULL DEFAULT '',
    MinQty    DECIMAL(18,4) NOT NULL DEFAULT 0,
    MaxQty    DECIMAL(18,4) NOT NULL DEFAULT 0,
    MinAmt    DECIMAL(18,4) NOT NULL DEFAULT 0,
    MaxAmt    DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE IM_tblMaster (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    MasterID    VARCHAR(50)      NOT NULL DEFAULT '',
    MasterDate  DATE             NULL,
    Memo1       VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)     NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    TransID     VARCHAR(10)      NOT NULL DEFAULT '',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE IM_tblMasterItem (
    RowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    DepartID  VARCHAR(50)   NOT NULL DEFAULT '',
    StaffID   VARCHAR(50)   NOT NULL DEFAULT '',
    MachineID VARCHAR(50)   NOT NULL DEFAULT '',
    SpotID    VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    StoreID   VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyBA1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyBA2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    DevDate   DATE          NULL,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    KEY (MRowID)
);
CREATE TABLE IM_tmpMasterItem LIKE IM_tblMasterItem;
ALTER TABLE IM_tmpMasterItem ADD SessionID VARCHAR(20) NOT NULL DEFAULT '' FIRST, ADD IsDel BOOLEAN NOT NULL DEFAULT 0,
    DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

CREATE TABLE IM_tblEvalute (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    PeriodID    VARCHAR(10)      NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    Memo1       VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)     NOT NULL DEFAULT '',
    iData       TINYINT UNSIGNED NOT NULL DEFAULT 1,
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE IM_tblEvaluteItem (
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    CostUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE IM_tblMargin (
    ItemGrpID VARCHAR(50)   NOT NULL PRIMARY KEY,
    Factor2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    Factor3   DECIMAL(18,4) NOT NULL DEFAULT 0,
    FactorQ   DECIMAL(18,4) NOT NULL DEFAULT 0,
    UserID    VARCHAR(20)   NOT NULL DEFAULT ''
);

DELIMITER //

-- ---------------------------------------------------------------- adjustments (IA)
CREATE PROCEDURE IM_spAlter_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @IM_TransID = IFNULL(TransID, 'IA');
    SET @IM_sql = CONCAT('SELECT G.* FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.EntryTime, e.Memo1, e.Memo2, e.ObjectID, ',
        'IFNULL(o.ObjectName1, '''') AS ObjectName1, e.BranchID, e.TransID, e.iData, e.iApp, e.iClosed, e.SysID, ',
        'IFNULL(a.IEModeID1, '''') AS IEModeID1, IFNULL(a.IEModeID2, '''') AS IEModeID2, a.iOffset, ',
        'IFNULL(v.DevReceiver, '''') AS DevReceiver, IFNULL(v.DevAddr, '''') AS DevAddr, IFNULL(v.DevShipper, '''') AS DevShipper, ',
        'IFNULL(v.DevDriver, '''') AS DevDriver, IFNULL(v.DevTel, '''') AS DevTel, IFNULL(v.DevTruckID, '''') AS DevTruckID, ',
        'IFNULL(v.DevWeigh, '''') AS DevWeigh, DATE_FORMAT(e.DocumentDate, ''%Y/%m'') AS PeriodID, 0 AS Inherited, e.CreatorID, e.CreatedDate ',
        'FROM GA_tblEntry e JOIN IM_tblAlter a ON a.MRowID = e.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID ',
        'LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = '''' WHERE e.TransID = ?) G ',
        IFNULL(`Where`, ''), ' ORDER BY G.DocumentDate, G.DocumentID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt USING @IM_TransID;
    DEALLOCATE PREPARE IM_stmt;
END //

-- Adds or changes an adjustment; its delivery data staged under SessionID goes on it and its lines staged there become its stock
-- lines (IsImp: in, else out).
CREATE PROCEDURE IM_spAlter_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN EntryTime DATETIME,
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10),
    IN IEModeID1 VARCHAR(50), IN IEModeID2 VARCHAR(50), IN SysID VARCHAR(20), IN iOffset TINYINT, IN iData TINYINT, IN iApp TINYINT,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN,
    IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(50) DEFAULT IFNULL(DocumentID, '');
    IF vDoc = '' AND IFNULL(IsAutoID, 0) THEN SET vDoc = IM_fnNextID(TransID, FixedID, LenNo, IsFront); END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO GA_tblEntry (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE GA_tblEntry e
       SET e.DocumentID = vDoc, e.DocumentDate = DocumentDate, e.EntryTime = IFNULL(EntryTime, NOW()), e.Memo1 = IFNULL(Memo1, ''),
           e.Memo2 = IFNULL(Memo2, ''), e.ObjectID = IFNULL(ObjectID, ''), e.BranchID = IFNULL(BranchID, ''), e.TransID = IFNULL(TransID, 'IA'),
           e.iData = IFNULL(iData, 1), e.iApp = IFNULL(iApp, 3), e.SysID = IFNULL(SysID, '')
     WHERE e.MRowID = vID;
    REPLACE INTO IM_tblAlter (MRowID, IEModeID1, IEModeID2, iOffset) VALUES (vID, IFNULL(IEModeID1, ''), IFNULL(IEModeID2, ''), IFNULL(iOffset, 0));
    IF EXISTS (SELECT 1 FROM GA_tblEntryDev v WHERE v.SessionID = SessionID) THEN
        DELETE v FROM GA_tblEntryDev v WHERE v.MRowID = vID AND v.SessionID = '';
        UPDATE GA_tblEntryDev v SET v.MRowID = vID, v.SessionID = '' WHERE v.SessionID = SessionID;
    END IF;
    IF EXISTS (SELECT 1 FROM IM_tmpAlterItem t WHERE t.SessionID = SessionID) THEN
        DELETE a FROM IM_tblAlterItem a JOIN IM_tblEntryItem i ON i.RowID = a.RowID WHERE i.MRowID = vID;
        DELETE i FROM IM_tblEntryItem i WHERE i.MRowID = vID;
        INSERT INTO IM_tblEntryItem (RowID, MRowID, SOMRowID, IRSRowID, ItemID, ColorID, SizeID, AbcID, LotID, QtyUM1, QtyUM2, QtyUM3, CostAmt,
               StoreID, LocalID, IvmAcctID, OffAcctID, ProjID, JobID, CostID, MachineID, SpotID, Remark1, Remark2, IsFixed, IsImp, IsScale,
               IdentityID, RdRowID, IsInput, iRow)
        SELECT t.RowID, vID, t.SOMRowID, t.IRSRowID, t.ItemID, t.ColorID, t.SizeID, t.AbcID, t.LotID, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.CostAmt,
               t.StoreID, t.LocalID, t.IvmAcctID, t.OffAcctID, t.ProjID, t.JobID, t.CostID, t.MachineID, t.SpotID, t.Remark1, t.Remark2, t.IsFixed,
               t.IsImp, t.IsScale, t.IdentityID, t.RdRowID, t.IsImp, t.iRow
          FROM IM_tmpAlterItem t WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.ItemID <> '';
        INSERT INTO IM_tblAlterItem (RowID, AlloRatio, OffsetID)
        SELECT t.RowID, t.AlloRatio, t.OffsetID FROM IM_tmpAlterItem t WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.ItemID <> '';
        DELETE t FROM IM_tmpAlterItem t WHERE t.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, vDoc AS DocumentID, TRUE AS IsReturn;
END //

CREATE PROCEDURE IM_spAlter_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN LoginID VARCHAR(20))
BEGIN
    DELETE a FROM IM_tblAlterItem a JOIN IM_tblEntryItem i ON i.RowID = a.RowID WHERE i.MRowID = MRowID;
    DELETE i FROM IM_tblEntryItem i WHERE i.MRowID = MRowID;
    DELETE a FROM IM_tblAlter a WHERE a.MRowID = MRowID;
    CALL GA_spEntry_Del(MRowID);
END //

-- The header of the issue (ISID) or receipt (IRID) requisition that an adjustment carries out.
CREATE PROCEDURE IM_spAlter_Info(IN ISID VARCHAR(20), IN IRID VARCHAR(20))
BEGIN
    SELECT e.ObjectID, IF(IFNULL(ISID, '') <> '', q.IEModeID, '') AS IEmodeID1, IF(IFNULL(ISID, '') = '', q.IEModeID, '') AS IEmodeID2,
           e.Memo1, e.Memo2
      FROM GA_tblEntry e JOIN IM_tblRequire q ON q.MRowID = e.MRowID
     WHERE e.MRowID = IF(IFNULL(ISID, '') <> '', ISID, IRID);
END //

CREATE PROCEDURE IM_spAlterTmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN IRSRowID VARCHAR(20),
    IN SOmRowID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN AbcID VARCHAR(50), IN LotID VARCHAR(50),
    IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4), IN CostAmt DECIMAL(18,4), IN StoreID VARCHAR(50),
    IN LocalID VARCHAR(50), IN IvmAcctID VARCHAR(50), IN OffAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50),
    IN CostID VARCHAR(50), IN MachineID VARCHAR(50), IN SpotID VARCHAR(50), IN IdentityID VARCHAR(20), IN RdRowID VARCHAR(20),
    IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN AlloRatio DECIMAL(18,6), IN OffsetID VARCHAR(20), IN IsScale BOOLEAN,
    IN IsFixed BOOLEAN, IN IsImp BOOLEAN, IN iRow INT, IN RowState VARCHAR(10))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        IF IFNULL(RowID, '') <> '' THEN REPLACE INTO IM_tmpAlterItem (SessionID, RowID, IsDel) VALUES (SessionID, RowID, 1); END IF;
    ELSE
        REPLACE INTO IM_tmpAlterItem (SessionID, RowID, MRowID, IRSRowID, SOMRowID, ItemID, ColorID, SizeID, AbcID, LotID, QtyUM1, QtyUM2, QtyUM3,
               CostAmt, StoreID, LocalID, IvmAcctID, OffAcctID, ProjID, JobID, CostID, MachineID, SpotID, IdentityID, RdRowID, Remark1, Remark2,
               AlloRatio, OffsetID, IsScale, IsFixed, IsImp, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), IFNULL(MRowID, ''), IFNULL(IRSRowID, ''),
               IFNULL(SOmRowID, ''), IFNULL(ItemID, ''), IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(AbcID, ''), IFNULL(LotID, ''),
               IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(QtyUM3, 0), IFNULL(CostAmt, 0), IFNULL(StoreID, ''), IFNULL(LocalID, ''),
               IFNULL(IvmAcctID, ''), IFNULL(OffAcctID, ''), IFNULL(ProjID, ''), IFNULL(JobID, ''), IFNULL(CostID, ''), IFNULL(MachineID, ''),
               IFNULL(SpotID, ''), IFNULL(IdentityID, ''), IFNULL(RdRowID, ''), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(AlloRatio, 1),
               IFNULL(OffsetID, ''), IFNULL(IsScale, 0), IFNULL(IsFixed, 0), IFNULL(IsImp, 0), IFNULL(iRow, 0));
    END IF;
END //

-- The select list of adjustment lines q (From with one ? for Arg) with their items.
CREATE PROCEDURE IM_spAlterItem_Out(IN `From` TEXT, IN Arg VARCHAR(50))
BEGIN
    SET @IM_arg = Arg;
    SET @IM_sql = CONCAT('SELECT q.RowID, q.MRowID, q.IRSRowID, q.SOMRowID AS SOmRowID, q.ItemID, q.ColorID, q.SizeID, q.AbcID, q.LotID, q.QtyUM1, ',
        'q.QtyUM2, q.QtyUM3, q.CostAmt, q.StoreID, q.LocalID, q.IvmAcctID, q.OffAcctID, q.ProjID, q.JobID, q.CostID, q.MachineID, q.SpotID, ',
        'q.IdentityID, q.RdRowID, q.Remark1, q.Remark2, q.AlloRatio, q.OffsetID, q.IsScale, q.IsFixed, q.IsImp, q.iRow, ',
        'IFNULL(l.LotNo, '''') AS LotNo, IF(q.QtyUM1 = 0, 0, q.CostAmt / q.QtyUM1) AS CostUM1, IF(q.QtyUM2 = 0, 0, q.CostAmt / q.QtyUM2) AS CostUM2, ',
        'IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2, IFNULL(c.UMID3, '''') AS UMID3, ',
        'IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.iDecUM1, 2) AS iDecUM1, IFNULL(c.iDecUM2, 2) AS iDecUM2, ',
        'IFNULL(c.iDecUM3, 2) AS iDecUM3, IFNULL(c.IsLotSeri, 0) AS IsLotSeri, ',
        'IF(EXISTS (SELECT 1 FROM IM_tblConfirmItem f WHERE f.IVDRowID = q.RowID), 2, 0) AS iLocked, '''' AS CellHint, '''' AS RSID, IFNULL(so.OrderID, '''') AS SOID ', ' FROM (SELECT q.* ', `From`, ') q',
        ' LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID LEFT JOIN CL_tblItemLot l ON l.LotID = q.LotID LEFT JOIN SM_tblOrder so ON so.MRowID = q.SOMRowID ORDER BY q.IsImp, q.iRow');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt USING @IM_arg;
    DEALLOCATE PREPARE IM_stmt;
END //

CREATE PROCEDURE IM_spAlterItem_Load(IN UserID VARCHAR(20), IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    IF IFNULL(IsTemp, 0) THEN
        CALL IM_spAlterItem_Out('FROM IM_tmpAlterItem q WHERE q.SessionID = ? AND q.IsDel = 0', MRowID);
    ELSE
        CALL IM_spAlterItem_Out('FROM (SELECT i.*, IFNULL(a.AlloRatio, 1) AS AlloRatio, IFNULL(a.OffsetID, '''') AS OffsetID FROM IM_tblEntryItem i LEFT JOIN IM_tblAlterItem a ON a.RowID = i.RowID) q WHERE q.MRowID = ?', MRowID);
    END IF;
END //

-- The lines of the requisitions (TransRQ IS: out, IR: in) picked under SessionID (or what is left of those of the one whose number
-- was typed in the box, handed on as SessionID with IsLoad), as adjustment lines.
CREATE PROCEDURE IM_spAlterItem_GRS(IN SessionID VARCHAR(20), IN TransRQ VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttAlt;
    CREATE TEMPORARY TABLE IM_ttAlt AS
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, r.RowID AS IRSRowID, r.SOMRowID, r.ItemID, r.ColorID, r.SizeID, r.AbcID,
           r.LotID, IF(k.dRowID IS NOT NULL, k.QtyUM1, r.QtyUM1 - IM_fnQtyRS(r.RowID)) AS QtyUM1, IF(k.dRowID IS NOT NULL, k.QtyUM2, r.QtyUM2) AS QtyUM2,
           IF(k.dRowID IS NOT NULL, k.QtyUM3, r.QtyUM3) AS QtyUM3, CAST(0 AS DECIMAL(18,4)) AS CostAmt, r.StoreID, r.LocalID, '' AS IvmAcctID,
           '' AS OffAcctID, '' AS ProjID, '' AS JobID, '' AS CostID, r.MachineID, '' AS SpotID, '' AS IdentityID, '' AS RdRowID, r.Remark1,
           r.Remark2, CAST(1 AS DECIMAL(18,6)) AS AlloRatio, '1' AS OffsetID, FALSE AS IsScale, FALSE AS IsFixed, IFNULL(TransRQ, '') = 'IR' AS IsImp,
           r.iRow, r.RowID AS dRowID, e.DocumentID
      FROM IM_tblRequireItem r JOIN GA_tblEntry e ON e.MRowID = r.MRowID
      LEFT JOIN CZ_tblItemList k ON k.SessionID = SessionID AND k.dRowID = r.RowID
     WHERE (IFNULL(IsLoad, 0) AND (k.dRowID IS NOT NULL OR e.DocumentID = SessionID))
        OR (NOT IFNULL(IsLoad, 0) AND EXISTS (SELECT 1 FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID AND s.MRowID = r.MRowID));
    CALL IM_spAlterItem_Out('FROM (SELECT t.*, t.dRowID AS x FROM IM_ttAlt t WHERE t.QtyUM1 > 0 OR ? = ''x'') q', '');
    DROP TEMPORARY TABLE IF EXISTS IM_ttAlt;
END //

-- The lines of the identity labels scanned under SessionID (SS_frmIdentityRget: SS_tmpIdentity), as lines in (IsImp) or out.
CREATE PROCEDURE IM_spAlterItem_GSS(IN SessionID VARCHAR(20), IN IsImp BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttAltS;
    CREATE TEMPORARY TABLE IM_ttAltS LIKE IM_tmpAlterItem;
    INSERT INTO IM_ttAltS (SessionID, RowID, SOMRowID, ItemID, AbcID, QtyUM1, QtyUM2, QtyUM3, StoreID, LocalID, IvmAcctID, IsScale, IsImp,
           IdentityID, RdRowID, iRow)
    SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), s.SOmRowID, l.ItemID, s.AbcID, s.QtyUM1, s.QtyUM2, s.QtyUM3, s.StoreID, s.LocalID,
           IF(s.IvmAcctID = '', IFNULL(c.IvmAcctID, ''), s.IvmAcctID), 1, IFNULL(IsImp, 0), s.IdentityID, s.RdRowID,
           ROW_NUMBER() OVER (ORDER BY s.CreatedDate, s.IdentityID)
      FROM SS_tmpIdentity s JOIN SS_tblIdentityList l ON l.IdentityID = s.IdentityID LEFT JOIN CL_tblItemList c ON c.ItemID = l.ItemID
     WHERE s.SessionID = SessionID;
    CALL IM_spAlterItem_Out('FROM IM_ttAltS q WHERE q.SessionID = ?', SessionID);
    DROP TEMPORARY TABLE IF EXISTS IM_ttAltS;
END //

CREATE PROCEDURE IM_spAlterItem_IHR(IN DataID VARCHAR(20), IN EntryID VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttAlt;
    CREATE TEMPORARY TABLE IM_ttAlt AS
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, i.IRSRowID, i.SOMRowID, i.ItemID, i.ColorID, i.SizeID, i.AbcID, i.LotID,
           i.QtyUM1, i.QtyUM2, i.QtyUM3, i.CostAmt, i.StoreID, i.LocalID, i.IvmAcctID, i.OffAcctID, i.ProjID, i.JobID, i.CostID, i.MachineID,
           i.SpotID, i.IdentityID, i.RdRowID, i.Remark1, i.Remark2, IFNULL(a.AlloRatio, 1) AS AlloRatio, IFNULL(a.OffsetID, '1') AS OffsetID,
           i.IsScale, i.IsFixed, i.IsInput AS IsImp, i.iRow
      FROM IM_tblEntryItem i LEFT JOIN IM_tblAlterItem a ON a.RowID = i.RowID WHERE i.MRowID = DataID;
    CALL IM_spAlterItem_Out('FROM IM_ttAlt q WHERE ? = ''''', '');
    DROP TEMPORARY TABLE IF EXISTS IM_ttAlt;
END //

CREATE PROCEDURE IM_spAlterItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @IM_sql = CONCAT('SELECT s.*, IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2 FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_IM_tmpAlterItem'), '`', '``'), '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt;
    DEALLOCATE PREPARE IM_stmt;
END //

-- The staged lines that carry out more than is left of their requisition line.
CREATE PROCEDURE IM_spAlterItem_Limit(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT t.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, r.QtyUM1 AS QtyRS, t.QtyUM1
      FROM IM_tmpAlterItem t JOIN IM_tblRequireItem r ON r.RowID = t.IRSRowID LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID
     WHERE t.SessionID = SessionID AND t.IsDel = 0
       AND t.QtyUM1 + IFNULL((SELECT SUM(i.QtyUM1) FROM IM_tblEntryItem i WHERE i.IRSRowID = r.RowID AND i.MRowID <> IFNULL(MRowID, '')), 0) > r.QtyUM1;
END //

-- ---------------------------------------------------------------- stock counts (IST)
CREATE PROCEDURE IM_spRecord_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @IM_TransID = IFNULL(TransID, 'IST');
    SET @IM_sql = CONCAT('SELECT G.* FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.EntryTime, e.Memo1, e.Memo2, e.ObjectID, ',
        'IFNULL(o.ObjectName1, '''') AS ObjectName1, r.StoreID, e.BranchID, e.TransID, e.iData, e.iApp, e.iClosed, ',
        'DATE_FORMAT(e.DocumentDate, ''%Y/%m'') AS PeriodID, e.CreatorID, e.CreatedDate ',
        'FROM GA_tblEntry e JOIN IM_tblRecord r ON r.MRowID = e.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID ',
        'WHERE e.TransID = ?) G ', IFNULL(`Where`, ''), ' ORDER BY G.DocumentDate, G.DocumentID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt USING @IM_TransID;
    DEALLOCATE PREPARE IM_stmt;
END //

CREATE PROCEDURE IM_spRecord_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN EntryTime DATETIME,
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN StoreID VARCHAR(50), IN BranchID VARCHAR(10), IN iData TINYINT,
    IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(50) DEFAULT IFNULL(DocumentID, '');
    IF vDoc = '' THEN SET vDoc = IM_fnNextID('IST', 'KK', 4, 0); END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO GA_tblEntry (MRowID, CreatorID, TransID) VALUES (vID, IFNULL(CreatorID, ''), 'IST');
    END IF;
    UPDATE GA_tblEntry e
       SET e.DocumentID = vDoc, e.DocumentDate = DocumentDate, e.EntryTime = IFNULL(EntryTime, NOW()), e.Memo1 = IFNULL(Memo1, ''),
           e.Memo2 = IFNULL(Memo2, ''), e.ObjectID = IFNULL(ObjectID, ''), e.BranchID = IFNULL(BranchID, ''), e.iData = IFNULL(iData, 1),
           e.iApp = IFNULL(iApp, 3)
     WHERE e.MRowID = vID;
    REPLACE INTO IM_tblRecord (MRowID, DocumentID, StoreID) VALUES (vID, vDoc, IFNULL(StoreID, ''));
    IF EXISTS (SELECT 1 FROM IM_tmpRecordItem t WHERE t.SessionID = SessionID) THEN
        DELETE i FROM IM_tblRecordItem i
         WHERE i.MRowID = vID AND NOT EXISTS (SELECT 1 FROM IM_tmpRecordItem t WHERE t.SessionID = SessionID AND t.RowID = i.RowID AND t.IsDel = 0);
        REPLACE INTO IM_tblRecordItem (RowID, MRowID, ItemID, ColorID, SizeID, AbcID, LotID, IdentityID, SOmRowID, QtyUM1, QtyUM2, QtyUM3, CostAmt,
               StoreID, LocalID, IvmAcctID, Remark1, Remark2, IsFixed, IsScale, iRow)
        SELECT t.RowID, vID, t.ItemID, t.ColorID, t.SizeID, t.AbcID, t.LotID, t.IdentityID, t.SOmRowID, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.CostAmt,
               IF(t.StoreID = '', IFNULL(StoreID, ''), t.StoreID), t.LocalID, t.IvmAcctID, t.Remark1, t.Remark2, t.IsFixed, t.IsScale, t.iRow
          FROM IM_tmpRecordItem t WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.ItemID <> '';
        DELETE t FROM IM_tmpRecordItem t WHERE t.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, vDoc AS DocumentID, TRUE AS IsReturn;
END //

CREATE PROCEDURE IM_spRecord_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM IM_tblRecordItem i WHERE i.MRowID = MRowID;
    DELETE r FROM IM_tblRecord r WHERE r.MRowID = MRowID;
    DELETE e FROM GA_tblEntry e WHERE e.MRowID = MRowID;
END //

CREATE PROCEDURE IM_spRecordItem_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50),
    IN SizeID VARCHAR(50), IN AbcID VARCHAR(50), IN LotID VARCHAR(50), IN IdentityID VARCHAR(20), IN SOmRowID VARCHAR(20),
    IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4), IN CostAmt DECIMAL(18,4), IN StoreID VARCHAR(50),
    IN LocalID VARCHAR(50), IN IvmAcctID VARCHAR(50), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN IsFixed BOOLEAN, IN IsScale BOOLEAN,
    IN iRow INT, IN RowState VARCHAR(10))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        IF IFNULL(RowID, '') <> '' THEN REPLACE INTO IM_tmpRecordItem (SessionID, RowID, IsDel) VALUES (SessionID, RowID, 1); END IF;
    ELSE
        REPLACE INTO IM_tmpRecordItem (SessionID, RowID, ItemID, ColorID, SizeID, AbcID, LotID, IdentityID, SOmRowID, QtyUM1, QtyUM2, QtyUM3,
               CostAmt, StoreID, LocalID, IvmAcctID, Remark1, Remark2, IsFixed, IsScale, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), IFNULL(ItemID, ''), IFNULL(ColorID, ''),
               IFNULL(SizeID, ''), IFNULL(AbcID, ''), IFNULL(LotID, ''), IFNULL(IdentityID, ''), IFNULL(SOmRowID, ''), IFNULL(QtyUM1, 0),
               IFNULL(QtyUM2, 0), IFNULL(QtyUM3, 0), IFNULL(CostAmt, 0), IFNULL(StoreID, ''), IFNULL(LocalID, ''), IFNULL(IvmAcctID, ''),
               IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(IsFixed, 0), IFNULL(IsScale, 0), IFNULL(iRow, 0));
    END IF;
END //

-- The counted lines with their item, the stock on the books at the count's date (QtyBal1) and the difference (QtyDif1).
CREATE PROCEDURE IM_spRecordItem_Out(IN `From` TEXT, IN Arg VARCHAR(50))
BEGIN
    SET @IM_arg = Arg;
    SET @IM_sql = CONCAT('SELECT q.RowID, q.ItemID, q.ColorID, q.SizeID, q.AbcID, q.LotID, q.IdentityID, q.SOmRowID, q.QtyUM1, q.QtyUM2, q.QtyUM3, ',
        'q.CostAmt, q.StoreID, q.LocalID, q.IvmAcctID, q.Remark1, q.Remark2, q.IsFixed, q.IsScale, q.iRow, IFNULL(l.LotNo, '''') AS LotNo, ',
        'IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2, IFNULL(c.UMID3, '''') AS UMID3, ',
        'IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.iDecUM1, 2) AS iDecUM1, IFNULL(c.iDecUM2, 2) AS iDecUM2, ',
        'IFNULL(c.iDecUM3, 2) AS iDecUM3, IFNULL(c.IsLotSeri, 0) AS IsLotSeri, IFNULL(c.IsColor, 0) AS IsColor, IFNULL(c.IsSize, 0) AS IsSize, ',
        'IFNULL(c.IsAbc, 0) AS IsAbc, IM_fnQtyBal(q.ItemID, q.ColorID, q.SizeID, q.StoreID, '''', 1) AS QtyBal1, ',
        'q.QtyUM1 - IM_fnQtyBal(q.ItemID, q.ColorID, q.SizeID, q.StoreID, '''', 1) AS QtyDif1, '''' AS CellHint, IFNULL(so.OrderID, '''') AS SOID ', ' FROM (SELECT q.* ', `From`, ') q',
        ' LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID LEFT JOIN CL_tblItemLot l ON l.LotID = q.LotID LEFT JOIN SM_tblOrder so ON so.MRowID = q.SOMRowID ORDER BY q.iRow');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt USING @IM_arg;
    DEALLOCATE PREPARE IM_stmt;
END //

CREATE PROCEDURE IM_spRecordItem_Load(IN MRowID VARCHAR(20), IN IsTmp BOOLEAN)
BEGIN
    IF IFNULL(IsTmp, 0) THEN
        CALL IM_spRecordItem_Out('FROM IM_tmpRecordItem q WHERE q.SessionID = ? AND q.IsDel = 0', MRowID);
    ELSE
        CALL IM_spRecordItem_Out('FROM IM_tblRecordItem q WHERE q.MRowID = ?', MRowID);
    END IF;
END //

-- The lines of the identity labels counted under SessionID (SS_frmIdentityRec: SS_tmpIdentity), in the store each was scanned into.
CREATE PROCEDURE IM_spRecordItem_GSS(IN SessionID VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttRecS;
    CREATE TEMPORARY TABLE IM_ttRecS LIKE IM_tmpRecordItem;
    INSERT INTO IM_ttRecS (SessionID, RowID, ItemID, AbcID, IdentityID, SOmRowID, QtyUM1, QtyUM2, QtyUM3, StoreID, LocalID, IvmAcctID, IsScale, iRow)
    SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), l.ItemID, s.AbcID, s.IdentityID, s.SOmRowID, s.QtyUM1, s.QtyUM2, s.QtyUM3, s.StoreID,
           s.LocalID, IF(s.IvmAcctID = '', IFNULL(c.IvmAcctID, ''), s.IvmAcctID), 1, ROW_NUMBER() OVER (ORDER BY s.CreatedDate, s.IdentityID)
      FROM SS_tmpIdentity s JOIN SS_tblIdentityList l ON l.IdentityID = s.IdentityID LEFT JOIN CL_tblItemList c ON c.ItemID = l.ItemID
     WHERE s.SessionID = SessionID;
    CALL IM_spRecordItem_Out('FROM IM_ttRecS q WHERE q.SessionID = ?', SessionID);
    DROP TEMPORARY TABLE IF EXISTS IM_ttRecS;
END //

CREATE PROCEDURE IM_spRecordItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @IM_sql = CONCAT('SELECT s.*, IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2 FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_IM_tmpRecordItem'), '`', '``'), '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt;
    DEALLOCATE PREPARE IM_stmt;
END //

-- The items in store StoreID (every store when empty) on the books at Date2, as lines to count (quantity and value).
CREATE PROCEDURE IM_spRecordItem_Bal(IN StoreID VARCHAR(50), IN Date2 DATE, IN iData TINYINT, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, b.ItemID, b.ColorID, b.SizeID, b.AbcID, b.LotID, '' AS IdentityID, '' AS SOmRowID, '' AS SOID,
           b.QtyUM1, b.QtyUM2, b.QtyUM3, b.CostAmt, b.StoreID, '' AS LocalID, b.IvmAcctID, '' AS Remark1, '' AS Remark2, FALSE AS IsFixed,
           FALSE AS IsScale, 0 AS iRow, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2,
           IFNULL(c.UMID3, '') AS UMID3, IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, IFNULL(t.LotNo, '') AS LotNo
      FROM (SELECT i.ItemID, i.ColorID, i.SizeID, i.AbcID, i.LotID, i.StoreID, i.IvmAcctID, SUM(IF(i.IsInput, 1, -1) * i.QtyUM1) AS QtyUM1,
                   SUM(IF(i.IsInput, 1, -1) * i.QtyUM2) AS QtyUM2, SUM(IF(i.IsInput, 1, -1) * i.QtyUM3) AS QtyUM3,
                   SUM(IF(i.IsInput, 1, -1) * i.CostAmt) AS CostAmt
              FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
             WHERE e.DocumentDate <= IFNULL(Date2, CURDATE()) AND (IFNULL(StoreID, '') = '' OR i.StoreID = StoreID)
             GROUP BY i.ItemID, i.ColorID, i.SizeID, i.AbcID, i.LotID, i.StoreID, i.IvmAcctID) b
      LEFT JOIN CL_tblItemList c ON c.ItemID = b.ItemID LEFT JOIN CL_tblItemLot t ON t.LotID = b.LotID
     WHERE b.QtyUM1 <> 0 OR b.CostAmt <> 0
     ORDER BY b.StoreID, b.ItemID;
END //

-- ---------------------------------------------------------------- confirmations (ID, IU)
CREATE PROCEDURE IM_spConfirm_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @IM_TransID = TransID;
    SET @IM_sql = CONCAT('SELECT G.* FROM (SELECT c.MRowID, c.EntryID, c.EntryDate, c.EntryID AS DocumentID, c.EntryDate AS DocumentDate, c.TransID, ',
        'c.TransIV, c.StoreID, c.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, c.BranchID, c.Memo1, c.Memo2, c.iApp, c.iClosed, ',
        'DATE_FORMAT(c.EntryDate, ''%Y/%m'') AS PeriodID, c.CreatorID, c.CreatedDate ',
        'FROM IM_tblConfirm c LEFT JOIN CL_tblObjectList o ON o.ObjectID = c.ObjectID WHERE c.TransID = ?) G ',
        IFNULL(`Where`, ''), ' ORDER BY G.EntryDate, G.EntryID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt USING @IM_TransID;
    DEALLOCATE PREPARE IM_stmt;
END //

CREATE PROCEDURE IM_spConfirm_Get(IN EntryID VARCHAR(50))
BEGIN
    SELECT c.* FROM IM_tblConfirm c WHERE c.EntryID = EntryID;
END //

CREATE PROCEDURE IM_spConfirm_Save(IN MRowID VARCHAR(20), IN EntryID VARCHAR(50), IN EntryDate DATE, IN TransID VARCHAR(10),
    IN TransIV VARCHAR(10), IN StoreID VARCHAR(50), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN FixedID VARCHAR(50), IN LenNo TINYINT,
    IN IsFront BOOLEAN, IN IsAutoID BOOLEAN, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(50) DEFAULT IFNULL(EntryID, '');
    DECLARE vLen TINYINT DEFAULT IF(IFNULL(LenNo, 0) = 0, 4, LenNo);
    IF vDoc = '' THEN
        SET vDoc = CONCAT(IFNULL(FixedID, ''), LPAD(IFNULL((SELECT MAX(CAST(RIGHT(c.EntryID, vLen) AS UNSIGNED)) FROM IM_tblConfirm c
                   WHERE c.TransID = TransID AND c.EntryID LIKE CONCAT(IFNULL(FixedID, ''), '%')), 0) + 1, vLen, '0'));
    END IF;
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    REPLACE INTO IM_tblConfirm (MRowID, EntryID, EntryDate, TransID, TransIV, StoreID, ObjectID, BranchID, Memo1, Memo2, iApp, CreatorID)
    VALUES (vID, vDoc, EntryDate, IFNULL(TransID, ''), IFNULL(TransIV, ''), IFNULL(StoreID, ''), IFNULL(ObjectID, ''), IFNULL(BranchID, ''),
            IFNULL(Memo1, ''), IFNULL(Memo2, ''), IFNULL(iApp, 3), IFNULL(CreatorID, ''));
    IF EXISTS (SELECT 1 FROM IM_tmpConfirmItem t WHERE t.SessionID = SessionID) THEN
        DELETE i FROM IM_tblConfirmItem i
         WHERE i.MRowID = vID AND NOT EXISTS (SELECT 1 FROM IM_tmpConfirmItem t WHERE t.SessionID = SessionID AND t.RowID = i.RowID AND t.IsDel = 0);
        REPLACE INTO IM_tblConfirmItem (RowID, MRowID, IVmRowID, IVDRowID, ViewI3ID, AbcID, LotID, QtyUM1, QtyUM2, QtyUM3, CostUM1, CostUM2,
               CostAmt, StoreID, LocalID, IvmAcctID, Remark1, Remark2, IsFixed, iRow)
        SELECT t.RowID, vID, t.IVmRowID, t.IVDRowID, t.ViewI3ID, t.AbcID, t.LotID, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.CostUM1, t.CostUM2, t.CostAmt,
               t.StoreID, t.LocalID, t.IvmAcctID, t.Remark1, t.Remark2, t.IsFixed, t.iRow
          FROM IM_tmpConfirmItem t WHERE t.SessionID = SessionID AND t.IsDel = 0;
        DELETE t FROM IM_tmpConfirmItem t WHERE t.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, vDoc AS EntryID, vDoc AS DocumentID, TRUE AS IsReturn;
END //

CREATE PROCEDURE IM_spConfirm_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM IM_tblConfirmItem i WHERE i.MRowID = MRowID;
    DELETE c FROM IM_tblConfirm c WHERE c.MRowID = MRowID;
END //

CREATE PROCEDURE IM_spConfirmItem_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN IVmRowID VARCHAR(20), IN IVDRowID VARCHAR(20),
    IN ViewI3ID VARCHAR(50), IN AbcID VARCHAR(50), IN LotID VARCHAR(50), IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4),
    IN QtyUM3 DECIMAL(18,4), IN CostUM1 DECIMAL(18,4), IN CostUM2 DECIMAL(18,4), IN CostAmt DECIMAL(18,4), IN StoreID VARCHAR(50),
    IN LocalID VARCHAR(50), IN IvmAcctID VARCHAR(50), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN IsFixed BOOLEAN, IN iRow INT, IN RowState VARCHAR(10))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        IF IFNULL(RowID, '') <> '' THEN REPLACE INTO IM_tmpConfirmItem (SessionID, RowID, IsDel) VALUES (SessionID, RowID, 1); END IF;
    ELSE
        REPLACE INTO IM_tmpConfirmItem (SessionID, RowID, IVmRowID, IVDRowID, ViewI3ID, AbcID, LotID, QtyUM1, QtyUM2, QtyUM3, CostUM1, CostUM2,
               CostAmt, StoreID, LocalID, IvmAcctID, Remark1, Remark2, IsFixed, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), IFNULL(IVmRowID, ''), IFNULL(IVDRowID, ''),
               IFNULL(ViewI3ID, ''), IFNULL(AbcID, ''), IFNULL(LotID, ''), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(QtyUM3, 0),
               IFNULL(CostUM1, 0), IFNULL(CostUM2, 0), IFNULL(CostAmt, 0), IFNULL(StoreID, ''), IFNULL(LocalID, ''), IFNULL(IvmAcctID, ''),
               IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(IsFixed, 0), IFNULL(iRow, 0));
    END IF;
END //

-- Confirmed lines q (From with one ? for Arg) with the voucher line they confirm and its item.
CREATE PROCEDURE IM_spConfirmItem_Out(IN `From` TEXT, IN Arg VARCHAR(50))
BEGIN
    SET @IM_arg = Arg;
    SET @IM_sql = CONCAT('SELECT q.RowID, q.IVmRowID, q.IVmRowID AS MRowID, q.IVDRowID, q.IVDRowID AS dRowID, q.ViewI3ID, q.AbcID, q.LotID, q.QtyUM1, q.QtyUM2, q.QtyUM3, ',
        'q.CostUM1, q.CostUM2, q.CostAmt, q.StoreID, q.LocalID, q.IvmAcctID, q.Remark1, q.Remark2, q.IsFixed, q.iRow, IFNULL(e.DocumentID, '''') AS DocumentID, ',
        'IFNULL(i.ItemID, '''') AS ItemID, IFNULL(i.ColorID, '''') AS ColorID, IFNULL(i.SizeID, '''') AS SizeID, IFNULL(i.QtyUM1, 0) AS QtyIV1, ',
        'IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2, IFNULL(c.UMID3, '''') AS UMID3, ',
        'IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.iDecUM1, 2) AS iDecUM1, IFNULL(c.iDecUM2, 2) AS iDecUM2, ',
        'IFNULL(c.iDecUM3, 2) AS iDecUM3, IFNULL(l.LotNo, '''') AS LotNo ',
        ' FROM (SELECT q.* ', `From`, ') q', ' LEFT JOIN IM_tblEntryItem i ON i.RowID = q.IVDRowID LEFT JOIN GA_tblEntry e ON e.MRowID = q.IVmRowID ',
        'LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID LEFT JOIN CL_tblItemLot l ON l.LotID = q.LotID ORDER BY q.iRow');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt USING @IM_arg;
    DEALLOCATE PREPARE IM_stmt;
END //

CREATE PROCEDURE IM_spConfirmItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    IF IFNULL(IsTemp, 0) THEN
        CALL IM_spConfirmItem_Out('FROM IM_tmpConfirmItem q WHERE q.SessionID = ? AND q.IsDel = 0', MRowID);
    ELSE
        CALL IM_spConfirmItem_Out('FROM IM_tblConfirmItem q WHERE q.MRowID = ?', MRowID);
    END IF;
END //

-- The lines of the vouchers of TransIV of BranchID (IsLoad: the lines ticked under SessionID in CZ_tblItemList, or those of the
-- voucher whose number was typed in the box, handed on as SessionID), less what other confirmations took, as confirmation lines.
CREATE PROCEDURE IM_spConfirmItem_Get(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN TransIV VARCHAR(10), IN BranchID VARCHAR(10),
    IN StoreID VARCHAR(50), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttCfm;
    CREATE TEMPORARY TABLE IM_ttCfm AS
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, i.MRowID AS IVmRowID, i.RowID AS IVDRowID, '' AS ViewI3ID, i.AbcID, i.LotID,
           IF(k.dRowID IS NOT NULL, k.QtyUM1, i.QtyUM1 - IFNULL((SELECT SUM(f.QtyUM1) FROM IM_tblConfirmItem f WHERE f.IVDRowID = i.RowID), 0)) AS QtyUM1,
           IF(k.dRowID IS NOT NULL, k.QtyUM2, i.QtyUM2) AS QtyUM2, IF(k.dRowID IS NOT NULL, k.QtyUM3, i.QtyUM3) AS QtyUM3,
           IF(i.QtyUM1 = 0, 0, i.CostAmt / i.QtyUM1) AS CostUM1, IF(i.QtyUM2 = 0, 0, i.CostAmt / i.QtyUM2) AS CostUM2, i.CostAmt, i.StoreID,
           i.LocalID, i.IvmAcctID, i.Remark1, i.Remark2, i.IsFixed, i.iRow
      FROM IM_tblEntryItem i
      LEFT JOIN CZ_tblItemList k ON k.SessionID = SessionID AND k.dRowID = i.RowID
     WHERE (IFNULL(StoreID, '') = '' OR i.StoreID = StoreID)
       AND ((IFNULL(IsLoad, 0) AND (k.dRowID IS NOT NULL OR EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = i.MRowID AND e.DocumentID = SessionID
                                                                       AND e.TransID = TransIV)))
        OR (NOT IFNULL(IsLoad, 0) AND EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = i.MRowID AND e.TransID = TransIV
                                                 AND (IFNULL(BranchID, '') = '' OR e.BranchID = BranchID))));
    CALL IM_spConfirmItem_Out('FROM IM_ttCfm q WHERE q.QtyUM1 > 0 OR ? = ''x''', '');
    DROP TEMPORARY TABLE IF EXISTS IM_ttCfm;
END //

-- The staged lines that confirm more than their voucher line issued.
CREATE PROCEDURE IM_spConfirmItem_Limit(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    SELECT i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.QtyUM1 AS QtyIV, t.QtyUM1
      FROM IM_tmpConfirmItem t JOIN IM_tblEntryItem i ON i.RowID = t.IVDRowID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE t.SessionID = SessionID AND t.IsDel = 0
       AND t.QtyUM1 + IFNULL((SELECT SUM(f.QtyUM1) FROM IM_tblConfirmItem f WHERE f.IVDRowID = i.RowID AND f.MRowID <> IFNULL(MRowID, '')), 0) > i.QtyUM1;
END //

-- The vouchers (TransID: the voucher type) with lines not yet wholly confirmed, that Where selects.
CREATE PROCEDURE IM_spConfirm_F(IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @IM_TransID = TransID;
    SET @IM_sql = CONCAT('SELECT G.* FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.ObjectID, e.Memo1, e.BranchID, ',
        'DATE_FORMAT(e.DocumentDate, ''%Y/%m'') AS PeriodID, SUM(i.QtyUM1) AS QtyUM1, ',
        'SUM(IFNULL((SELECT SUM(f.QtyUM1) FROM IM_tblConfirmItem f WHERE f.IVDRowID = i.RowID), 0)) AS QtyCfm1 ',
        'FROM GA_tblEntry e JOIN IM_tblEntryItem i ON i.MRowID = e.MRowID WHERE e.TransID = ? ',
        'GROUP BY e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.ObjectID, e.Memo1, e.BranchID) G ',
        IFNULL(`Where`, ''), ' ORDER BY G.DocumentDate, G.DocumentID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt USING @IM_TransID;
    DEALLOCATE PREPARE IM_stmt;
END //

-- ---------------------------------------------------------------- stock limits (IML)
CREATE PROCEDURE IM_spSafetyStock_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @IM_MenuID = MenuID;
    SET @IM_sql = CONCAT('SELECT G.* FROM (SELECT s.*, DATE_FORMAT(s.Date1, ''%Y/%m'') AS PeriodID FROM IM_tblSafetyStock s ',
        'WHERE s.MenuID = ?) G ', IFNULL(`Where`, ''), ' ORDER BY G.Date1, G.StoreID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt USING @IM_MenuID;
    DEALLOCATE PREPARE IM_stmt;
END //

-- Adds or changes a limit sheet; the item and group lines staged under SessionID replace its old ones.
CREATE PROCEDURE IM_spSafetyStock_Save(IN MRowID VARCHAR(20), IN StoreID VARCHAR(50), IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE,
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN iApp TINYINT, IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT,
    IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IF(IFNULL(MRowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), MRowID);
    REPLACE INTO IM_tblSafetyStock (MRowID, MenuID, StoreID, BranchID, Date1, Date2, Memo1, Memo2, iApp, CreatorID)
    VALUES (vID, IFNULL(MenuID, ''), IFNULL(StoreID, ''), IFNULL(BranchID, ''), Date1, Date2, IFNULL(Memo1, ''), IFNULL(Memo2, ''),
            IFNULL(iApp, 3), IFNULL(CreatorID, ''));
    IF EXISTS (SELECT 1 FROM IM_tblSafetyStockItem t WHERE t.SessionID = SessionID AND t.ItemID <> '') THEN
        DELETE i FROM IM_tblSafetyStockItem i WHERE i.MRowID = vID AND i.SessionID = '' AND i.ItemID <> '';
    END IF;
    IF EXISTS (SELECT 1 FROM IM_tblSafetyStockItem t WHERE t.SessionID = SessionID AND t.ItemID = '') THEN
        DELETE i FROM IM_tblSafetyStockItem i WHERE i.MRowID = vID AND i.SessionID = '' AND i.ItemID = '';
    END IF;
    UPDATE IM_tblSafetyStockItem t SET t.MRowID = vID, t.SessionID = '' WHERE t.SessionID = SessionID;
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE IM_spSafetyStock_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE i FROM IM_tblSafetyStockItem i WHERE i.MRowID = MRowID;
    DELETE s FROM IM_tblSafetyStock s WHERE s.MRowID = MRowID;
END //

CREATE PROCEDURE IM_spSafetyStockItem_Save(IN SessionID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50),
    IN UMID VARCHAR(50), IN MinQty DECIMAL(18,4), IN MaxQty DECIMAL(18,4), IN MinAmt DECIMAL(18,4), IN MaxAmt DECIMAL(18,4))
BEGIN
    IF IFNULL(ItemID, '') <> '' THEN
        INSERT INTO IM_tblSafetyStockItem (SessionID, ItemID, ColorID, SizeID, UMID, MinQty, MaxQty, MinAmt, MaxAmt)
        VALUES (SessionID, ItemID, IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(UMID, ''), IFNULL(MinQty, 0), IFNULL(MaxQty, 0),
                IFNULL(MinAmt, 0), IFNULL(MaxAmt, 0));
    END IF;
END //

CREATE PROCEDURE IM_spSafetyStockGrp_Save(IN SessionID VARCHAR(20), IN ItemGrpID VARCHAR(50), IN UMID VARCHAR(50), IN MinQty DECIMAL(18,4),
    IN MaxQty DECIMAL(18,4), IN MinAmt DECIMAL(18,4), IN MaxAmt DECIMAL(18,4))
BEGIN
    IF IFNULL(ItemGrpID, '') <> '' THEN
        INSERT INTO IM_tblSafetyStockItem (SessionID, ItemGrpID, UMID, MinQty, MaxQty, MinAmt, MaxAmt)
        VALUES (SessionID, ItemGrpID, IFNULL(UMID, ''), IFNULL(MinQty, 0), IFNULL(MaxQty, 0), IFNULL(MinAmt, 0), IFNULL(MaxAmt, 0));
    END IF;
END //

CREATE PROCEDURE IM_spSafetyStockItem_Load(IN MRowID VARCHAR(20), IN IsTmp BOOLEAN)
BEGIN
    SELECT i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, i.UMID, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL(c.UMID2, '') AS UMID2, i.MinQty, i.MaxQty, i.MinAmt, i.MaxAmt
      FROM IM_tblSafetyStockItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE i.ItemID <> '' AND IF(IFNULL(IsTmp, 0), i.SessionID = MRowID, i.MRowID = MRowID AND i.SessionID = '')
     ORDER BY i.ItemID;
END //

CREATE PROCEDURE IM_spSafetyStockGrp_Load(IN MRowID VARCHAR(20), IN IsTmp BOOLEAN)
BEGIN
    SELECT i.ItemGrpID, IFNULL(g.ItemGrpName1, '') AS ItemGrpName1, i.UMID, i.MinQty, i.MaxQty, i.MinAmt, i.MaxAmt
      FROM IM_tblSafetyStockItem i LEFT JOIN CL_tblItemGrp g ON g.ItemGrpID = i.ItemGrpID
     WHERE i.ItemID = '' AND IF(IFNULL(IsTmp, 0), i.SessionID = MRowID, i.MRowID = MRowID AND i.SessionID = '')
     ORDER BY i.ItemGrpID;
END //

CREATE PROCEDURE IM_spSafetyStockItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @IM_sql = CONCAT('SELECT s.*, IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2 FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_IM_tmpSafetyStockItem'), '`', '``'), '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt;
    DEALLOCATE PREPARE IM_stmt;
END //

CREATE PROCEDURE IM_spSafetyStockGrp_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @IM_sql = CONCAT('SELECT s.*, IFNULL(g.ItemGrpName1, '''') AS ItemGrpName1 FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_IM_tmpSafetyStockGrp'), '`', '``'), '` s LEFT JOIN CL_tblItemGrp g ON g.ItemGrpID = s.ItemGrpID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt;
    DEALLOCATE PREPARE IM_stmt;
END //

-- ---------------------------------------------------------------- material plans (IP)
-- ProgrIM: the share (%) of the planned quantity that requisitions of the plan's items after its date have asked for.
-- The plans of TransID, all of them for another document that picks from them (PM's request).
CREATE PROCEDURE IM_spMaster_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @IM_TransID = TransID;
    SET @IM_sql = CONCAT('SELECT M.* FROM (SELECT m.MRowID, m.MasterID, m.MasterDate, m.MasterID AS DocumentID, m.MasterDate AS DocumentDate, ',
        'm.Memo1, m.Memo2, m.BranchID, m.TransID, m.iApp, m.iClosed, m.CreatorID, m.CreatedDate, DATE_FORMAT(m.MasterDate, ''%Y/%m'') AS PeriodID, ',
        'IFNULL((SELECT LEAST(100, ROUND(100 * SUM(i.QtyBA1) / NULLIF(SUM(i.QtyUM1), 0))) FROM IM_tblMasterItem i WHERE i.MRowID = m.MRowID), 0) AS ProgrIM ',
        'FROM IM_tblMaster m WHERE m.TransID = ? OR IFNULL(?, '''') NOT IN (SELECT x.TransID FROM IM_tblMaster x)) M ', IFNULL(`Where`, ''), ' ORDER BY M.MasterDate, M.MasterID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt USING @IM_TransID, @IM_TransID;
    DEALLOCATE PREPARE IM_stmt;
END //

CREATE PROCEDURE IM_spMaster_Save(IN MRowID VARCHAR(20), IN MasterID VARCHAR(50), IN MasterDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT,
    IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IF(IFNULL(MRowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), MRowID);
    DECLARE vDoc VARCHAR(50) DEFAULT IFNULL(MasterID, '');
    DECLARE vLen TINYINT DEFAULT IF(IFNULL(LenNo, 0) = 0, 4, LenNo);
    IF vDoc = '' THEN
        SET vDoc = CONCAT(IFNULL(FixedID, ''), LPAD(IFNULL((SELECT MAX(CAST(RIGHT(m.MasterID, vLen) AS UNSIGNED)) FROM IM_tblMaster m
                   WHERE m.TransID = TransID AND m.MasterID LIKE CONCAT(IFNULL(FixedID, ''), '%')), 0) + 1, vLen, '0'));
    END IF;
    REPLACE INTO IM_tblMaster (MRowID, MasterID, MasterDate, Memo1, Memo2, BranchID, TransID, iApp, CreatorID)
    VALUES (vID, vDoc, MasterDate, IFNULL(Memo1, ''), IFNULL(Memo2, ''), IFNULL(BranchID, ''), IFNULL(TransID, ''), IFNULL(iApp, 3), IFNULL(CreatorID, ''));
    IF EXISTS (SELECT 1 FROM IM_tmpMasterItem t WHERE t.SessionID = SessionID) THEN
        DELETE i FROM IM_tblMasterItem i
         WHERE i.MRowID = vID AND NOT EXISTS (SELECT 1 FROM IM_tmpMasterItem t WHERE t.SessionID = SessionID AND t.RowID = i.RowID AND t.IsDel = 0);
        REPLACE INTO IM_tblMasterItem (RowID, MRowID, DepartID, StaffID, MachineID, SpotID, ItemID, ColorID, SizeID, StoreID, QtyUM1, QtyUM2, QtyBA1,
               QtyBA2, DevDate, Remark1, Remark2, iRow)
        SELECT t.RowID, vID, t.DepartID, t.StaffID, t.MachineID, t.SpotID, t.ItemID, t.ColorID, t.SizeID, t.StoreID, t.QtyUM1, t.QtyUM2, t.QtyBA1,
               t.QtyBA2, t.DevDate, t.Remark1, t.Remark2, t.iRow
          FROM IM_tmpMasterItem t WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.ItemID <> '';
        DELETE t FROM IM_tmpMasterItem t WHERE t.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, vDoc AS MasterID, vDoc AS DocumentID, TRUE AS IsReturn;
END //

CREATE PROCEDURE IM_spMaster_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM IM_tblMasterItem i WHERE i.MRowID = MRowID;
    DELETE m FROM IM_tblMaster m WHERE m.MRowID = MRowID;
END //

CREATE PROCEDURE IM_spMasterTmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN DepartID VARCHAR(50), IN StaffID VARCHAR(50),
    IN MachineID VARCHAR(50), IN SpotID VARCHAR(50), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN StoreID VARCHAR(50),
    IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyBA1 DECIMAL(18,4), IN QtyBA2 DECIMAL(18,4), IN DevDate DATE, IN Remark1 VARCHAR(250),
    IN Remark2 VARCHAR(250), IN iRow INT, IN RowState VARCHAR(10))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        IF IFNULL(RowID, '') <> '' THEN REPLACE INTO IM_tmpMasterItem (SessionID, RowID, IsDel) VALUES (SessionID, RowID, 1); END IF;
    ELSE
        REPLACE INTO IM_tmpMasterItem (SessionID, RowID, DepartID, StaffID, MachineID, SpotID, ItemID, ColorID, SizeID, StoreID, QtyUM1, QtyUM2,
               QtyBA1, QtyBA2, DevDate, Remark1, Remark2, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), IFNULL(DepartID, ''), IFNULL(StaffID, ''),
               IFNULL(MachineID, ''), IFNULL(SpotID, ''), IFNULL(ItemID, ''), IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(StoreID, ''),
               IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(QtyBA1, 0), IFNULL(QtyBA2, 0), DevDate, IFNULL(Remark1, ''), IFNULL(Remark2, ''),
               IFNULL(iRow, 0));
    END IF;
END //

CREATE PROCEDURE IM_spMasterItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.DepartID, i.StaffID, i.MachineID, i.SpotID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID,
           i.StoreID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.iDecUM1, 2) AS iDecUM1,
           IFNULL(c.iDecUM2, 2) AS iDecUM2, i.QtyUM1, i.QtyUM2, i.QtyBA1, i.QtyBA2, i.DevDate, i.Remark1, i.Remark2, i.iRow,
           IF(EXISTS (SELECT 1 FROM IM_tblMasterItem x JOIN PM_tblRequestItem q ON q.IPMRowID = x.MRowID AND q.ItemID = x.ItemID
                       AND q.ColorID = x.ColorID AND q.SizeID = x.SizeID WHERE x.RowID = i.RowID), 2, 0) AS iLocked
      FROM (SELECT x.RowID, x.DepartID, x.StaffID, x.MachineID, x.SpotID, x.ItemID, x.ColorID, x.SizeID, x.StoreID, x.QtyUM1, x.QtyUM2,
                   x.QtyBA1, x.QtyBA2, x.DevDate, x.Remark1, x.Remark2, x.iRow FROM IM_tblMasterItem x WHERE NOT IFNULL(IsTemp, 0) AND x.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.DepartID, t.StaffID, t.MachineID, t.SpotID, t.ItemID, t.ColorID, t.SizeID, t.StoreID, t.QtyUM1, t.QtyUM2,
                   t.QtyBA1, t.QtyBA2, t.DevDate, t.Remark1, t.Remark2, t.iRow FROM IM_tmpMasterItem t
             WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID AND t.IsDel = 0) i
      LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     ORDER BY i.iRow;
END //

-- The staged plan lines with QtyBA1/2 set to the stock of their item on the books (in their store, or every store) at MasterDate.
CREATE PROCEDURE IM_spMasterItem_IVB(IN SessionID VARCHAR(20), IN MasterDate DATE)
BEGIN
    UPDATE IM_tmpMasterItem t
       SET t.QtyBA1 = IFNULL((SELECT SUM(IF(i.IsInput, 1, -1) * i.QtyUM1) FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
                               WHERE i.ItemID = t.ItemID AND i.ColorID = t.ColorID AND i.SizeID = t.SizeID AND (t.StoreID = '' OR i.StoreID = t.StoreID)
                                 AND e.DocumentDate <= IFNULL(MasterDate, CURDATE())), 0),
           t.QtyBA2 = IFNULL((SELECT SUM(IF(i.IsInput, 1, -1) * i.QtyUM2) FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
                               WHERE i.ItemID = t.ItemID AND i.ColorID = t.ColorID AND i.SizeID = t.SizeID AND (t.StoreID = '' OR i.StoreID = t.StoreID)
                                 AND e.DocumentDate <= IFNULL(MasterDate, CURDATE())), 0)
     WHERE t.SessionID = SessionID AND t.IsDel = 0;
    CALL IM_spMasterItem_Load(SessionID, 1);
END //

CREATE PROCEDURE IM_spMasterItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @IM_sql = CONCAT('SELECT s.*, IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2 FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_IM_tmpMasterItem'), '`', '``'), '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt;
    DEALLOCATE PREPARE IM_stmt;
END //

-- ---------------------------------------------------------------- cost approvals (IEV)
CREATE PROCEDURE IM_spEvalute_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @IM_sql = CONCAT('SELECT G.* FROM (SELECT v.* FROM IM_tblEvalute v) G ', IFNULL(`Where`, ''), ' ORDER BY G.PeriodID, G.BranchID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt;
    DEALLOCATE PREPARE IM_stmt;
END //

CREATE PROCEDURE IM_spEvalute_Save(IN MRowID VARCHAR(20), IN PeriodID VARCHAR(10), IN BranchID VARCHAR(10), IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN iData TINYINT, IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IF(IFNULL(MRowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), MRowID);
    REPLACE INTO IM_tblEvalute (MRowID, PeriodID, BranchID, Memo1, Memo2, iData, iApp, CreatorID)
    VALUES (vID, IFNULL(PeriodID, ''), IFNULL(BranchID, ''), IFNULL(Memo1, ''), IFNULL(Memo2, ''), IFNULL(iData, 1), IFNULL(iApp, 3),
            IFNULL(CreatorID, ''));
    IF EXISTS (SELECT 1 FROM IM_tblEvaluteItem t WHERE t.SessionID = SessionID) THEN
        DELETE i FROM IM_tblEvaluteItem i WHERE i.MRowID = vID AND i.SessionID = '';
        UPDATE IM_tblEvaluteItem t SET t.MRowID = vID, t.SessionID = '' WHERE t.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE IM_spEvalute_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM IM_tblEvaluteItem i WHERE i.MRowID = MRowID;
    DELETE v FROM IM_tblEvalute v WHERE v.MRowID = MRowID;
END //

CREATE PROCEDURE IM_spEvaluteItem_Save(IN SessionID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50),
    IN CostUM1 DECIMAL(18,4), IN CostUM2 DECIMAL(18,4), IN Remark VARCHAR(250))
BEGIN
    IF IFNULL(ItemID, '') <> '' THEN
        INSERT INTO IM_tblEvaluteItem (SessionID, ItemID, ColorID, SizeID, CostUM1, CostUM2, Remark)
        VALUES (SessionID, ItemID, IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(CostUM1, 0), IFNULL(CostUM2, 0), IFNULL(Remark, ''));
    END IF;
END //

CREATE PROCEDURE IM_spEvaluteItem_Load(IN MRowID VARCHAR(20), IN IsTmp BOOLEAN)
BEGIN
    SELECT i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2,
           i.CostUM1, i.CostUM2, i.Remark, CAST(1 AS DECIMAL(18,6)) AS Factor1,
           CAST(IF(i.CostUM1 = 0, 1, i.CostUM2 / i.CostUM1) AS DECIMAL(18,6)) AS Factor2
      FROM IM_tblEvaluteItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE IF(IFNULL(IsTmp, 0), i.SessionID = MRowID, i.MRowID = MRowID AND i.SessionID = '')
     ORDER BY i.ItemID;
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_IM_tmpEvaluteItem (ItemID, CostUM1 and any of ColorID, SizeID,
-- CostUM2, Factor2, Remark), with the columns of IM_spEvaluteItem_Load: Factor2 as the sheet gives it, else CostUM2 / CostUM1, else 1.
CREATE PROCEDURE IM_spEvaluteItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    DECLARE vTbl VARCHAR(200) DEFAULT CONCAT('z', IFNULL(OutputName, ''), '_IM_tmpEvaluteItem');
    DECLARE vCols TEXT;
    DECLARE vF2 TEXT;
    SELECT IFNULL(GROUP_CONCAT(c.COLUMN_NAME), '') INTO vCols FROM information_schema.COLUMNS c
     WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = vTbl;
    SET vF2 = IF(FIND_IN_SET('Factor2', vCols), 'IFNULL(s.Factor2, 1)',
              IF(FIND_IN_SET('CostUM2', vCols), 'IF(IFNULL(s.CostUM1, 0) = 0, 1, IFNULL(s.CostUM2, 0) / s.CostUM1)', '1'));
    SET @IM_sql = CONCAT('SELECT s.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, ',
        IF(FIND_IN_SET('ColorID', vCols), 'IFNULL(s.ColorID, '''')', ''''''), ' AS ColorID, ',
        IF(FIND_IN_SET('SizeID', vCols), 'IFNULL(s.SizeID, '''')', ''''''), ' AS SizeID, ',
        'IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2, CAST(IFNULL(s.CostUM1, 0) AS DECIMAL(18,4)) AS CostUM1, ',
        'CAST(', IF(FIND_IN_SET('CostUM2', vCols), CONCAT('IFNULL(s.CostUM2, IFNULL(s.CostUM1, 0) * ', vF2, ')'), CONCAT('IFNULL(s.CostUM1, 0) * ', vF2)),
        ' AS DECIMAL(18,4)) AS CostUM2, ', IF(FIND_IN_SET('Remark', vCols), 'IFNULL(s.Remark, '''')', ''''''), ' AS Remark, ',
        'CAST(1 AS DECIMAL(18,6)) AS Factor1, CAST(', vF2, ' AS DECIMAL(18,6)) AS Factor2 FROM `', REPLACE(vTbl, '`', '``'),
        '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID WHERE IFNULL(s.ItemID, '''') <> ''''');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt;
    DEALLOCATE PREPARE IM_stmt;
END //

-- ---------------------------------------------------------------- conversion margins (IMZM)
CREATE PROCEDURE IM_spMargin_Load()
BEGIN
    SELECT g.ItemGrpID, g.ItemGrpName1, IFNULL(m.Factor2, 0) AS Factor2, IFNULL(m.Factor3, 0) AS Factor3, IFNULL(m.FactorQ, 0) AS FactorQ
      FROM CL_tblItemGrp g LEFT JOIN IM_tblMargin m ON m.ItemGrpID = g.ItemGrpID
     ORDER BY g.ItemGrpID;
END //

CREATE PROCEDURE IM_spMargin_Save(IN ItemGrpID VARCHAR(50), IN Factor2 DECIMAL(18,4), IN Factor3 DECIMAL(18,4), IN FactorQ DECIMAL(18,4),
    IN UserID VARCHAR(20))
BEGIN
    REPLACE INTO IM_tblMargin (ItemGrpID, Factor2, Factor3, FactorQ, UserID)
    VALUES (ItemGrpID, IFNULL(Factor2, 0), IFNULL(Factor3, 0), IFNULL(FactorQ, 0), IFNULL(UserID, ''));
END //

DELIMITER ;

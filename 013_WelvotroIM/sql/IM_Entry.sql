-- Stock documents of IM (IM_clsInside: II receipts, IE issues). The header is the general entry (GA_tblEntry); IM_tblEntry holds
-- its stock fields, IM_tblEntryItem the stock lines (IsInput 1 in, 0 out) that the stock views add up, IM_tmpEntryItem the lines
-- a save stages under its SessionID, IM_tblLotBal the lot balances that IM_spViewInstant_Calc3 works out.

CREATE TABLE IM_tblEntry (
    MRowID   VARCHAR(20) NOT NULL PRIMARY KEY,
    IEModeID VARCHAR(50) NOT NULL DEFAULT '',
    StageID  VARCHAR(50) NOT NULL DEFAULT '',
    DebtID   VARCHAR(50) NOT NULL DEFAULT ''
);

CREATE TABLE IM_tblEntryItem (
    RowID      VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID     VARCHAR(20)   NOT NULL DEFAULT '',
    SOMRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    MOMRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    EOMRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    IRSRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID     VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID    VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID     VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID      VARCHAR(50)   NOT NULL DEFAULT '',
    LotID      VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1     DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2     DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3     DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt    DECIMAL(18,4) NOT NULL DEFAULT 0,
    StoreID    VARCHAR(50)   NOT NULL DEFAULT '',
    LocalID    VARCHAR(50)   NOT NULL DEFAULT '',
    IvmAcctID  VARCHAR(50)   NOT NULL DEFAULT '',
    OffAcctID  VARCHAR(50)   NOT NULL DEFAULT '',
    ProjID     VARCHAR(50)   NOT NULL DEFAULT '',
    JobID      VARCHAR(50)   NOT NULL DEFAULT '',
    CostID     VARCHAR(50)   NOT NULL DEFAULT '',
    MachineID  VARCHAR(50)   NOT NULL DEFAULT '',
    SpotID     VARCHAR(50)   NOT NULL DEFAULT '',
    Remark1    VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2    VARCHAR(250)  NOT NULL DEFAULT '',
    IsFixed    BOOLEAN       NOT NULL DEFAULT 0,
    IsImp      BOOLEAN       NOT NULL DEFAULT 0,
    IsScale    BOOLEAN       NOT NULL DEFAULT 0,
    IdentityID VARCHAR(20)   NOT NULL DEFAULT '',
    RdRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    ViewF3ID   VARCHAR(50)   NOT NULL DEFAULT '',
    IsInput    BOOLEAN       NOT NULL DEFAULT 1,
    iRow       INT           NOT NULL DEFAULT 0,
    KEY (MRowID),
    KEY (ItemID, StoreID)
);

CREATE TABLE IM_tmpEntryItem (
    SessionID  VARCHAR(20)   NOT NULL,
    RowID      VARCHAR(20)   NOT NULL,
    MRowID     VARCHAR(20)   NOT NULL DEFAULT '',
    SOMRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    MOMRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    EOMRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    IRSRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID     VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID    VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID     VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID      VARCHAR(50)   NOT NULL DEFAULT '',
    LotID      VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1     DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2     DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3     DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt    DECIMAL(18,4) NOT NULL DEFAULT 0,
    StoreID    VARCHAR(50)   NOT NULL DEFAULT '',
    LocalID    VARCHAR(50)   NOT NULL DEFAULT '',
    IvmAcctID  VARCHAR(50)   NOT NULL DEFAULT '',
    OffAcctID  VARCHAR(50)   NOT NULL DEFAULT '',
    ProjID     VARCHAR(50)   NOT NULL DEFAULT '',
    JobID      VARCHAR(50)   NOT NULL DEFAULT '',
    CostID     VARCHAR(50)   NOT NULL DEFAULT '',
    MachineID  VARCHAR(50)   NOT NULL DEFAULT '',
    SpotID     VARCHAR(50)   NOT NULL DEFAULT '',
    Remark1    VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2    VARCHAR(250)  NOT NULL DEFAULT '',
    IsFixed    BOOLEAN       NOT NULL DEFAULT 0,
    IsImp      BOOLEAN       NOT NULL DEFAULT 0,
    IsScale    BOOLEAN       NOT NULL DEFAULT 0,
    IdentityID VARCHAR(20)   NOT NULL DEFAULT '',
    RdRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    ViewF3ID   VARCHAR(50)   NOT NULL DEFAULT '',
    IsInput    BOOLEAN       NULL,
    iRow       INT           NOT NULL DEFAULT 0,
    IsDel      BOOLEAN       NOT NULL DEFAULT 0,
    PRIMARY KEY (SessionID, RowID)
);

CREATE TABLE IM_tblLotBal (
    ItemID    VARCHAR(50)   NOT NULL,
    LotID     VARCHAR(50)   NOT NULL,
    StoreID   VARCHAR(50)   NOT NULL DEFAULT '',
    IvmAcctID VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3    DECIMAL(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (ItemID, LotID, StoreID, IvmAcctID, ColorID, SizeID)
);

DELIMITER //

-- The stock of an item (colour, size; one store, or every store when StoreID is empty) in unit n (1, 2, 3), leaving out the lines
-- of document NotMRowID: the lines in less the lines out.
CREATE FUNCTION IM_fnQtyBal(pItemID VARCHAR(50), pColorID VARCHAR(50), pSizeID VARCHAR(50), pStoreID VARCHAR(50), pNotMRowID VARCHAR(20),
    n TINYINT) RETURNS DECIMAL(18,4) READS SQL DATA
BEGIN
    RETURN (SELECT IFNULL(SUM(IF(l.IsInput, 1, -1) * CASE n WHEN 2 THEN l.QtyUM2 WHEN 3 THEN l.QtyUM3 ELSE l.QtyUM1 END), 0)
              FROM IM_tblEntryItem l
             WHERE l.ItemID = pItemID AND l.ColorID = IFNULL(pColorID, '') AND l.SizeID = IFNULL(pSizeID, '')
               AND (IFNULL(pStoreID, '') = '' OR l.StoreID = pStoreID) AND l.MRowID <> IFNULL(pNotMRowID, ''));
END //

-- The documents of TransID that Where (alias G = the document) selects; for an issue (IE) the internal receipts (II) too, which its BOM
-- picker lists.
CREATE PROCEDURE IM_spInside_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @IM_TransID = TransID;
    SET @IM_sql = CONCAT('SELECT G.* FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.EntryTime, e.Memo1, e.Memo2, e.ObjectID, ',
        'IFNULL(o.ObjectName1, '''') AS ObjectName1, e.BranchID, e.TransID, e.iData, e.iApp, e.iClosed, e.SysID, ',
        'IFNULL(m.IEModeID, '''') AS IEModeID, IFNULL(m.StageID, '''') AS StageID, IFNULL(m.DebtID, '''') AS DebtID, '''' AS DebtAcctID, ',
        'IFNULL(v.DevReceiver, '''') AS DevReceiver, IFNULL(v.DevAddr, '''') AS DevAddr, IFNULL(v.DevShipper, '''') AS DevShipper, ',
        'IFNULL(v.DevDriver, '''') AS DevDriver, IFNULL(v.DevTel, '''') AS DevTel, IFNULL(v.DevTruck, '''') AS DevTruck, ',
        'IFNULL(v.DevTruckID, '''') AS DevTruckID, IFNULL(v.DevWeigh, '''') AS DevWeigh, '''' AS RefID, DATE_FORMAT(e.DocumentDate, ''%Y/%m'') AS PeriodID, ',
        '0 AS Inherited, e.CreatorID, e.CreatedDate ',
        'FROM GA_tblEntry e LEFT JOIN IM_tblEntry m ON m.MRowID = e.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID ',
        'LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = '''' WHERE e.TransID = ? OR (? = ''IE'' AND e.TransID = ''II'')) G ',
        IFNULL(`Where`, ''), ' ORDER BY G.DocumentDate, G.DocumentID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt USING @IM_TransID, @IM_TransID;
    DEALLOCATE PREPARE IM_stmt;
END //

-- Adds (iSave 2) or changes a document and puts the delivery data and the lines staged under SessionID in place of its old ones;
-- returns MRowID, DocumentID, IsReturn. An empty number with IsAutoID gets the next one on FixedID. iSource: the source MM's
-- clearing (MOC) names. Each line goes in or out as staged (IsInput); one staged without it by the kind (II in, else out).
CREATE PROCEDURE IM_spInside_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN EntryTime DATETIME,
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10),
    IN IEModeID VARCHAR(50), IN StageID VARCHAR(50), IN DebtID VARCHAR(50), IN SysID VARCHAR(20), IN iData TINYINT, IN iApp TINYINT,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN,
    IN SessionID VARCHAR(20), IN iSource TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(50) DEFAULT IFNULL(DocumentID, '');
    DECLARE vFix VARCHAR(50) DEFAULT IFNULL(FixedID, '');
    DECLARE vLen TINYINT DEFAULT IF(IFNULL(LenNo, 0) = 0, 4, LenNo);
    DECLARE vNo INT DEFAULT 0;
    IF vDoc = '' AND IFNULL(IsAutoID, 0) THEN
        SELECT IFNULL(MAX(CAST(IF(IsFront, LEFT(e.DocumentID, vLen), RIGHT(e.DocumentID, vLen)) AS UNSIGNED)), 0) + 1 INTO vNo
          FROM GA_tblEntry e
         WHERE e.TransID = TransID AND CHAR_LENGTH(e.DocumentID) = CHAR_LENGTH(vFix) + vLen
           AND IF(IsFront, RIGHT(e.DocumentID, CHAR_LENGTH(vFix)), LEFT(e.DocumentID, CHAR_LENGTH(vFix))) = vFix;
        SET vDoc = IF(IsFront, CONCAT(LPAD(vNo, vLen, '0'), vFix), CONCAT(vFix, LPAD(vNo, vLen, '0')));
    END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO GA_tblEntry (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE GA_tblEntry e
       SET e.DocumentID = vDoc, e.DocumentDate = DocumentDate, e.EntryTime = IFNULL(EntryTime, NOW()), e.Memo1 = IFNULL(Memo1, ''),
           e.Memo2 = IFNULL(Memo2, ''), e.ObjectID = IFNULL(ObjectID, ''), e.BranchID = IFNULL(BranchID, ''), e.TransID = IFNULL(TransID, ''),
           e.iData = IFNULL(iData, 1), e.iApp = IFNULL(iApp, 3), e.SysID = IFNULL(SysID, '')
     WHERE e.MRowID = vID;
    REPLACE INTO IM_tblEntry (MRowID, IEModeID, StageID, DebtID) VALUES (vID, IFNULL(IEModeID, ''), IFNULL(StageID, ''), IFNULL(DebtID, ''));
    IF EXISTS (SELECT 1 FROM GA_tblEntryDev v WHERE v.SessionID = SessionID) THEN
        DELETE v FROM GA_tblEntryDev v WHERE v.MRowID = vID AND v.SessionID = '';
        UPDATE GA_tblEntryDev v SET v.MRowID = vID, v.SessionID = '' WHERE v.SessionID = SessionID;
    END IF;
    IF EXISTS (SELECT 1 FROM IM_tmpEntryItem t WHERE t.SessionID = SessionID) THEN
        DELETE i FROM IM_tblEntryItem i
         WHERE i.MRowID = vID AND NOT EXISTS (SELECT 1 FROM IM_tmpEntryItem t WHERE t.SessionID = SessionID AND t.RowID = i.RowID AND t.IsDel = 0
                                                   AND t.ItemID <> '');
        REPLACE INTO IM_tblEntryItem (RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, EOMRowID, IRSRowID, SODRowID, ItemID, ColorID, SizeID,
               AbcID, LotID, QtyUM1, QtyUM2, QtyUM3, CostAmt, StoreID, LocalID, IvmAcctID, OffAcctID, ProjID, JobID, CostID, MachineID,
               SpotID, Remark1, Remark2, IsFixed, IsImp, IsScale, IdentityID, RdRowID, ViewF3ID, IsInput, iRow)
        SELECT t.RowID, vID, t.SOMRowID, t.MPMRowID, t.MOMRowID, t.EOMRowID, t.IRSRowID, t.SODRowID, t.ItemID, t.ColorID, t.SizeID,
               t.AbcID, t.LotID, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.CostAmt, t.StoreID, t.LocalID, t.IvmAcctID, t.OffAcctID, t.ProjID, t.JobID,
               t.CostID, t.MachineID, t.SpotID, t.Remark1, t.Remark2, t.IsFixed, t.IsImp, t.IsScale, t.IdentityID, t.RdRowID, t.ViewF3ID,
               IFNULL(t.IsInput, IFNULL(TransID, '') = 'II'), t.iRow
          FROM IM_tmpEntryItem t
         WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.ItemID <> '';
        DELETE t FROM IM_tmpEntryItem t WHERE t.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, vDoc AS DocumentID, TRUE AS IsReturn;
END //

CREATE PROCEDURE IM_spInside_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN LoginID VARCHAR(20))
BEGIN
    DELETE i FROM IM_tblEntryItem i WHERE i.MRowID = MRowID;
    DELETE m FROM IM_tblEntry m WHERE m.MRowID = MRowID;
    CALL GA_spEntry_Del(MRowID);
END //

-- One line of the grid, staged under SessionID (RowState Deleted: the line is dropped on save; a new line gets its RowID here).
CREATE PROCEDURE IM_spInsideTmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN SOMRowID VARCHAR(20),
    IN MPMRowID VARCHAR(20), IN MOMRowID VARCHAR(20), IN EOMRowID VARCHAR(20), IN IRSRowID VARCHAR(20), IN SODRowID VARCHAR(20),
    IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN AbcID VARCHAR(50), IN LotID VARCHAR(50),
    IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4), IN CostAmt DECIMAL(18,4), IN StoreID VARCHAR(50),
    IN LocalID VARCHAR(50), IN IvmAcctID VARCHAR(50), IN OffAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50),
    IN CostID VARCHAR(50), IN MachineID VARCHAR(50), IN SpotID VARCHAR(50), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250),
    IN IsFixed BOOLEAN, IN IsImp BOOLEAN, IN IsScale BOOLEAN, IN IdentityID VARCHAR(20), IN RdRowID VARCHAR(20), IN ViewF3ID VARCHAR(50),
    IN IsInput BOOLEAN, IN iRow INT, IN RowState VARCHAR(10))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        IF IFNULL(RowID, '') <> '' THEN
            REPLACE INTO IM_tmpEntryItem (SessionID, RowID, IsDel) VALUES (SessionID, RowID, 1);
        END IF;
    ELSE
        REPLACE INTO IM_tmpEntryItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, EOMRowID, IRSRowID, SODRowID, ItemID, ColorID,
               SizeID, AbcID, LotID, QtyUM1, QtyUM2, QtyUM3, CostAmt, StoreID, LocalID, IvmAcctID, OffAcctID, ProjID, JobID, CostID,
               MachineID, SpotID, Remark1, Remark2, IsFixed, IsImp, IsScale, IdentityID, RdRowID, ViewF3ID, IsInput, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), IFNULL(MRowID, ''), IFNULL(SOMRowID, ''),
               IFNULL(MPMRowID, ''), IFNULL(MOMRowID, ''), IFNULL(EOMRowID, ''), IFNULL(IRSRowID, ''), IFNULL(SODRowID, ''), IFNULL(ItemID, ''),
               IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(AbcID, ''), IFNULL(LotID, ''), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0),
               IFNULL(QtyUM3, 0), IFNULL(CostAmt, 0), IFNULL(StoreID, ''), IFNULL(LocalID, ''), IFNULL(IvmAcctID, ''), IFNULL(OffAcctID, ''),
               IFNULL(ProjID, ''), IFNULL(JobID, ''), IFNULL(CostID, ''), IFNULL(MachineID, ''), IFNULL(SpotID, ''), IFNULL(Remark1, ''),
               IFNULL(Remark2, ''), IFNULL(IsFixed, 0), IFNULL(IsImp, 0), IFNULL(IsScale, 0), IFNULL(IdentityID, ''), IFNULL(RdRowID, ''),
               IFNULL(ViewF3ID, ''), IsInput, IFNULL(iRow, 0));
    END IF;
END //

-- The lines of document MRowID, or (IsTemp) the lines staged under the SessionID given as MRowID, with the item's units; read
-- from the one table, so that the flags come back as booleans.
CREATE PROCEDURE IM_spInsideItem_Load(IN UserID VARCHAR(20), IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SET @IM_arg = MRowID;
    SET @IM_sql = CONCAT('SELECT q.RowID, q.MRowID, q.SOMRowID, q.MPMRowID, q.MOMRowID, q.EOMRowID, q.IRSRowID, q.SODRowID, q.ItemID, q.ColorID, ',
        'q.SizeID, q.AbcID, q.LotID, q.QtyUM1, q.QtyUM2, q.QtyUM3, q.CostAmt, q.StoreID, q.LocalID, q.IvmAcctID, q.OffAcctID, q.ProjID, q.JobID, ',
        'q.CostID, q.MachineID, q.SpotID, q.Remark1, q.Remark2, q.IsFixed, q.IsImp, q.IsScale, q.IdentityID, q.RdRowID, q.ViewF3ID, q.IsInput, q.iRow, ',
        'IFNULL(l.LotNo, '''') AS LotNo, IF(q.QtyUM1 = 0, 0, q.CostAmt / q.QtyUM1) AS CostUM1, IF(q.QtyUM2 = 0, 0, q.CostAmt / q.QtyUM2) AS CostUM2, ',
        'IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2, IFNULL(c.UMID3, '''') AS UMID3, ',
        'IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, c.iDecUM1, c.iDecUM2, c.iDecUM3, IFNULL(c.IsLotSeri, 0) AS IsLotSeri, ',
        'IF(EXISTS (SELECT 1 FROM IM_tblConfirmItem f WHERE f.IVDRowID = q.RowID), 2, 0) AS iLocked, '''' AS RSID, IFNULL(so.OrderID, '''') AS SOID FROM ', IF(IFNULL(IsTemp, 0), 'IM_tmpEntryItem', 'IM_tblEntryItem'), ' q ',
        'LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID LEFT JOIN CL_tblItemLot l ON l.LotID = q.LotID LEFT JOIN SM_tblOrder so ON so.MRowID = q.SOMRowID ',
        IF(IFNULL(IsTemp, 0), 'WHERE q.SessionID = ? AND q.IsDel = 0', 'WHERE q.MRowID = ?'), ' ORDER BY q.iRow');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt USING @IM_arg;
    DEALLOCATE PREPARE IM_stmt;
END //

DELIMITER ;

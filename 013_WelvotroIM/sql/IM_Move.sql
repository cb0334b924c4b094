-- Stock transfers of IM (IM_clsMove; MM_clsMaterial writes through it too): IT between stores of one branch, IX out to another
-- branch (BranchID2), IN into this branch from an IX (IXMRowID). The header is the general entry (GA_tblEntry) with IM_tblMove;
-- IM_tblMoveItem holds the lines as entered (StoreID1 from, StoreID2 to). A save also writes the stock lines into IM_tblEntryItem
-- (IT and IX out of StoreID1, IT and IN into StoreID2), which the stock views and reports add up.

CREATE TABLE IM_tblMove (
    MRowID    VARCHAR(20) NOT NULL PRIMARY KEY,
    ObjectID2 VARCHAR(50) NOT NULL DEFAULT '',
    BranchID2 VARCHAR(10) NOT NULL DEFAULT '',
    IEModeID  VARCHAR(50) NOT NULL DEFAULT '',
    StageID   VARCHAR(50) NOT NULL DEFAULT '',
    OffAcctID VARCHAR(50) NOT NULL DEFAULT '',
    ProjID    VARCHAR(50) NOT NULL DEFAULT '',
    JobID     VARCHAR(50) NOT NULL DEFAULT '',
    CostID    VARCHAR(50) NOT NULL DEFAULT '',
    DebtID    VARCHAR(50) NOT NULL DEFAULT '',
    iOffset   TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iSource   TINYINT UNSIGNED NOT NULL DEFAULT 0
);

CREATE TABLE IM_tblMoveItem (
    RowID      VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID     VARCHAR(20)   NOT NULL DEFAULT '',
    SOMRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    MOMRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    IXMRowID   VARCHAR(20)   NOT NULL DEFAULT '',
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
    StoreID1   VARCHAR(50)   NOT NULL DEFAULT '',
    StoreID2   VARCHAR(50)   NOT NULL DEFAULT '',
    LocalID1   VARCHAR(50)   NOT NULL DEFAULT '',
    LocalID2   VARCHAR(50)   NOT NULL DEFAULT '',
    IvmAcctID  VARCHAR(50)   NOT NULL DEFAULT '',
    IsFixed    BOOLEAN       NOT NULL DEFAULT 0,
    IsScale    BOOLEAN       NOT NULL DEFAULT 0,
    IdentityID VARCHAR(20)   NOT NULL DEFAULT '',
    RdRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    Remark1    VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2    VARCHAR(250)  NOT NULL DEFAULT '',
    ViewF3ID   VARCHAR(50)   NOT NULL DEFAULT '',
    iRow       INT           NOT NULL DEFAULT 0,
    KEY (MRowID), KEY (IXMRowID)
);

CREATE TABLE IM_tmpMoveItem LIKE IM_tblMoveItem;
ALTER TABLE IM_tmpMoveItem ADD SessionID VARCHAR(20) NOT NULL DEFAULT '' FIRST, ADD IsDel BOOLEAN NOT NULL DEFAULT 0,
    DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

DELIMITER //

-- The next number of TransID on FixedID (LenNo digits, after FixedID or, IsFront, before it).
CREATE FUNCTION IM_fnNextID(pTransID VARCHAR(10), pFixedID VARCHAR(50), pLenNo TINYINT, pIsFront BOOLEAN) RETURNS VARCHAR(50) READS SQL DATA
BEGIN
    DECLARE vFix VARCHAR(50) DEFAULT IFNULL(pFixedID, '');
    DECLARE vLen TINYINT DEFAULT IF(IFNULL(pLenNo, 0) = 0, 4, pLenNo);
    DECLARE vNo INT DEFAULT 0;
    SELECT IFNULL(MAX(CAST(IF(pIsFront, LEFT(e.DocumentID, vLen), RIGHT(e.DocumentID, vLen)) AS UNSIGNED)), 0) + 1 INTO vNo
      FROM GA_tblEntry e
     WHERE e.TransID = pTransID AND CHAR_LENGTH(e.DocumentID) = CHAR_LENGTH(vFix) + vLen
       AND IF(pIsFront, RIGHT(e.DocumentID, CHAR_LENGTH(vFix)), LEFT(e.DocumentID, CHAR_LENGTH(vFix))) = vFix;
    RETURN IF(pIsFront, CONCAT(LPAD(vNo, vLen, '0'), vFix), CONCAT(vFix, LPAD(vNo, vLen, '0')));
END //

-- The transfers of TransID (IN: the IXs too, which its picker takes in) that Where (alias G) selects; ProgrIX: the share (%) of an IX's quantity that INs have taken in.
CREATE PROCEDURE IM_spMove_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @IM_TransID = TransID;
    SET @IM_sql = CONCAT('SELECT G.* FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.EntryTime, e.Memo1, e.Memo2, e.ObjectID, ',
        'IFNULL(o.ObjectName1, '''') AS ObjectName1, IFNULL(m.ObjectID2, '''') AS ObjectID2, e.BranchID, IFNULL(m.BranchID2, '''') AS BranchID2, ',
        'e.TransID, e.iData, e.iApp, e.iClosed, e.SysID, IFNULL(m.IEModeID, '''') AS IEModeID, IFNULL(m.StageID, '''') AS StageID, ',
        'IFNULL(m.OffAcctID, '''') AS OffAcctID, IFNULL(m.ProjID, '''') AS ProjID, IFNULL(m.JobID, '''') AS JobID, IFNULL(m.CostID, '''') AS CostID, ',
        'IFNULL(m.DebtID, '''') AS DebtID, '''' AS DebtAcctID, m.iOffset, m.iSource, ',
        'IFNULL(v.DevReceiver, '''') AS DevReceiver, IFNULL(v.DevAddr, '''') AS DevAddr, IFNULL(v.DevShipper, '''') AS DevShipper, ',
        'IFNULL(v.DevDriver, '''') AS DevDriver, IFNULL(v.DevTel, '''') AS DevTel, IFNULL(v.DevTruck, '''') AS DevTruck, ',
        'IFNULL(v.DevTruckID, '''') AS DevTruckID, IFNULL(v.DevWeigh, '''') AS DevWeigh, IFNULL(v.InvNo, '''') AS InvNo, IFNULL(v.InvSeri, '''') AS InvSeri, ',
        ''''' AS RefID, '''' AS DevMobile, 0 AS ProcPer, DATE_FORMAT(e.DocumentDate, ''%Y/%m'') AS PeriodID, 0 AS Inherited, e.CreatorID, e.CreatedDate, ',
        'IFNULL((SELECT LEAST(100, ROUND(100 * SUM(n.QtyUM1) / NULLIF((SELECT SUM(x.QtyUM1) FROM IM_tblMoveItem x WHERE x.MRowID = e.MRowID), 0))) ',
        'FROM IM_tblMoveItem n WHERE n.IXMRowID = e.MRowID AND n.MRowID <> e.MRowID), 0) AS ProgrIX ',
        'FROM GA_tblEntry e JOIN IM_tblMove m ON m.MRowID = e.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID ',
        'LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = '''' WHERE e.TransID = ? OR (? = ''IN'' AND e.TransID = ''IX'')) G ',
        IFNULL(`Where`, ''), ' ORDER BY G.DocumentDate, G.DocumentID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt USING @IM_TransID, @IM_TransID;
    DEALLOCATE PREPARE IM_stmt;
END //

-- Writes the stock lines of transfer MRowID from its move lines; MM's issues to orders (ME, OE) go out of StoreID1, its returns
-- from orders (MI, OI) come into StoreID2, else StoreID1.
CREATE PROCEDURE IM_spMove_Post(IN MRowID VARCHAR(20), IN TransID VARCHAR(10))
BEGIN
    DELETE i FROM IM_tblEntryItem i WHERE i.MRowID = MRowID;
    INSERT INTO IM_tblEntryItem (RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, IRSRowID, SODRowID, ItemID, ColorID, SizeID, AbcID, LotID,
           QtyUM1, QtyUM2, QtyUM3, CostAmt, StoreID, LocalID, IvmAcctID, OffAcctID, IsFixed, IsScale, IdentityID, RdRowID, Remark1, Remark2,
           ViewF3ID, IsInput, iRow)
    SELECT CONCAT(LEFT(m.RowID, 18), '.', d.IsInput), m.MRowID, m.SOMRowID, m.MPMRowID, m.MOMRowID, m.IRSRowID, m.SODRowID, m.ItemID, m.ColorID,
           m.SizeID, m.AbcID, m.LotID, m.QtyUM1, m.QtyUM2, m.QtyUM3, m.CostAmt,
           IF(d.IsInput AND (m.StoreID2 <> '' OR TransID NOT IN ('MI', 'OI')), m.StoreID2, m.StoreID1),
           IF(d.IsInput AND (m.StoreID2 <> '' OR TransID NOT IN ('MI', 'OI')), m.LocalID2, m.LocalID1), m.IvmAcctID, m.IvmAcctID, m.IsFixed,
           m.IsScale, m.IdentityID, m.RdRowID, m.Remark1, m.Remark2,
           m.ViewF3ID, d.IsInput, m.iRow
      FROM IM_tblMoveItem m
      JOIN (SELECT 0 AS IsInput UNION ALL SELECT 1) d
        ON (d.IsInput = 0 AND IFNULL(TransID, '') IN ('IT', 'IX', 'ME', 'OE'))
        OR (d.IsInput = 1 AND IFNULL(TransID, '') IN ('IT', 'IN', 'MI', 'OI'))
     WHERE m.MRowID = MRowID AND m.ItemID <> '';
END //

-- Adds or changes a transfer and puts the delivery/invoice data and the lines staged under SessionID in place of its old ones;
-- returns MRowID, DocumentID, IsReturn. An empty number with IsAutoID gets the next one on FixedID.
CREATE PROCEDURE IM_spMove_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN EntryTime DATETIME,
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN ObjectID2 VARCHAR(50), IN BranchID VARCHAR(10),
    IN BranchID2 VARCHAR(10), IN TransID VARCHAR(10), IN IEModeID VARCHAR(50), IN StageID VARCHAR(50), IN OffAcctID VARCHAR(50),
    IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN DebtID VARCHAR(50), IN SysID VARCHAR(20), IN iOffset TINYINT,
    IN iSource TINYINT, IN iData TINYINT, IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN FixedID VARCHAR(50),
    IN LenNo TINYINT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN, IN SessionID VARCHAR(20))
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
           e.Memo2 = IFNULL(Memo2, ''), e.ObjectID = IFNULL(ObjectID, ''), e.BranchID = IFNULL(BranchID, ''), e.TransID = IFNULL(TransID, ''),
           e.ProjID = IFNULL(ProjID, ''), e.iData = IFNULL(iData, 1), e.iApp = IFNULL(iApp, 3), e.SysID = IFNULL(SysID, '')
     WHERE e.MRowID = vID;
    REPLACE INTO IM_tblMove (MRowID, ObjectID2, BranchID2, IEModeID, StageID, OffAcctID, ProjID, JobID, CostID, DebtID, iOffset, iSource)
    VALUES (vID, IFNULL(ObjectID2, ''), IFNULL(BranchID2, ''), IFNULL(IEModeID, ''), IFNULL(StageID, ''), IFNULL(OffAcctID, ''),
            IFNULL(ProjID, ''), IFNULL(JobID, ''), IFNULL(CostID, ''), IFNULL(DebtID, ''), IFNULL(iOffset, 0), IFNULL(iSource, 0));
    IF EXISTS (SELECT 1 FROM GA_tblEntryDev v WHERE v.SessionID = SessionID) THEN
        DELETE v FROM GA_tblEntryDev v WHERE v.MRowID = vID AND v.SessionID = '';
        UPDATE GA_tblEntryDev v SET v.MRowID = vID, v.SessionID = '' WHERE v.SessionID = SessionID;
    END IF;
    IF EXISTS (SELECT 1 FROM IM_tmpMoveItem t WHERE t.SessionID = SessionID) THEN
        DELETE i FROM IM_tblMoveItem i
         WHERE i.MRowID = vID AND NOT EXISTS (SELECT 1 FROM IM_tmpMoveItem t WHERE t.SessionID = SessionID AND t.RowID = i.RowID AND t.IsDel = 0);
        REPLACE INTO IM_tblMoveItem (RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, IXMRowID, IRSRowID, SODRowID, ItemID, ColorID, SizeID, AbcID,
               LotID, QtyUM1, QtyUM2, QtyUM3, CostAmt, StoreID1, StoreID2, LocalID1, LocalID2, IvmAcctID, IsFixed, IsScale, IdentityID, RdRowID,
               Remark1, Remark2, ViewF3ID, iRow)
        SELECT t.RowID, vID, t.SOMRowID, t.MPMRowID, t.MOMRowID, t.IXMRowID, t.IRSRowID, t.SODRowID, t.ItemID, t.ColorID, t.SizeID, t.AbcID,
               t.LotID, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.CostAmt, t.StoreID1, t.StoreID2, t.LocalID1, t.LocalID2, t.IvmAcctID, t.IsFixed, t.IsScale,
               t.IdentityID, t.RdRowID, t.Remark1, t.Remark2, t.ViewF3ID, t.iRow
          FROM IM_tmpMoveItem t
         WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.ItemID <> '';
        DELETE t FROM IM_tmpMoveItem t WHERE t.SessionID = SessionID;
    END IF;
    CALL IM_spMove_Post(vID, TransID);
    SELECT vID AS MRowID, vDoc AS DocumentID, TRUE AS IsReturn;
END //

CREATE PROCEDURE IM_spMove_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN LoginID VARCHAR(20))
BEGIN
    DELETE i FROM IM_tblEntryItem i WHERE i.MRowID = MRowID;
    DELETE i FROM IM_tblMoveItem i WHERE i.MRowID = MRowID;
    DELETE m FROM IM_tblMove m WHERE m.MRowID = MRowID;
    DELETE v FROM GA_tblEntryDev v WHERE v.MRowID = MRowID;
    DELETE e FROM GA_tblEntry e WHERE e.MRowID = MRowID;
END //

-- The header of the IX (IXID) an IN takes in, or of the requisition (RSID) a transfer issues against.
CREATE PROCEDURE IM_spMove_Info(IN IXID VARCHAR(20), IN RSID VARCHAR(20))
BEGIN
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.Memo1, e.Memo2, e.ObjectID, IFNULL(m.ObjectID2, IFNULL(r.ObjectID2, '')) AS ObjectID2,
           e.BranchID, IFNULL(m.BranchID2, '') AS BranchID2, IFNULL(m.IEModeID, IFNULL(r.IEModeID, '')) AS IEModeID, e.iData
      FROM GA_tblEntry e LEFT JOIN IM_tblMove m ON m.MRowID = e.MRowID LEFT JOIN IM_tblRequire r ON r.MRowID = e.MRowID
     WHERE e.MRowID = IF(IFNULL(IXID, '') <> '', IXID, RSID);
END //

-- One line of the grid, staged under SessionID (RowState Deleted: the line is dropped on save; a new line gets its RowID here).
CREATE PROCEDURE IM_spMoveTmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN SOMRowID VARCHAR(20),
    IN MPMRowID VARCHAR(20), IN MOMRowID VARCHAR(20), IN IXMRowID VARCHAR(20), IN IRSRowID VARCHAR(20), IN SODRowID VARCHAR(20),
    IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN AbcID VARCHAR(50), IN LotID VARCHAR(50),
    IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4), IN CostAmt DECIMAL(18,4), IN StoreID1 VARCHAR(50),
    IN StoreID2 VARCHAR(50), IN LocalID1 VARCHAR(50), IN LocalID2 VARCHAR(50), IN IvmAcctID VARCHAR(50), IN IsFixed BOOLEAN,
    IN IsScale BOOLEAN, IN IdentityID VARCHAR(20), IN RdRowID VARCHAR(20), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250),
    IN ViewF3ID VARCHAR(50), IN iRow INT, IN RowState VARCHAR(10))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        IF IFNULL(RowID, '') <> '' THEN
            REPLACE INTO IM_tmpMoveItem (SessionID, RowID, IsDel) VALUES (SessionID, RowID, 1);
        END IF;
    ELSE
        REPLACE INTO IM_tmpMoveItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, IXMRowID, IRSRowID, SODRowID, ItemID, ColorID,
               SizeID, AbcID, LotID, QtyUM1, QtyUM2, QtyUM3, CostAmt, StoreID1, StoreID2, LocalID1, LocalID2, IvmAcctID, IsFixed, IsScale,
               IdentityID, RdRowID, Remark1, Remark2, ViewF3ID, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), IFNULL(MRowID, ''), IFNULL(SOMRowID, ''),
               IFNULL(MPMRowID, ''), IFNULL(MOMRowID, ''), IFNULL(IXMRowID, ''), IFNULL(IRSRowID, ''), IFNULL(SODRowID, ''), IFNULL(ItemID, ''),
               IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(AbcID, ''), IFNULL(LotID, ''), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0),
               IFNULL(QtyUM3, 0), IFNULL(CostAmt, 0), IFNULL(StoreID1, ''), IFNULL(StoreID2, ''), IFNULL(LocalID1, ''), IFNULL(LocalID2, ''),
               IFNULL(IvmAcctID, ''), IFNULL(IsFixed, 0), IFNULL(IsScale, 0), IFNULL(IdentityID, ''), IFNULL(RdRowID, ''), IFNULL(Remark1, ''),
               IFNULL(Remark2, ''), IFNULL(ViewF3ID, ''), IFNULL(iRow, 0));
    END IF;
END //

-- MM's material transfers stage their lines through the same table.
CREATE PROCEDURE IM_spMoveItem_Save1(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN SOMRowID VARCHAR(20), IN MPMRowID VARCHAR(20),
    IN MOMRowID VARCHAR(20), IN IXMRowID VARCHAR(20), IN IRSRowID VARCHAR(20), IN SODRowID VARCHAR(20), IN ItemID VARCHAR(50),
    IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN AbcID VARCHAR(50), IN LotID VARCHAR(50), IN QtyUM1 DECIMAL(18,4),
    IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4), IN CostAmt DECIMAL(18,4), IN StoreID1 VARCHAR(50), IN StoreID2 VARCHAR(50),
    IN LocalID1 VARCHAR(50), IN LocalID2 VARCHAR(50), IN IvmAcctID VARCHAR(50), IN IsFixed BOOLEAN, IN IsScale BOOLEAN,
    IN IdentityID VARCHAR(20), IN RdRowID VARCHAR(20), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN ViewF3ID VARCHAR(50),
    IN iRow INT, IN RowState VARCHAR(10))
BEGIN
    CALL IM_spMoveTmp_Save(SessionID, RowID, '', SOMRowID, MPMRowID, MOMRowID, IXMRowID, IRSRowID, SODRowID, ItemID, ColorID, SizeID,
         AbcID, LotID, QtyUM1, QtyUM2, QtyUM3, CostAmt, StoreID1, StoreID2, LocalID1, LocalID2, IvmAcctID, IsFixed, IsScale, IdentityID,
         RdRowID, Remark1, Remark2, ViewF3ID, iRow, RowState);
END //

-- The select list of a move line q with its item's names, units and lot (and Extra columns), from From with one ? for Arg.
CREATE PROCEDURE IM_spMoveItem_Out(IN `From` TEXT, IN Arg VARCHAR(50), IN Extra TEXT)
BEGIN
    SET @IM_arg = Arg;
    SET @IM_sql = CONCAT('SELECT q.RowID, q.MRowID, q.SOMRowID, q.MPMRowID, q.MOMRowID, q.IXMRowID, q.IRSRowID, q.SODRowID, q.ItemID, q.ColorID, ',
        'q.SizeID, q.AbcID, q.LotID, q.QtyUM1, q.QtyUM2, q.QtyUM3, q.CostAmt, q.StoreID1, q.StoreID2, q.LocalID1, q.LocalID2, q.IvmAcctID, ',
        'q.IsFixed, q.IsScale, q.IdentityID, q.RdRowID, q.Remark1, q.Remark2, q.ViewF3ID, q.iRow, q.StoreID1 AS StoreID, q.LocalID1 AS LocalID, ',
        'IFNULL(l.LotNo, '''') AS LotNo, IF(q.QtyUM1 = 0, 0, q.CostAmt / q.QtyUM1) AS CostUM1, IF(q.QtyUM2 = 0, 0, q.CostAmt / q.QtyUM2) AS CostUM2, ',
        'IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2, IFNULL(c.UMID3, '''') AS UMID3, ',
        'IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.iDecUM1, 2) AS iDecUM1, IFNULL(c.iDecUM2, 2) AS iDecUM2, ',
        'IFNULL(c.iDecUM3, 2) AS iDecUM3, IFNULL(c.IsLotSeri, 0) AS IsLotSeri, ',
        'IF(EXISTS (SELECT 1 FROM IM_tblMoveItem n WHERE q.MRowID <> '''' AND n.IXMRowID = q.MRowID AND n.MRowID <> q.MRowID AND n.ItemID = q.ItemID) ',
        'OR EXISTS (SELECT 1 FROM IM_tblConfirmItem f WHERE f.IVDRowID LIKE CONCAT(LEFT(q.RowID, 18), ''.%'')), 2, 0) AS iLocked, '''' AS CellHint, IFNULL(so.OrderID, '''') AS SOID', IFNULL(Extra, ''), ' ',
        ' FROM (SELECT q.* ', `From`, ') q', ' LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID LEFT JOIN CL_tblItemLot l ON l.LotID = q.LotID LEFT JOIN SM_tblOrder so ON so.MRowID = q.SOMRowID ORDER BY q.iRow');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt USING @IM_arg;
    DEALLOCATE PREPARE IM_stmt;
END //

-- The lines of transfer MRowID, or (IsTemp) those staged under the SessionID given as MRowID.
CREATE PROCEDURE IM_spMoveItem_Load(IN UserID VARCHAR(20), IN TransIV VARCHAR(10), IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    IF IFNULL(IsTemp, 0) THEN
        CALL IM_spMoveItem_Out('FROM IM_tmpMoveItem q WHERE q.SessionID = ? AND q.IsDel = 0', MRowID, '');
    ELSE
        CALL IM_spMoveItem_Out('FROM IM_tblMoveItem q WHERE q.MRowID = ?', MRowID, '');
    END IF;
END //

-- The lines of the IXs picked under SessionID (IsLoad 0: every line of the documents in CZ_tblSelectedList, less what INs took
-- in already; IsLoad 1: the lines ticked in CZ_tblItemList, dRowID = the IX line, or, for a number typed in the box and handed on
-- as SessionID, what is left of every line of that IX), as new IN lines (IXMRowID the IX).
CREATE PROCEDURE IM_spMoveItem_GIX(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    SET @IM_sid = SessionID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttGet;
    CREATE TEMPORARY TABLE IM_ttGet AS
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, x.SOMRowID, x.MPMRowID, x.MOMRowID, x.MRowID AS IXMRowID, x.IRSRowID,
           x.SODRowID, x.ItemID, x.ColorID, x.SizeID, x.AbcID, x.LotID,
           IF(k.dRowID IS NOT NULL, k.QtyUM1, x.QtyUM1 - IFNULL((SELECT SUM(n.QtyUM1) FROM IM_tblMoveItem n WHERE n.IXMRowID = x.MRowID AND n.MRowID <> x.MRowID AND n.ItemID = x.ItemID), 0)) AS QtyUM1,
           IF(k.dRowID IS NOT NULL, k.QtyUM2, x.QtyUM2) AS QtyUM2, IF(k.dRowID IS NOT NULL, k.QtyUM3, x.QtyUM3) AS QtyUM3, x.CostAmt, x.StoreID1,
           x.RowID AS dRowID, x.StoreID2, x.LocalID1, x.LocalID2, x.IvmAcctID, x.IsFixed, x.IsScale, x.IdentityID, x.RdRowID, x.Remark1, x.Remark2, x.ViewF3ID,
           x.iRow, e.DocumentID
      FROM IM_tblMoveItem x JOIN GA_tblEntry e ON e.MRowID = x.MRowID
      LEFT JOIN CZ_tblItemList k ON k.SessionID = SessionID AND k.dRowID = x.RowID
     WHERE (IFNULL(IsLoad, 0) AND (k.dRowID IS NOT NULL OR (e.DocumentID = SessionID AND e.TransID = 'IX')))
        OR (NOT IFNULL(IsLoad, 0) AND EXISTS (SELECT 1 FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID AND s.MRowID = x.MRowID));
    CALL IM_spMoveItem_Out('FROM IM_ttGet q WHERE q.QtyUM1 > 0 OR ? = ''x''', '', ', q.dRowID, q.DocumentID');
    DROP TEMPORARY TABLE IF EXISTS IM_ttGet;
END //

-- The lines of the issue requisitions (IS) picked under SessionID (or of the one whose number was typed in the box, handed on as
-- SessionID with IsLoad), less what transfers issued against them, as transfer lines.
CREATE PROCEDURE IM_spMoveItem_GRS(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttGet;
    CREATE TEMPORARY TABLE IM_ttGet AS
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, r.SOMRowID, r.MPMRowID, r.MOMRowID, '' AS IXMRowID, r.RowID AS IRSRowID,
           r.SODRowID, r.ItemID, r.ColorID, r.SizeID, r.AbcID, r.LotID,
           IF(k.dRowID IS NOT NULL, k.QtyUM1, r.QtyUM1 - IFNULL((SELECT SUM(n.QtyUM1) FROM IM_tblMoveItem n WHERE n.IRSRowID = r.RowID), 0)) AS QtyUM1,
           IF(k.dRowID IS NOT NULL, k.QtyUM2, r.QtyUM2) AS QtyUM2, IF(k.dRowID IS NOT NULL, k.QtyUM3, r.QtyUM3) AS QtyUM3, CAST(0 AS DECIMAL(18,4)) AS CostAmt,
           r.RowID AS dRowID, e.DocumentID, r.StoreID AS StoreID1, '' AS StoreID2, r.LocalID AS LocalID1, '' AS LocalID2, '' AS IvmAcctID, FALSE AS IsFixed, FALSE AS IsScale,
           '' AS IdentityID, '' AS RdRowID, r.Remark1, r.Remark2, r.ViewF3ID, r.iRow
      FROM IM_tblRequireItem r JOIN GA_tblEntry e ON e.MRowID = r.MRowID
      LEFT JOIN CZ_tblItemList k ON k.SessionID = SessionID AND k.dRowID = r.RowID
     WHERE (IFNULL(IsLoad, 0) AND (k.dRowID IS NOT NULL OR e.DocumentID = SessionID))
        OR (NOT IFNULL(IsLoad, 0) AND EXISTS (SELECT 1 FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID AND s.MRowID = r.MRowID));
    CALL IM_spMoveItem_Out('FROM IM_ttGet q WHERE q.QtyUM1 > 0 OR ? = ''x''', '', ', q.dRowID, q.DocumentID');
    DROP TEMPORARY TABLE IF EXISTS IM_ttGet;
END //

-- The lines of the identity labels scanned under SessionID (SS_frmIdentityRget: SS_tmpIdentity), out of the store each was scanned in,
-- and of the scale (SS_tmpItemScale, weighed lines: IsScale; the item is the first part of ViewI3ID), out of the store weighed in.
CREATE PROCEDURE IM_spMoveItem_GSS(IN SessionID VARCHAR(20), IN TransID VARCHAR(10))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttGet;
    CREATE TEMPORARY TABLE IM_ttGet LIKE IM_tblMoveItem;
    INSERT INTO IM_ttGet (RowID, SOMRowID, ItemID, AbcID, QtyUM1, QtyUM2, QtyUM3, StoreID1, LocalID1, IvmAcctID, IsScale, IdentityID, RdRowID, iRow)
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20), s.SOmRowID, l.ItemID, s.AbcID, s.QtyUM1, s.QtyUM2, s.QtyUM3, s.StoreID, s.LocalID,
           IF(s.IvmAcctID = '', IFNULL(c.IvmAcctID, ''), s.IvmAcctID), 1, s.IdentityID, s.RdRowID, ROW_NUMBER() OVER (ORDER BY s.CreatedDate, s.IdentityID)
      FROM SS_tmpIdentity s JOIN SS_tblIdentityList l ON l.IdentityID = s.IdentityID LEFT JOIN CL_tblItemList c ON c.ItemID = l.ItemID
     WHERE s.SessionID = SessionID;
    INSERT INTO IM_ttGet (RowID, ItemID, AbcID, QtyUM1, QtyUM2, QtyUM3, StoreID1, LocalID1, IsScale, RdRowID, iRow)
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20), SUBSTRING_INDEX(s.ViewI3ID, '|', 1), s.AbcID, s.QtyUM1, s.QtyUM2, s.QtyUM3, s.StoreID, s.LocalID,
           1, s.RdRowID, s.RowNo
      FROM SS_tmpItemScale s WHERE s.SessionID = SessionID AND s.ViewI3ID <> '';
    CALL IM_spMoveItem_Out('FROM IM_ttGet q WHERE q.MRowID = ?', '', ', '''' AS RSID');
    DROP TEMPORARY TABLE IF EXISTS IM_ttGet;
END //

-- The lines of document DataID, taken over as new lines of the transfer being entered (EntryID its SessionID).
CREATE PROCEDURE IM_spMoveItem_IHR(IN DataID VARCHAR(20), IN EntryID VARCHAR(20), IN TransID2 VARCHAR(10))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttGet;
    CREATE TEMPORARY TABLE IM_ttGet AS
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, x.SOMRowID, x.MPMRowID, x.MOMRowID, x.IXMRowID, x.IRSRowID, x.SODRowID,
           x.ItemID, x.ColorID, x.SizeID, x.AbcID, x.LotID, x.QtyUM1, x.QtyUM2, x.QtyUM3, x.CostAmt, x.StoreID1, x.StoreID2, x.LocalID1, x.LocalID2,
           x.IvmAcctID, x.IsFixed, x.IsScale, x.IdentityID, x.RdRowID, x.Remark1, x.Remark2, x.ViewF3ID, x.iRow
      FROM IM_tblMoveItem x WHERE x.MRowID = DataID;
    CALL IM_spMoveItem_Out('FROM IM_ttGet q WHERE ? = ''''', '', '');
    DROP TEMPORARY TABLE IF EXISTS IM_ttGet;
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_IM_tmpMoveItem.
CREATE PROCEDURE IM_spMoveItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @IM_sql = CONCAT('SELECT s.*, IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2 FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_IM_tmpMoveItem'), '`', '``'), '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt;
    DEALLOCATE PREPARE IM_stmt;
END //

-- The staged lines that issue more than their requisition line asks (what is left of it after the other transfers).
CREATE PROCEDURE IM_spMoveItem_Limit(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT t.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, r.QtyUM1 AS QtyRS,
           IFNULL((SELECT SUM(n.QtyUM1) FROM IM_tblMoveItem n WHERE n.IRSRowID = r.RowID AND n.MRowID <> IFNULL(MRowID, '')), 0) AS QtyDone,
           t.QtyUM1
      FROM IM_tmpMoveItem t JOIN IM_tblRequireItem r ON r.RowID = t.IRSRowID LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID
     WHERE t.SessionID = SessionID AND t.IsDel = 0
       AND t.QtyUM1 + IFNULL((SELECT SUM(n.QtyUM1) FROM IM_tblMoveItem n WHERE n.IRSRowID = r.RowID AND n.MRowID <> IFNULL(MRowID, '')), 0) > r.QtyUM1;
END //

DELIMITER ;

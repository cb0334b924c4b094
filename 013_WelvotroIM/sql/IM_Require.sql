-- Stock requisitions of IM (IM_clsRequire: IS to issue, IR to receive; TransIV the voucher that carries them out, TransRQ the
-- source it asks for). The header is the general entry (GA_tblEntry) with IM_tblRequire; IM_tblRequireItem the lines,
-- IM_tmpRequireItem those a save stages under its SessionID. ProgrRS: the share (%) of the lines' quantity that stock vouchers
-- (IM_tblEntryItem.IRSRowID, IM_tblMoveItem.IRSRowID) and receipts (PM_tblReceiveItem.IRSRowID) have carried out.

CREATE TABLE IM_tblRequire (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    DocumentID  VARCHAR(50)  NOT NULL DEFAULT '',
    AssignTo    VARCHAR(20)  NOT NULL DEFAULT '',
    TransRQ     VARCHAR(10)  NOT NULL DEFAULT '',
    TransIV     VARCHAR(10)  NOT NULL DEFAULT '',
    IEModeID    VARCHAR(50)  NOT NULL DEFAULT '',
    ObjectID2   VARCHAR(50)  NOT NULL DEFAULT '',
    DevTruckID  VARCHAR(50)  NOT NULL DEFAULT '',
    DevAddrID   VARCHAR(50)  NOT NULL DEFAULT '',
    DevShipNo   TINYINT UNSIGNED NOT NULL DEFAULT 0,
    DevDate     DATE         NULL,
    DevDate1    DATETIME     NULL,
    DevDate2    DATETIME     NULL,
    ContDate    DATE         NULL,
    DeclDate    DATE         NULL,
    DevAddr     VARCHAR(500) NOT NULL DEFAULT '',
    DevRequirer VARCHAR(250) NOT NULL DEFAULT '',
    DevShipper  VARCHAR(250) NOT NULL DEFAULT '',
    DevReceiver VARCHAR(250) NOT NULL DEFAULT '',
    DevChecker  VARCHAR(250) NOT NULL DEFAULT '',
    DevDriver   VARCHAR(250) NOT NULL DEFAULT '',
    DevRemark   VARCHAR(500) NOT NULL DEFAULT ''
);

CREATE TABLE IM_tblRequireItem (
    RowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    POMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    MOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    EOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    IRSDRowID VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID     VARCHAR(50)   NOT NULL DEFAULT '',
    LotID     VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3    DECIMAL(18,4) NOT NULL DEFAULT 0,
    StoreID   VARCHAR(50)   NOT NULL DEFAULT '',
    LocalID   VARCHAR(50)   NOT NULL DEFAULT '',
    MachineID VARCHAR(50)   NOT NULL DEFAULT '',
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    ViewF3ID  VARCHAR(160)  NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    KEY (MRowID)
);

CREATE TABLE IM_tmpRequireItem LIKE IM_tblRequireItem;
ALTER TABLE IM_tmpRequireItem ADD SessionID VARCHAR(20) NOT NULL DEFAULT '' FIRST, ADD IsDel BOOLEAN NOT NULL DEFAULT 0,
    DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

DELIMITER //

-- The quantity (unit 1) that stock vouchers have carried out of requisition line RowID.
CREATE FUNCTION IM_fnQtyRS(pRowID VARCHAR(20)) RETURNS DECIMAL(18,4) READS SQL DATA
BEGIN
    RETURN IFNULL((SELECT SUM(i.QtyUM1) FROM IM_tblEntryItem i
                    WHERE i.IRSRowID = pRowID AND NOT EXISTS (SELECT 1 FROM IM_tblMove m WHERE m.MRowID = i.MRowID)), 0)
         + IFNULL((SELECT SUM(m.QtyUM1) FROM IM_tblMoveItem m WHERE m.IRSRowID = pRowID), 0)
         + IFNULL((SELECT SUM(p.QtyUM1) FROM PM_tblReceiveItem p WHERE p.IRSRowID = pRowID), 0);
END //

-- How far requisition MRowID is carried out (%): the share of its lines' quantity that later documents took (IM_fnQtyRS).
CREATE FUNCTION IM_fnRequireProgr(MRowID VARCHAR(20)) RETURNS DECIMAL(18,2) READS SQL DATA
BEGIN
    RETURN IFNULL((SELECT LEAST(100, ROUND(100 * SUM(LEAST(i.QtyUM1, IM_fnQtyRS(i.RowID))) / NULLIF(SUM(i.QtyUM1), 0)))
                     FROM IM_tblRequireItem i WHERE i.MRowID = MRowID), 0);
END //

-- The requisitions of TransID, or meant for the document TransID (TransIV) a picker fills, that Where (alias R) selects.
CREATE PROCEDURE IM_spRequire_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @IM_TransID = TransID;
    SET @IM_sql = CONCAT('SELECT R.* FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.EntryTime, e.Memo1, e.Memo2, e.ObjectID, ',
        'IFNULL(o.ObjectName1, '''') AS ObjectName1, e.BranchID, e.TransID, e.iData, e.iApp, e.iClosed, e.SysID, e.CreatorID, e.CreatedDate, ',
        'q.AssignTo, q.TransRQ, q.TransIV, q.IEModeID, q.ObjectID2, q.DevTruckID, q.DevAddrID, q.DevShipNo, q.DevDate, q.DevDate1, q.DevDate2, ',
        'q.ContDate, q.DeclDate, q.DevAddr, q.DevRequirer, q.DevShipper, q.DevReceiver, q.DevChecker, q.DevDriver, q.DevRemark, ',
        'DATE_FORMAT(e.DocumentDate, ''%Y/%m'') AS PeriodID, 0 AS Inherited, ',
        'IM_fnRequireProgr(e.MRowID) AS ProgrRS ',
        'FROM GA_tblEntry e JOIN IM_tblRequire q ON q.MRowID = e.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID ',
        'WHERE e.TransID = ? OR q.TransIV = ? OR IFNULL(?, '''') = '''') R ', IFNULL(`Where`, ''), ' ORDER BY R.DocumentDate, R.DocumentID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt USING @IM_TransID, @IM_TransID, @IM_TransID;
    DEALLOCATE PREPARE IM_stmt;
END //

-- The header of requisition ISRID, its key or number (a voucher issues against it); its stage is that of the order its lines name.
CREATE PROCEDURE IM_spRequire_Get(IN TransIV VARCHAR(10), IN ISRID VARCHAR(20), IN OrderID VARCHAR(50))
BEGIN
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.Memo1, e.Memo2, e.ObjectID, e.BranchID, e.TransID, q.TransRQ, q.TransIV, q.IEModeID,
           q.IEModeID AS IEModeID1, q.IEModeID AS IEModeID2, q.ObjectID2, q.AssignTo, q.DevTruckID, q.DevAddr, q.DevDate,
           q.DevShipper, q.DevReceiver, q.DevDriver, FALSE AS IsWrap, '' AS DevTel, '' AS DevMobile,
           IFNULL((SELECT MAX(o.StageID) FROM IM_tblRequireItem i JOIN MM_tblOrder o ON o.MRowID = i.MOMRowID WHERE i.MRowID = e.MRowID), '') AS StageID
      FROM GA_tblEntry e JOIN IM_tblRequire q ON q.MRowID = e.MRowID
     WHERE e.MRowID = ISRID OR e.DocumentID = ISRID OR (IFNULL(ISRID, '') = '' AND e.DocumentID = OrderID);
END //

-- Adds or changes a requisition and puts the lines staged under SessionID in place of its old ones.
CREATE PROCEDURE IM_spRequire_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN AssignTo VARCHAR(20), IN BranchID VARCHAR(10), IN TransID VARCHAR(10),
    IN TransRQ VARCHAR(10), IN TransIV VARCHAR(10), IN IEmodeID VARCHAR(50), IN DevTruckID VARCHAR(50), IN DevAddrID VARCHAR(50),
    IN DevShipNo TINYINT UNSIGNED, IN DevDate DATE, IN DevDate1 DATETIME, IN DevDate2 DATETIME, IN ContDate DATE, IN DeclDate DATE,
    IN DevAddr VARCHAR(500), IN DevRequirer VARCHAR(250), IN DevShipper VARCHAR(250), IN DevReceiver VARCHAR(250),
    IN DevChecker VARCHAR(250), IN DevDriver VARCHAR(250), IN DevRemark VARCHAR(500), IN iApp TINYINT, IN CreatorID VARCHAR(20),
    IN iSave TINYINT, IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(50) DEFAULT IFNULL(DocumentID, '');
    IF vDoc = '' AND IFNULL(IsAutoID, 0) THEN SET vDoc = IM_fnNextID(TransID, FixedID, LenNo, IsFront); END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO GA_tblEntry (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE GA_tblEntry e
       SET e.DocumentID = vDoc, e.DocumentDate = DocumentDate, e.Memo1 = IFNULL(Memo1, ''), e.Memo2 = IFNULL(Memo2, ''),
           e.ObjectID = IFNULL(ObjectID, ''), e.BranchID = IFNULL(BranchID, ''), e.TransID = IFNULL(TransID, ''), e.iApp = IFNULL(iApp, 3)
     WHERE e.MRowID = vID;
    REPLACE INTO IM_tblRequire (MRowID, DocumentID, AssignTo, TransRQ, TransIV, IEModeID, DevTruckID, DevAddrID, DevShipNo, DevDate, DevDate1, DevDate2,
           ContDate, DeclDate, DevAddr, DevRequirer, DevShipper, DevReceiver, DevChecker, DevDriver, DevRemark)
    VALUES (vID, vDoc, IFNULL(AssignTo, ''), IFNULL(TransRQ, ''), IFNULL(TransIV, ''), IFNULL(IEmodeID, ''), IFNULL(DevTruckID, ''),
            IFNULL(DevAddrID, ''), IFNULL(DevShipNo, 0), DevDate, DevDate1, DevDate2, ContDate, DeclDate, IFNULL(DevAddr, ''),
            IFNULL(DevRequirer, ''), IFNULL(DevShipper, ''), IFNULL(DevReceiver, ''), IFNULL(DevChecker, ''), IFNULL(DevDriver, ''),
            IFNULL(DevRemark, ''));
    IF EXISTS (SELECT 1 FROM IM_tmpRequireItem t WHERE t.SessionID = SessionID) THEN
        DELETE i FROM IM_tblRequireItem i
         WHERE i.MRowID = vID AND NOT EXISTS (SELECT 1 FROM IM_tmpRequireItem t WHERE t.SessionID = SessionID AND t.RowID = i.RowID AND t.IsDel = 0);
        REPLACE INTO IM_tblRequireItem (RowID, MRowID, SOMRowID, MPMRowID, POMRowID, MOMRowID, EOMRowID, IRSDRowID, SODRowID, ItemID, ColorID,
               SizeID, AbcID, LotID, QtyUM1, QtyUM2, QtyUM3, StoreID, LocalID, MachineID, Remark1, Remark2, ViewF3ID, iRow)
        SELECT t.RowID, vID, t.SOMRowID, t.MPMRowID, t.POMRowID, t.MOMRowID, t.EOMRowID, t.IRSDRowID, t.SODRowID, t.ItemID, t.ColorID, t.SizeID,
               t.AbcID, t.LotID, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.StoreID, t.LocalID, t.MachineID, t.Remark1, t.Remark2, t.ViewF3ID, t.iRow
          FROM IM_tmpRequireItem t WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.ItemID <> '';
        DELETE t FROM IM_tmpRequireItem t WHERE t.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, vDoc AS DocumentID, TRUE AS IsReturn;
END //

-- A requisition that vouchers have issued against stays.
CREATE PROCEDURE IM_spRequire_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN LoginID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM IM_tblRequireItem i WHERE i.MRowID = MRowID AND IM_fnQtyRS(i.RowID) <> 0) THEN
        DELETE i FROM IM_tblRequireItem i WHERE i.MRowID = MRowID;
        DELETE q FROM IM_tblRequire q WHERE q.MRowID = MRowID;
        DELETE e FROM GA_tblEntry e WHERE e.MRowID = MRowID;
    END IF;
END //

CREATE PROCEDURE IM_spRequire_Set(IN MRowID VARCHAR(20), IN DevAddrID VARCHAR(50))
BEGIN
    UPDATE IM_tblRequire q LEFT JOIN CL_tblObjectAddr a ON a.MRowID = DevAddrID LEFT JOIN CL_tblObjectList c ON c.ObjectID = a.ObjectID
       SET q.DevAddrID = IFNULL(DevAddrID, ''), q.DevReceiver = IFNULL(a.Name, q.DevReceiver), q.DevAddr = IFNULL(a.Addr, q.DevAddr),
           q.DevRemark = IFNULL(c.Remark, q.DevRemark)
     WHERE q.MRowID = MRowID;
END //

CREATE PROCEDURE IM_spRequireTmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN SOMRowID VARCHAR(20),
    IN MPMRowID VARCHAR(20), IN POMRowID VARCHAR(20), IN MOMRowID VARCHAR(20), IN EOMRowID VARCHAR(20), IN IRSDRowID VARCHAR(20),
    IN SODRowID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN AbcID VARCHAR(50), IN LotID VARCHAR(50),
    IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4), IN StoreID VARCHAR(50), IN LocalID VARCHAR(50),
    IN MachineID VARCHAR(50), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN ViewF3ID VARCHAR(160), IN iRow INT, IN RowState VARCHAR(10))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        IF IFNULL(RowID, '') <> '' THEN REPLACE INTO IM_tmpRequireItem (SessionID, RowID, IsDel) VALUES (SessionID, RowID, 1); END IF;
    ELSE
        REPLACE INTO IM_tmpRequireItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, POMRowID, MOMRowID, EOMRowID, IRSDRowID, SODRowID, ItemID,
               ColorID, SizeID, AbcID, LotID, QtyUM1, QtyUM2, QtyUM3, StoreID, LocalID, MachineID, Remark1, Remark2, ViewF3ID, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), IFNULL(MRowID, ''), IFNULL(SOMRowID, ''),
               IFNULL(MPMRowID, ''), IFNULL(POMRowID, ''), IFNULL(MOMRowID, ''), IFNULL(EOMRowID, ''), IFNULL(IRSDRowID, ''), IFNULL(SODRowID, ''),
               IFNULL(ItemID, ''), IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(AbcID, ''), IFNULL(LotID, ''), IFNULL(QtyUM1, 0),
               IFNULL(QtyUM2, 0), IFNULL(QtyUM3, 0), IFNULL(StoreID, ''), IFNULL(LocalID, ''), IFNULL(MachineID, ''), IFNULL(Remark1, ''),
               IFNULL(Remark2, ''), IFNULL(ViewF3ID, ''), IFNULL(iRow, 0));
    END IF;
END //

-- The select list of requisition lines q (From with one ? for Arg) with their item's names and units, and what is carried out.
CREATE PROCEDURE IM_spRequireItem_Out(IN `From` TEXT, IN Arg VARCHAR(50))
BEGIN
    SET @IM_arg = Arg;
    SET @IM_sql = CONCAT('SELECT q.RowID, q.MRowID, q.SOMRowID, q.MPMRowID, q.POMRowID, q.MOMRowID, q.EOMRowID, q.IRSDRowID, q.SODRowID, ',
        'q.ItemID, q.ColorID, q.SizeID, q.AbcID, q.LotID, q.QtyUM1, q.QtyUM2, q.QtyUM3, q.StoreID, q.LocalID, q.MachineID, q.Remark1, q.Remark2, ',
        'q.ViewF3ID, '''' AS ViewI3ID, '''' AS ViewM3ID, q.iRow, IFNULL(l.LotNo, '''') AS LotNo, IFNULL(c.ItemName1, '''') AS ItemName1, ',
        'IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2, IFNULL(c.UMID3, '''') AS UMID3, IFNULL(c.Factor1, 1) AS Factor1, ',
        'IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.iDecUM1, 2) AS iDecUM1, IFNULL(c.iDecUM2, 2) AS iDecUM2, IFNULL(c.iDecUM3, 2) AS iDecUM3, ',
        'IFNULL(c.IsLotSeri, 0) AS IsLotSeri, IM_fnQtyRS(q.RowID) AS QtyUM1RS, CAST(0 AS DECIMAL(18,4)) AS QtyUM1MO, ',
        'CAST(0 AS DECIMAL(18,4)) AS QtyUM1OR, CAST(0 AS DECIMAL(18,4)) AS QtyUM1RM, IF(IM_fnQtyRS(q.RowID) <> 0, 2, 0) AS iLocked, ',
        ''''' AS CellHint ', ' FROM (SELECT q.* ', `From`, ') q',
        ' LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID LEFT JOIN CL_tblItemLot l ON l.LotID = q.LotID ORDER BY q.iRow');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt USING @IM_arg;
    DEALLOCATE PREPARE IM_stmt;
END //

CREATE PROCEDURE IM_spRequireItem_Load(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    IF IFNULL(IsTemp, 0) THEN
        CALL IM_spRequireItem_Out('FROM IM_tmpRequireItem q WHERE q.SessionID = ? AND q.IsDel = 0', MRowID);
    ELSE
        CALL IM_spRequireItem_Out('FROM IM_tblRequireItem q WHERE q.MRowID = ?', MRowID);
    END IF;
END //

-- The lines a picker ticked under SessionID (CZ_tblItemList: the source line in dRowID, its order in mRowID), as new requisition lines.
CREATE PROCEDURE IM_spRequireItem_Pick(IN SessionID VARCHAR(20), IN Kind VARCHAR(2))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttReq;
    CREATE TEMPORARY TABLE IM_ttReq AS
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, IF(Kind = 'SO', k.mRowID, k.SOMRowID) AS SOMRowID, k.MPMRowID,
           IF(Kind = 'PO', k.mRowID, k.POMRowID) AS POMRowID, IF(Kind = 'MO', k.mRowID, k.MOMRowID) AS MOMRowID,
           IF(Kind = 'EO', k.mRowID, '') AS EOMRowID, '' AS IRSDRowID, IF(k.SODRowID <> '', k.SODRowID, k.dRowID) AS SODRowID, k.ItemID,
           k.ColorID, k.SizeID, k.AbcID, k.LotID, k.QtyUM1, k.QtyUM2, k.QtyUM3, k.StoreID, k.LocalID, '' AS MachineID, '' AS Remark1,
           '' AS Remark2, k.ViewF3ID, 0 AS iRow
      FROM CZ_tblItemList k WHERE k.SessionID = SessionID AND k.ItemID <> '';
    CALL IM_spRequireItem_Out('FROM IM_ttReq q WHERE ? = ''''', '');
    DROP TEMPORARY TABLE IF EXISTS IM_ttReq;
END //

-- The end of the pickers' listers, their lines listed in IM_ttPick: IsLoad 0, the list; IsLoad 1, the lines ticked under SessionID as
-- new lines (Kind as Pick's; '' IE's and II's lines). A number typed in the box comes as SessionID with IsLoad 1: the lister listed
-- the document of that number and ticked its lines under it, which are cleared here once taken.
CREATE PROCEDURE IM_spRequireItem_Ticked(IN SessionID VARCHAR(20), IN Kind VARCHAR(2), IN IsLoad BOOLEAN)
BEGIN
    IF NOT IFNULL(IsLoad, 0) THEN SELECT p.* FROM IM_ttPick p;
    ELSEIF Kind = '' THEN CALL IM_spInsideItem_Pick(SessionID, 1);
    ELSE CALL IM_spRequireItem_Pick(SessionID, Kind);
    END IF;
    DELETE k FROM CZ_tblItemList k WHERE k.SessionID = SessionID AND EXISTS (SELECT 1 FROM IM_ttPick p WHERE p.DocumentID = SessionID);
    DROP TEMPORARY TABLE IF EXISTS IM_ttPick;
END //

-- The sales-order pickers' lines: IsLoad 0, those of the orders ticked (as IE's and II's picker lists them); IsLoad 1, those kept.
CREATE PROCEDURE IM_spRequireItem_SSI(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN CALL IM_spInsideItem_GSO(SessionID, TransID, IsLoad); END //
CREATE PROCEDURE IM_spRequireItem_RST(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN CALL IM_spInsideItem_GSO(SessionID, TransID, IsLoad); END //
-- The purchase-order pickers' lines (IsLoad 0): those of the orders ticked under SessionID (mRowID, dRowID: order and line); IsLoad 1: those
-- kept (a number typed in the box: every line of that order, as IM_spInsideItem_GSO).
CREATE PROCEDURE IM_spRequireItem_GPO(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttPick;
    CREATE TEMPORARY TABLE IM_ttPick AS
        SELECT d.MRowID AS mRowID, d.RowID AS dRowID, o.OrderID AS DocumentID, d.SOMRowID, d.SODRowID, d.ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
               d.ColorID, d.SizeID, d.AbcID, d.StoreID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, d.QtyUM1, d.QtyUM2, d.QtyUM3
          FROM PM_tblOrderItem d JOIN PM_tblOrder o ON o.MRowID = d.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
         WHERE EXISTS (SELECT 1 FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID AND s.MRowID = d.MRowID) OR o.OrderID = SessionID;
    INSERT INTO CZ_tblItemList (SessionID, mRowID, dRowID, SOMRowID, SODRowID, ItemID, ColorID, SizeID, AbcID, StoreID, QtyUM1, QtyUM2, QtyUM3)
    SELECT SessionID, p.mRowID, p.dRowID, p.SOMRowID, p.SODRowID, p.ItemID, p.ColorID, p.SizeID, p.AbcID, p.StoreID, p.QtyUM1, p.QtyUM2, p.QtyUM3
      FROM IM_ttPick p WHERE IFNULL(IsLoad, 0) AND p.DocumentID = SessionID;
    CALL IM_spRequireItem_Ticked(SessionID, 'PO', IsLoad);
END //
CREATE PROCEDURE IM_spRequireItem_RPI(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN CALL IM_spRequireItem_GPO(SessionID, IsLoad); END //
CREATE PROCEDURE IM_spRequireItem_SPT(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN CALL IM_spRequireItem_GPO(SessionID, IsLoad); END //
-- The production and outsourcing orders' lines (IsLoad 0), of the orders ticked under SessionID, as MM's screens write them: Kind ME
-- the materials to issue (MM_tblOrderM), MI what each order holds of a material (issued, less taken back and used by its receipts),
-- MF the products (MM_tblOrderF, no scrap). IsLoad 1: those kept (a number typed in the box: every line of that order, as
-- IM_spInsideItem_GSO).
CREATE PROCEDURE IM_spRequireItem_GMO(IN SessionID VARCHAR(20), IN Kind VARCHAR(2), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttPick;
    CREATE TEMPORARY TABLE IM_ttPick AS
        SELECT q.mRowID, q.SODRowID AS dRowID, o.OrderID AS DocumentID, q.SOMRowID, q.MPMRowID, q.SODRowID, q.ItemID,
               IFNULL(c.ItemName1, '') AS ItemName1, q.ColorID, q.SizeID, q.AbcID, q.StoreID, IFNULL(c.UMID1, '') AS UMID1,
               IFNULL(c.UMID2, '') AS UMID2, q.QtyUM1, IF(Kind = 'MI', CAST(q.QtyUM1 * IFNULL(NULLIF(c.Factor1, 0), 1) AS DECIMAL(18,4)), q.QtyUM2) AS QtyUM2,
               CAST(0 AS DECIMAL(18,4)) AS QtyUM3
          FROM (SELECT m.MRowID AS mRowID, m.SOMRowID, m.MPMRowID, m.SODRowID, m.MItemID AS ItemID, m.MColorID AS ColorID, m.MSizeID AS SizeID,
                       m.MAbcID AS AbcID, m.StoreID, m.QtyUM1, m.QtyUM2, m.iRow
                  FROM MM_tblOrderM m WHERE Kind = 'ME'
                UNION ALL
                SELECT f.MRowID, f.SOMRowID, f.MPMRowID, f.SODRowID, f.FItemID, f.FColorID, f.FSizeID, f.AbcID, f.StoreID, f.QtyUM1, f.QtyUM2, f.iRow
                  FROM MM_tblOrderF f WHERE Kind = 'MF' AND f.IsScrap = 0
                UNION ALL
                SELECT b.MOMRowID, '', '', '', b.ItemID, b.ColorID, b.SizeID, '', '',
                       SUM(b.QtyUM1) - (SELECT IFNULL(SUM(u.QtyUM1), 0) FROM MM_tblProductM u WHERE u.MOMRowID = b.MOMRowID
                                           AND u.MItemID = b.ItemID AND u.MColorID = b.ColorID AND u.MSizeID = b.SizeID), 0, 0
                  FROM MM_vwMoveBal b
                 WHERE Kind = 'MI' AND b.MOMRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID
                                                       UNION SELECT x.MRowID FROM MM_tblOrder x WHERE x.OrderID = SessionID)
                 GROUP BY b.MOMRowID, b.ItemID, b.ColorID, b.SizeID) q
          JOIN MM_tblOrder o ON o.MRowID = q.mRowID LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID
         WHERE q.QtyUM1 > 0 AND (q.mRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID) OR o.OrderID = SessionID)
         ORDER BY o.OrderID, q.iRow, q.ItemID;
    INSERT INTO CZ_tblItemList (SessionID, mRowID, dRowID, SOMRowID, MPMRowID, SODRowID, ItemID, ColorID, SizeID, AbcID, StoreID, QtyUM1, QtyUM2, QtyUM3)
    SELECT SessionID, p.mRowID, p.dRowID, p.SOMRowID, p.MPMRowID, p.SODRowID, p.ItemID, p.ColorID, p.SizeID, p.AbcID, p.StoreID, p.QtyUM1, p.QtyUM2, p.QtyUM3
      FROM IM_ttPick p WHERE IFNULL(IsLoad, 0) AND p.DocumentID = SessionID;
    CALL IM_spRequireItem_Ticked(SessionID, 'MO', IsLoad);
END //
CREATE PROCEDURE IM_spRequireItem_SME(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN TransRQ VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN CALL IM_spRequireItem_GMO(SessionID, 'ME', IsLoad); END //
CREATE PROCEDURE IM_spRequireItem_RMI(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN TransRQ VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN CALL IM_spRequireItem_GMO(SessionID, 'MI', IsLoad); END //
CREATE PROCEDURE IM_spRequireItem_RMF(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN TransRQ VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN CALL IM_spRequireItem_GMO(SessionID, 'MF', IsLoad); END //
-- An outsourcing order's products, returned to its processor (OT, as OM's return takes them).
CREATE PROCEDURE IM_spRequireItem_SOT(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN CALL IM_spRequireItem_GMO(SessionID, 'MF', IsLoad); END //
-- The materials picked in IS/IR's issue by products (IM_frmRequireCMO: CZ_tblItemList under SessionID, ViewI3ID the material as
-- item|colour|size, ViewF3ID its product, MOMRowID its order) as new lines, in the item's store.
CREATE PROCEDURE IM_spRequireItem_CMO(IN TransID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttReq;
    CREATE TEMPORARY TABLE IM_ttReq AS
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, k.SOMRowID, k.MPMRowID, '' AS POMRowID, k.MOMRowID, '' AS EOMRowID,
           '' AS IRSDRowID, k.SODRowID, SUBSTRING_INDEX(k.ViewI3ID, '|', 1) AS ItemID, SUBSTRING_INDEX(SUBSTRING_INDEX(k.ViewI3ID, '|', 2), '|', -1) AS ColorID,
           IF(k.ViewI3ID LIKE '%|%|%', SUBSTRING_INDEX(k.ViewI3ID, '|', -1), '') AS SizeID, k.AbcID, k.LotID, k.QtyUM1, k.QtyUM2, k.QtyUM3,
           IFNULL(c.StoreID, '') AS StoreID, '' AS LocalID, '' AS MachineID, '' AS Remark1, '' AS Remark2, k.ViewF3ID,
           ROW_NUMBER() OVER (ORDER BY k.MOMRowID, k.ViewF3ID, k.ViewI3ID) AS iRow
      FROM CZ_tblItemList k LEFT JOIN CL_tblItemList c ON c.ItemID = SUBSTRING_INDEX(k.ViewI3ID, '|', 1)
     WHERE k.SessionID = SessionID AND k.ViewI3ID <> '';
    CALL IM_spRequireItem_Out('FROM IM_ttReq q WHERE ? = ''''', '');
    DROP TEMPORARY TABLE IF EXISTS IM_ttReq;
END //
-- The equipment orders' part lines (EM_tblDocItem of EO, as EM's result takes them) of the orders ticked under SessionID (IsLoad 0);
-- IsLoad 1: those kept (a number typed in the box: every line of that order, as IM_spInsideItem_GSO).
CREATE PROCEDURE IM_spRequireItem_SEO(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttPick;
    CREATE TEMPORARY TABLE IM_ttPick AS
        SELECT i.MRowID AS mRowID, '' AS dRowID, o.OrderID AS DocumentID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID,
               '' AS AbcID, IFNULL(c.StoreID, '') AS StoreID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, i.QtyUM1,
               CAST(i.QtyUM1 * IFNULL(NULLIF(c.Factor1, 0), 1) AS DECIMAL(18,4)) AS QtyUM2, CAST(0 AS DECIMAL(18,4)) AS QtyUM3
          FROM EM_tblDocItem i JOIN EM_tblOrder o ON o.MRowID = i.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
         WHERE i.Kind = 'EO' AND i.SessionID = '' AND i.ItemID <> ''
           AND (i.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID) OR o.OrderID = SessionID)
         ORDER BY o.OrderID, i.iRow, i.RowID;
    INSERT INTO CZ_tblItemList (SessionID, mRowID, dRowID, ItemID, ColorID, SizeID, AbcID, StoreID, QtyUM1, QtyUM2, QtyUM3)
    SELECT SessionID, p.mRowID, p.dRowID, p.ItemID, p.ColorID, p.SizeID, p.AbcID, p.StoreID, p.QtyUM1, p.QtyUM2, p.QtyUM3
      FROM IM_ttPick p WHERE IFNULL(IsLoad, 0) AND p.DocumentID = SessionID;
    CALL IM_spRequireItem_Ticked(SessionID, 'EO', IsLoad);
END //
CREATE PROCEDURE IM_spRequireItem_OSS(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN CALL IM_spRequireItem_GPO(SessionID, IsLoad); END //

-- The lines of document DataID (a requisition, a stock voucher or a transfer) as new lines of the requisition being entered.
CREATE PROCEDURE IM_spRequireItem_IHR(IN DataID VARCHAR(20), IN EntryID VARCHAR(20), IN TransID2 VARCHAR(10))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttReq;
    CREATE TEMPORARY TABLE IM_ttReq AS
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, x.SOMRowID, x.MPMRowID, x.POMRowID, x.MOMRowID, x.EOMRowID,
           x.IRSDRowID, x.SODRowID, x.ItemID, x.ColorID, x.SizeID, x.AbcID, x.LotID, x.QtyUM1, x.QtyUM2, x.QtyUM3, x.StoreID, x.LocalID,
           x.MachineID, x.Remark1, x.Remark2, x.ViewF3ID, x.iRow
      FROM IM_tblRequireItem x WHERE x.MRowID = DataID
    UNION ALL
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20), '', i.SOMRowID, i.MPMRowID, '', i.MOMRowID, i.EOMRowID, '', i.SODRowID, i.ItemID, i.ColorID,
           i.SizeID, i.AbcID, i.LotID, i.QtyUM1, i.QtyUM2, i.QtyUM3, i.StoreID, i.LocalID, i.MachineID, i.Remark1, i.Remark2, i.ViewF3ID, i.iRow
      FROM IM_tblEntryItem i WHERE i.MRowID = DataID AND NOT EXISTS (SELECT 1 FROM IM_tblRequireItem x WHERE x.MRowID = DataID);
    CALL IM_spRequireItem_Out('FROM IM_ttReq q WHERE ? = ''''', '');
    DROP TEMPORARY TABLE IF EXISTS IM_ttReq;
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_IM_tmpRequireItem.
CREATE PROCEDURE IM_spRequireItem_Imp(IN TransID VARCHAR(10), IN OutputName VARCHAR(100))
BEGIN
    SET @IM_sql = CONCAT('SELECT s.*, IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2 FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_IM_tmpRequireItem'), '`', '``'), '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt;
    DEALLOCATE PREPARE IM_stmt;
END //

-- The staged lines that ask for less than vouchers have already carried out of them.
CREATE PROCEDURE IM_spRequireItem_Limit(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT t.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, t.QtyUM1, IM_fnQtyRS(t.RowID) AS QtyDone
      FROM IM_tmpRequireItem t LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID
     WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.QtyUM1 < IM_fnQtyRS(t.RowID);
END //

DELIMITER ;

-- Materials moved between orders (MM, and OM's OM: MM_clsMove): a document (MM_tblMove) whose lines (MM_tblMoveM) take a material
-- held by one order (MOMRowID1) over to another (MOMRowID2). The lines are staged under the save's SessionID (MM_tmpMoveM) and
-- MM_spMove_Save puts them in place of the document's old ones. What an order holds of a material: issued to it (IM_tblEntryItem
-- lines out, less lines in, with MOMRowID the order), plus moved in, less moved out (MM_vwMoveBal).

CREATE TABLE MM_tblMove (
    MRowID       VARCHAR(20)  NOT NULL PRIMARY KEY,
    DocumentID   VARCHAR(50)  NOT NULL DEFAULT '',
    DocumentDate DATE         NULL,
    Memo1        VARCHAR(250) NOT NULL DEFAULT '',
    Memo2        VARCHAR(250) NOT NULL DEFAULT '',
    ObjectID     VARCHAR(50)  NOT NULL DEFAULT '',
    BranchID     VARCHAR(10)  NOT NULL DEFAULT '',
    TransID      VARCHAR(10)  NOT NULL DEFAULT '',
    StageID      VARCHAR(50)  NOT NULL DEFAULT '',
    iApp         TINYINT      NOT NULL DEFAULT 3,
    iClosed      TINYINT      NOT NULL DEFAULT 0,
    CreatorID    VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate  DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (DocumentID)
);

CREATE TABLE MM_tblMoveM (
    RowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SOMRowID1 VARCHAR(20)   NOT NULL DEFAULT '',
    SOMRowID2 VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID1 VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID2 VARCHAR(20)   NOT NULL DEFAULT '',
    MOMRowID1 VARCHAR(20)   NOT NULL DEFAULT '',
    MOMRowID2 VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID1 VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID2 VARCHAR(20)   NOT NULL DEFAULT '',
    ViewF3ID1 VARCHAR(160)  NOT NULL DEFAULT '',
    ViewF3ID2 VARCHAR(160)  NOT NULL DEFAULT '',
    IvmAcctID VARCHAR(50)   NOT NULL DEFAULT '',
    StoreID   VARCHAR(50)   NOT NULL DEFAULT '',
    MItemID   VARCHAR(50)   NOT NULL DEFAULT '',
    MColorID  VARCHAR(50)   NOT NULL DEFAULT '',
    MSizeID   VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID     VARCHAR(50)   NOT NULL DEFAULT '',
    LotID     VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3    DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    KEY (MRowID)
);

CREATE TABLE MM_tmpMoveM AS SELECT CAST('' AS CHAR(20)) AS SessionID, m.* FROM MM_tblMoveM m WHERE 0;
ALTER TABLE MM_tmpMoveM ADD KEY (SessionID);

CREATE VIEW MM_vwMoveBal AS
SELECT i.MOMRowID, i.ItemID, i.ColorID, i.SizeID, IF(i.IsInput, -i.QtyUM1, i.QtyUM1) AS QtyUM1, '' AS MoveMRowID
  FROM IM_tblEntryItem i WHERE i.MOMRowID <> ''
UNION ALL
SELECT m.MOMRowID2, m.MItemID, m.MColorID, m.MSizeID, m.QtyUM1, m.MRowID FROM MM_tblMoveM m
UNION ALL
SELECT m.MOMRowID1, m.MItemID, m.MColorID, m.MSizeID, -m.QtyUM1, m.MRowID FROM MM_tblMoveM m;

DELIMITER //

CREATE PROCEDURE MM_spMove_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @MM_trans = IFNULL(TransID, '');
    SET @MM_sql = CONCAT('SELECT M.* FROM (SELECT v.*, DATE_FORMAT(v.DocumentDate, ''%Y/%m'') AS PeriodID, ',
        'IFNULL(c.ObjectName1, '''') AS ObjectName1, 0 AS ProcPer, ',
        '(SELECT IFNULL(SUM(m.QtyUM1), 0) FROM MM_tblMoveM m WHERE m.MRowID = v.MRowID) AS QtyUM1 ',
        'FROM MM_tblMove v LEFT JOIN CL_tblObjectList c ON c.ObjectID = v.ObjectID WHERE v.TransID = ?) M ',
        IFNULL(`Where`, ''), ' ORDER BY M.DocumentDate, M.DocumentID');
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt USING @MM_trans;
    DEALLOCATE PREPARE MM_stmt;
END //

-- Adds (a new key when MRowID is empty; an empty number with IsAutoID gets the next one on FixedID) or changes a document and puts
-- the lines staged under SessionID in place of its old ones. Returns MRowID, DocumentID, IsReturn.
CREATE PROCEDURE MM_spMove_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN StageID VARCHAR(50), IN iApp TINYINT,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20), IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN,
    IN IsAutoID BOOLEAN)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(50) DEFAULT IFNULL(DocumentID, '');
    DECLARE vFix VARCHAR(50) DEFAULT IFNULL(FixedID, '');
    DECLARE vLen TINYINT DEFAULT IF(IFNULL(LenNo, 0) = 0, 4, LenNo);
    DECLARE vNo INT DEFAULT 0;
    IF vDoc = '' AND IFNULL(IsAutoID, 0) THEN
        SELECT IFNULL(MAX(CAST(IF(IsFront, LEFT(v.DocumentID, vLen), RIGHT(v.DocumentID, vLen)) AS UNSIGNED)), 0) + 1 INTO vNo
          FROM MM_tblMove v
         WHERE v.TransID = TransID AND CHAR_LENGTH(v.DocumentID) = CHAR_LENGTH(vFix) + vLen
           AND IF(IsFront, RIGHT(v.DocumentID, CHAR_LENGTH(vFix)), LEFT(v.DocumentID, CHAR_LENGTH(vFix))) = vFix;
        SET vDoc = IF(IsFront, CONCAT(LPAD(vNo, vLen, '0'), vFix), CONCAT(vFix, LPAD(vNo, vLen, '0')));
    END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM MM_tblMove v WHERE v.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO MM_tblMove (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE MM_tblMove v
       SET v.DocumentID = vDoc, v.DocumentDate = DocumentDate, v.Memo1 = IFNULL(Memo1, ''), v.Memo2 = IFNULL(Memo2, ''),
           v.ObjectID = IFNULL(ObjectID, ''), v.BranchID = IFNULL(BranchID, ''), v.TransID = IFNULL(TransID, 'MM'),
           v.StageID = IFNULL(StageID, ''), v.iApp = IFNULL(iApp, 3)
     WHERE v.MRowID = vID;
    DELETE m FROM MM_tblMoveM m WHERE m.MRowID = vID;
    INSERT INTO MM_tblMoveM (RowID, MRowID, SOMRowID1, SOMRowID2, MPMRowID1, MPMRowID2, MOMRowID1, MOMRowID2, SODRowID1, SODRowID2, ViewF3ID1,
           ViewF3ID2, IvmAcctID, StoreID, MItemID, MColorID, MSizeID, AbcID, LotID, QtyUM1, QtyUM2, QtyUM3, Remark1, Remark2, iRow)
    SELECT t.RowID, vID, t.SOMRowID1, t.SOMRowID2, t.MPMRowID1, t.MPMRowID2, t.MOMRowID1, t.MOMRowID2, t.SODRowID1, t.SODRowID2, t.ViewF3ID1,
           t.ViewF3ID2, t.IvmAcctID, t.StoreID, t.MItemID, t.MColorID, t.MSizeID, t.AbcID, t.LotID, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.Remark1,
           t.Remark2, t.iRow
      FROM MM_tmpMoveM t WHERE t.SessionID = SessionID;
    DELETE t FROM MM_tmpMoveM t WHERE t.SessionID = SessionID;
    SELECT vID AS MRowID, vDoc AS DocumentID, 1 AS IsReturn;
END //

CREATE PROCEDURE MM_spMove_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE m FROM MM_tblMoveM m WHERE m.MRowID = MRowID;
    DELETE v FROM MM_tblMove v WHERE v.MRowID = MRowID;
END //

-- The staged lines (SessionID) that move more of a material out of an order than it holds without this document (MRowID).
CREATE PROCEDURE MM_spMove_Over1(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT q.MOID, q.MItemID AS ItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.MColorID AS ColorID, q.MSizeID AS SizeID,
           IFNULL(c.UMID1, '') AS UMID1, q.QtyBal AS QtyUM1BA, q.QtyUM1
      FROM (SELECT IFNULL(o.OrderID, '') AS MOID, t.MItemID, t.MColorID, t.MSizeID, SUM(t.QtyUM1) AS QtyUM1,
                   (SELECT IFNULL(SUM(b.QtyUM1), 0) FROM MM_vwMoveBal b
                     WHERE b.MOMRowID = t.MOMRowID1 AND b.ItemID = t.MItemID AND b.ColorID = t.MColorID AND b.SizeID = t.MSizeID
                       AND (b.MoveMRowID = '' OR b.MoveMRowID <> IFNULL(MRowID, ''))) AS QtyBal
              FROM MM_tmpMoveM t LEFT JOIN MM_tblOrder o ON o.MRowID = t.MOMRowID1
             WHERE t.SessionID = SessionID AND t.MOMRowID1 <> ''
             GROUP BY o.OrderID, t.MOMRowID1, t.MItemID, t.MColorID, t.MSizeID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.MItemID
     WHERE q.QtyUM1 > q.QtyBal;
END //

-- The staged lines (SessionID) that bring an order (MOMRowID2) more of a material than its material lines set, allowing the item
-- group's margin (MM_tblMargin.OverME1 for MM, OverOE1 for OM).
CREATE PROCEDURE MM_spMove_Over2(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    SELECT q.MOID, q.MItemID AS ItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.MColorID AS ColorID, q.MSizeID AS SizeID,
           IFNULL(c.UMID1, '') AS UMID1, q.QtyNorm AS QtyUM1MO, q.QtyHeld AS QtyUM1ME, q.QtyUM1
      FROM (SELECT IFNULL(o.OrderID, '') AS MOID, t.MItemID, t.MColorID, t.MSizeID, SUM(t.QtyUM1) AS QtyUM1,
                   (SELECT IFNULL(SUM(m.QtyUM1), 0) FROM MM_tblOrderM m
                     WHERE m.MRowID = t.MOMRowID2 AND m.MItemID = t.MItemID AND m.MColorID = t.MColorID AND m.MSizeID = t.MSizeID) AS QtyNorm,
                   (SELECT IFNULL(SUM(b.QtyUM1), 0) FROM MM_vwMoveBal b
                     WHERE b.MOMRowID = t.MOMRowID2 AND b.ItemID = t.MItemID AND b.ColorID = t.MColorID AND b.SizeID = t.MSizeID
                       AND (b.MoveMRowID = '' OR b.MoveMRowID <> IFNULL(MRowID, ''))) AS QtyHeld
              FROM MM_tmpMoveM t JOIN MM_tblOrder o ON o.MRowID = t.MOMRowID2
             WHERE t.SessionID = SessionID
             GROUP BY o.OrderID, t.MOMRowID2, t.MItemID, t.MColorID, t.MSizeID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.MItemID LEFT JOIN MM_tblMargin g ON g.ItemGrpID = c.ItemGrpID
     WHERE q.QtyUM1 + q.QtyHeld > q.QtyNorm * (1 + IFNULL(IF(TransID = 'OM', g.OverOE1, g.OverME1), 0) / 100);
END //

-- The lines of document MRowID (IsTemp: those staged under the session given as MRowID), with the material's units and the orders'
-- numbers.
CREATE PROCEDURE MM_spMoveM_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT q.*, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3,
           IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 0) AS Factor3,
           IFNULL(c.IsColor, 0) AS IsColor, IFNULL(c.IsSize, 0) AS IsSize, IFNULL(o1.OrderID, '') AS MOID1, IFNULL(o2.OrderID, '') AS MOID2,
           IFNULL(l.LotNo, '') AS LotNo
      FROM (SELECT m.RowID, m.MRowID, m.SOMRowID1, m.SOMRowID2, m.MPMRowID1, m.MPMRowID2, m.MOMRowID1, m.MOMRowID2, m.SODRowID1, m.SODRowID2,
                   m.ViewF3ID1, m.ViewF3ID2, m.IvmAcctID, m.StoreID, m.MItemID, m.MColorID, m.MSizeID, m.AbcID, m.LotID, m.QtyUM1, m.QtyUM2,
                   m.QtyUM3, m.Remark1, m.Remark2, m.iRow
              FROM MM_tblMoveM m WHERE NOT IFNULL(IsTemp, 0) AND m.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.MRowID, t.SOMRowID1, t.SOMRowID2, t.MPMRowID1, t.MPMRowID2, t.MOMRowID1, t.MOMRowID2, t.SODRowID1, t.SODRowID2,
                   t.ViewF3ID1, t.ViewF3ID2, t.IvmAcctID, t.StoreID, t.MItemID, t.MColorID, t.MSizeID, t.AbcID, t.LotID, t.QtyUM1, t.QtyUM2,
                   t.QtyUM3, t.Remark1, t.Remark2, t.iRow
              FROM MM_tmpMoveM t WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.MItemID LEFT JOIN CL_tblItemLot l ON l.LotID = q.LotID
      LEFT JOIN MM_tblOrder o1 ON o1.MRowID = q.MOMRowID1 LEFT JOIN MM_tblOrder o2 ON o2.MRowID = q.MOMRowID2
     ORDER BY q.iRow;
END //

CREATE PROCEDURE MM_spMoveM_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN SOMRowID1 VARCHAR(20), IN SOMRowID2 VARCHAR(20),
    IN MPMRowID1 VARCHAR(20), IN MPMRowID2 VARCHAR(20), IN MOMRowID1 VARCHAR(20), IN MOMRowID2 VARCHAR(20), IN SODRowID1 VARCHAR(20),
    IN SODRowID2 VARCHAR(20), IN ViewF3ID1 VARCHAR(160), IN ViewF3ID2 VARCHAR(160), IN IvmAcctID VARCHAR(50), IN StoreID VARCHAR(50),
    IN MItemID VARCHAR(50), IN MColorID VARCHAR(50), IN MSizeID VARCHAR(50), IN AbcID VARCHAR(50), IN LotID VARCHAR(50),
    IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    IF IFNULL(MItemID, '') <> '' THEN
        INSERT INTO MM_tmpMoveM (SessionID, RowID, MRowID, SOMRowID1, SOMRowID2, MPMRowID1, MPMRowID2, MOMRowID1, MOMRowID2, SODRowID1,
               SODRowID2, ViewF3ID1, ViewF3ID2, IvmAcctID, StoreID, MItemID, MColorID, MSizeID, AbcID, LotID, QtyUM1, QtyUM2, QtyUM3, Remark1,
               Remark2, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), '', IFNULL(SOMRowID1, ''), IFNULL(SOMRowID2, ''),
               IFNULL(MPMRowID1, ''), IFNULL(MPMRowID2, ''), IFNULL(MOMRowID1, ''), IFNULL(MOMRowID2, ''), IFNULL(SODRowID1, ''),
               IFNULL(SODRowID2, ''), IFNULL(ViewF3ID1, ''), IFNULL(ViewF3ID2, ''), IFNULL(IvmAcctID, ''), IFNULL(StoreID, ''), MItemID,
               IFNULL(MColorID, ''), IFNULL(MSizeID, ''), IFNULL(AbcID, ''), IFNULL(LotID, ''), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0),
               IFNULL(QtyUM3, 0), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(iRow, 0));
    END IF;
END //

DELIMITER ;

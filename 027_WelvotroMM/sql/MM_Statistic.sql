-- Production statistics (MW, MM_frmStatistic over MM_clsStatistic): a day's run of a machine and shift (MM_tblStatistic), the
-- quantities made of each production order's products (MM_tblStatisticItem) and the workers' hours (MM_tblStatisticEmp). The lines
-- are staged under the save's SessionID and MM_spStatistic_Save puts them in place of the document's old ones. TransID (always MW)
-- and iClosed are what the entry map (AP_tblEntryMap: numbering, entry panel) reads of a document table.

CREATE TABLE MM_tblStatistic (
    MRowID       VARCHAR(20)   NOT NULL PRIMARY KEY,
    DocumentID   VARCHAR(50)   NOT NULL DEFAULT '',
    DocumentDate DATE          NULL,
    Memo1        VARCHAR(250)  NOT NULL DEFAULT '',
    Memo2        VARCHAR(250)  NOT NULL DEFAULT '',
    ObjectID     VARCHAR(50)   NOT NULL DEFAULT '',
    MachineID    VARCHAR(50)   NOT NULL DEFAULT '',
    ShiftID      VARCHAR(50)   NOT NULL DEFAULT '',
    RunHour      DECIMAL(18,4) NOT NULL DEFAULT 0,
    StopHour     DECIMAL(18,4) NOT NULL DEFAULT 0,
    BranchID     VARCHAR(10)   NOT NULL DEFAULT '',
    IsGroup      BOOLEAN       NOT NULL DEFAULT 0,
    TransID      VARCHAR(10)   NOT NULL DEFAULT 'MW',
    iApp         TINYINT       NOT NULL DEFAULT 3,
    iClosed      TINYINT       NOT NULL DEFAULT 0,
    iSource      TINYINT       NOT NULL DEFAULT 0,
    CreatorID    VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate  DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (DocumentID)
);

CREATE TABLE MM_tblStatisticItem (
    RowID    VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    StoreID  VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID    VARCHAR(50)   NOT NULL DEFAULT '',
    LotID    VARCHAR(50)   NOT NULL DEFAULT '',
    StepID   VARCHAR(50)   NOT NULL DEFAULT '',
    UMID     VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3   DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsScrap  BOOLEAN       NOT NULL DEFAULT 0,
    EmpRowID VARCHAR(50)   NOT NULL DEFAULT '',
    ViewF3ID VARCHAR(160)  NOT NULL DEFAULT '',
    ViewI3ID VARCHAR(160)  NOT NULL DEFAULT '',
    SOMRowID VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID VARCHAR(20)   NOT NULL DEFAULT '',
    MOMRowID VARCHAR(20)   NOT NULL DEFAULT '',
    iRow     INT           NOT NULL DEFAULT 0,
    KEY (MRowID)
);

CREATE TABLE MM_tblStatisticEmp (
    MRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID VARCHAR(50)   NOT NULL DEFAULT '',
    WorkHour DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsNone   BOOLEAN       NOT NULL DEFAULT 0,
    Remark   VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID)
);

CREATE TABLE MM_tmpStatisticItem AS SELECT CAST('' AS CHAR(20)) AS SessionID, i.* FROM MM_tblStatisticItem i WHERE 0;
CREATE TABLE MM_tmpStatisticEmp AS SELECT CAST('' AS CHAR(20)) AS SessionID, e.* FROM MM_tblStatisticEmp e WHERE 0;
ALTER TABLE MM_tmpStatisticItem ADD KEY (SessionID);
ALTER TABLE MM_tmpStatisticEmp ADD KEY (SessionID);

DELIMITER //

-- The documents (W) with their period, names, quantity made and the numbers of the orders their lines record (MOID); A is the right
-- of UserID for the menu TransID in the document's branch.
CREATE PROCEDURE MM_spStatistic_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @MM_sql = CONCAT('SELECT W.* FROM (SELECT s.*, DATE_FORMAT(s.DocumentDate, ''%Y/%m'') AS PeriodID, ',
        'IFNULL(c.ObjectName1, '''') AS ObjectName1, IFNULL(e.MachineName1, '''') AS MachineName1, ',
        '(SELECT IFNULL(SUM(i.QtyUM1), 0) FROM MM_tblStatisticItem i WHERE i.MRowID = s.MRowID AND i.IsScrap = 0) AS QtyUM1, ',
        '(SELECT IFNULL(GROUP_CONCAT(DISTINCT o.OrderID ORDER BY o.OrderID SEPARATOR '', ''), '''') FROM MM_tblStatisticItem i ',
        'JOIN MM_tblOrder o ON o.MRowID = i.MOMRowID WHERE i.MRowID = s.MRowID) AS MOID ',
        'FROM MM_tblStatistic s LEFT JOIN CL_tblObjectList c ON c.ObjectID = s.ObjectID ',
        'LEFT JOIN EM_tblMachine e ON e.MachineID = s.MachineID) W ',
        'LEFT JOIN (SELECT a.BranchID AS aBranchID, a.iSPC FROM AD_tblMenuAllow a WHERE a.UserID = ? AND a.MenuID = ?) A ON A.aBranchID = W.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY W.DocumentDate, W.DocumentID');
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt USING UserID, TransID;
    DEALLOCATE PREPARE MM_stmt;
END //

-- Adds (a new key when MRowID is empty) or changes a document and puts the lines staged under SessionID in place of its old ones.
CREATE PROCEDURE MM_spStatistic_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftID VARCHAR(50), IN RunHour DECIMAL(18,4),
    IN StopHour DECIMAL(18,4), IN BranchID VARCHAR(10), IN IsGroup BOOLEAN, IN CreatorID VARCHAR(20), IN iApp TINYINT, IN iSource TINYINT,
    IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM MM_tblStatistic s WHERE s.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO MM_tblStatistic (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE MM_tblStatistic s
       SET s.DocumentID = IFNULL(DocumentID, ''), s.DocumentDate = DocumentDate, s.Memo1 = IFNULL(Memo1, ''), s.Memo2 = IFNULL(Memo2, ''),
           s.ObjectID = IFNULL(ObjectID, ''), s.MachineID = IFNULL(MachineID, ''), s.ShiftID = IFNULL(ShiftID, ''),
           s.RunHour = IFNULL(RunHour, 0), s.StopHour = IFNULL(StopHour, 0), s.BranchID = IFNULL(BranchID, ''), s.IsGroup = IFNULL(IsGroup, 0),
           s.iApp = IFNULL(iApp, 3), s.iSource = IFNULL(iSource, 0)
     WHERE s.MRowID = vID;
    DELETE i FROM MM_tblStatisticItem i WHERE i.MRowID = vID;
    INSERT INTO MM_tblStatisticItem (RowID, MRowID, StoreID, AbcID, LotID, StepID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, IsScrap, EmpRowID,
           ViewF3ID, ViewI3ID, SOMRowID, SODRowID, MPMRowID, MOMRowID, iRow)
    SELECT t.RowID, vID, t.StoreID, t.AbcID, t.LotID, t.StepID, t.UMID, t.QtyUM, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.IsScrap, t.EmpRowID,
           t.ViewF3ID, t.ViewI3ID, t.SOMRowID, t.SODRowID, t.MPMRowID, t.MOMRowID, t.iRow
      FROM MM_tmpStatisticItem t WHERE t.SessionID = SessionID;
    DELETE e FROM MM_tblStatisticEmp e WHERE e.MRowID = vID;
    INSERT INTO MM_tblStatisticEmp (MRowID, EmpRowID, WorkHour, IsNone, Remark)
    SELECT vID, t.EmpRowID, t.WorkHour, t.IsNone, t.Remark FROM MM_tmpStatisticEmp t WHERE t.SessionID = SessionID;
    DELETE t FROM MM_tmpStatisticItem t WHERE t.SessionID = SessionID;
    DELETE t FROM MM_tmpStatisticEmp t WHERE t.SessionID = SessionID;
    SELECT vID AS MRowID, 1 AS IsReturn;
END //

CREATE PROCEDURE MM_spStatistic_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM MM_tblStatisticItem i WHERE i.MRowID = MRowID;
    DELETE e FROM MM_tblStatisticEmp e WHERE e.MRowID = MRowID;
    DELETE s FROM MM_tblStatistic s WHERE s.MRowID = MRowID;
END //

-- The lines of document MRowID with their product (ViewI3ID item|colour|size) and order.
CREATE PROCEDURE MM_spStatisticItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.StoreID, i.AbcID, i.LotID, IFNULL(l.LotNo, '') AS LotNo, i.StepID, i.UMID, i.QtyUM, i.QtyUM1, i.QtyUM2, i.QtyUM3,
           i.IsScrap, i.EmpRowID, i.ViewF3ID, i.ViewI3ID, i.SOMRowID, i.SODRowID, i.MPMRowID, i.MOMRowID, i.iRow,
           SUBSTRING_INDEX(i.ViewI3ID, '|', 1) AS ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           SUBSTRING_INDEX(SUBSTRING_INDEX(i.ViewI3ID, '|', 2), '|', -1) AS ColorID, SUBSTRING_INDEX(i.ViewI3ID, '|', -1) AS SizeID,
           IFNULL(o.OrderID, '') AS MOID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3, IFNULL(c.iDecUM, 0) AS iDecUM, IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2,
           IFNULL(c.iDecUM3, 0) AS iDecUM3, IFNULL(c.Factor, 1) AS Factor, IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 0) AS Factor3,
           IFNULL(c.IsAbc, 0) AS IsAbc, IFNULL(c.IsLotSeri, 0) AS IsLotSeri, i.EmpRowID AS EmpID
      FROM (SELECT i.RowID, i.MRowID, i.StoreID, i.AbcID, i.LotID, i.StepID, i.UMID, i.QtyUM, i.QtyUM1, i.QtyUM2, i.QtyUM3, i.IsScrap, i.EmpRowID, i.ViewF3ID, i.ViewI3ID, i.SOMRowID, i.SODRowID, i.MPMRowID, i.MOMRowID, i.iRow FROM MM_tblStatisticItem i WHERE NOT IFNULL(IsTemp, 0) AND i.MRowID = MRowID
            UNION ALL SELECT i.RowID, i.MRowID, i.StoreID, i.AbcID, i.LotID, i.StepID, i.UMID, i.QtyUM, i.QtyUM1, i.QtyUM2, i.QtyUM3, i.IsScrap, i.EmpRowID, i.ViewF3ID, i.ViewI3ID, i.SOMRowID, i.SODRowID, i.MPMRowID, i.MOMRowID, i.iRow FROM MM_tmpStatisticItem i WHERE IFNULL(IsTemp, 0) AND i.SessionID = MRowID) i
      LEFT JOIN CL_tblItemList c ON c.ItemID = SUBSTRING_INDEX(i.ViewI3ID, '|', 1) LEFT JOIN CL_tblItemLot l ON l.LotID = i.LotID
      LEFT JOIN MM_tblOrder o ON o.MRowID = i.MOMRowID
     ORDER BY i.iRow;
END //

CREATE PROCEDURE MM_spStatisticItem_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN StoreID VARCHAR(50), IN AbcID VARCHAR(50),
    IN LotID VARCHAR(50), IN StepID VARCHAR(50), IN UMID VARCHAR(50), IN QtyUM DECIMAL(18,4), IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4),
    IN QtyUM3 DECIMAL(18,4), IN IsScrap BOOLEAN, IN EmpRowID VARCHAR(50), IN ViewF3ID VARCHAR(160), IN ViewI3ID VARCHAR(160),
    IN SOMRowID VARCHAR(20), IN SODRowID VARCHAR(20), IN MPMRowID VARCHAR(20), IN MOMRowID VARCHAR(20))
BEGIN
    IF IFNULL(ViewI3ID, '') <> '' THEN
        INSERT INTO MM_tmpStatisticItem (SessionID, RowID, MRowID, StoreID, AbcID, LotID, StepID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, IsScrap,
               EmpRowID, ViewF3ID, ViewI3ID, SOMRowID, SODRowID, MPMRowID, MOMRowID, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), '', IFNULL(StoreID, ''), IFNULL(AbcID, ''),
               IFNULL(LotID, ''), IFNULL(StepID, ''), IFNULL(UMID, ''), IFNULL(QtyUM, 0), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(QtyUM3, 0),
               IFNULL(IsScrap, 0), IFNULL(EmpRowID, ''), IFNULL(ViewF3ID, ''), ViewI3ID, IFNULL(SOMRowID, ''), IFNULL(SODRowID, ''),
               IFNULL(MPMRowID, ''), IFNULL(MOMRowID, ''),
               (SELECT COUNT(*) + 1 FROM MM_tmpStatisticItem t WHERE t.SessionID = SessionID));
    END IF;
END //

-- The products still to make of the production orders (MO) open on Date (of ObjectID when given), less what statistics recorded: of the
-- orders picked under SessionID (CZ_tblSelectedList), or when IsLoad of order number SessionID or the lines picked (CZ_tblItemList).
CREATE PROCEDURE MM_spStatisticItem_GMO(IN SessionID VARCHAR(20), IN `Date` DATE, IN ObjectID VARCHAR(50), IN IsGroup BOOLEAN, IN IsLoad BOOLEAN)
BEGIN
    SELECT '' AS RowID, f.StoreID, f.AbcID, f.LotID, '' AS LotNo, '' AS StepID, IFNULL(c.UMID1, '') AS UMID, 0 AS QtyUM,
           f.QtyUM1 - IFNULL((SELECT SUM(i.QtyUM1) FROM MM_tblStatisticItem i WHERE i.MOMRowID = o.MRowID
                               AND i.ViewI3ID = CONCAT(f.FItemID, '|', f.FColorID, '|', f.FSizeID)), 0) AS QtyUM1,
           f.QtyUM2, 0 AS QtyUM3, f.IsScrap, '' AS EmpRowID, f.ViewF3ID, CONCAT(f.FItemID, '|', f.FColorID, '|', f.FSizeID) AS ViewI3ID,
           f.SOMRowID, f.SODRowID, f.MPMRowID, o.MRowID AS MOMRowID, f.iRow, f.FItemID AS ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           f.FColorID AS ColorID, f.FSizeID AS SizeID, o.OrderID AS MOID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2,
           IFNULL(c.UMID3, '') AS UMID3, IFNULL(c.iDecUM, 0) AS iDecUM, IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2,
           IFNULL(c.iDecUM3, 0) AS iDecUM3, IFNULL(c.Factor, 1) AS Factor, IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 0) AS Factor3,
           IFNULL(c.IsAbc, 0) AS IsAbc, IFNULL(c.IsLotSeri, 0) AS IsLotSeri, '' AS EmpID
      FROM MM_tblOrder o JOIN MM_tblOrderF f ON f.MRowID = o.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = f.FItemID
     WHERE o.TransID = 'MO' AND o.OrderDate <= IFNULL(`Date`, CURDATE()) AND (IFNULL(ObjectID, '') = '' OR o.ObjectID = ObjectID)
       AND (o.MRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID AND NOT IFNULL(IsLoad, 0))
            OR (IFNULL(IsLoad, 0) AND (o.OrderID = SessionID OR EXISTS (SELECT 1 FROM CZ_tblItemList z WHERE z.SessionID = SessionID
                AND z.MOMRowID = o.MRowID AND z.ItemID = f.FItemID AND z.ColorID = f.FColorID AND z.SizeID = f.FSizeID))))
     ORDER BY o.OrderID, f.iRow;
END //

CREATE PROCEDURE MM_spStatisticEmp_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT e.EmpRowID, e.EmpRowID AS EmpID, IFNULL(o.ObjectName1, '') AS EmpName1, e.WorkHour, e.IsNone, e.Remark
      FROM (SELECT e.EmpRowID, e.WorkHour, e.IsNone, e.Remark FROM MM_tblStatisticEmp e WHERE NOT IFNULL(IsTemp, 0) AND e.MRowID = MRowID
            UNION ALL SELECT e.EmpRowID, e.WorkHour, e.IsNone, e.Remark FROM MM_tmpStatisticEmp e WHERE IFNULL(IsTemp, 0) AND e.SessionID = MRowID) e
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.EmpRowID
     ORDER BY e.EmpRowID;
END //

CREATE PROCEDURE MM_spStatisticEmp_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(50), IN WorkHour DECIMAL(18,4), IN IsNone BOOLEAN,
    IN Remark VARCHAR(250))
BEGIN
    IF IFNULL(EmpRowID, '') <> '' THEN
        INSERT INTO MM_tmpStatisticEmp (SessionID, MRowID, EmpRowID, WorkHour, IsNone, Remark)
        VALUES (SessionID, '', EmpRowID, IFNULL(WorkHour, 0), IFNULL(IsNone, 0), IFNULL(Remark, ''));
    END IF;
END //

DELIMITER ;

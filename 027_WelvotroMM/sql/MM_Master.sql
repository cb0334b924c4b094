-- MM's master plans (MM_clsMaster, MP): the plan header, its product lines (R: item, quantity, due date, the sales order line it
-- serves), the lines a save stages under its SessionID, and the detailed plan's tree (P) with its item lines.

CREATE TABLE MM_tblMaster (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    MasterID    VARCHAR(50)  NOT NULL DEFAULT '',
    MasterDate  DATE         NULL,
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    TransID     VARCHAR(10)  NOT NULL DEFAULT 'MP',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iSource     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (MasterID)
);

CREATE TABLE MM_tblMasterR (
    RowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    SMMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    VerID     VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    MarginPer DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    DevDate   DATETIME      NULL,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    KEY (MRowID),
    KEY (SODRowID)
);

CREATE TABLE MM_tmpMasterR LIKE MM_tblMasterR;
ALTER TABLE MM_tmpMasterR ADD SessionID VARCHAR(20) NOT NULL FIRST, DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

CREATE TABLE MM_tblMasterP (
    RowID     VARCHAR(20)  NOT NULL PRIMARY KEY,
    PRowID    VARCHAR(20)  NOT NULL DEFAULT '',
    MRowID    VARCHAR(20)  NOT NULL DEFAULT '',
    iTree     TINYINT UNSIGNED NOT NULL DEFAULT 1,
    iLocked   TINYINT UNSIGNED NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250) NOT NULL DEFAULT '',
    Remark2   VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID VARCHAR(20)  NOT NULL DEFAULT '',
    KEY (MRowID)
);

CREATE TABLE MM_tblMasterPitem (
    RowID    VARCHAR(20)   NOT NULL PRIMARY KEY,
    PRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    MRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID   VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID  VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID   VARCHAR(50)   NOT NULL DEFAULT '',
    QtyRQUM1 DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyRQUM2 DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyBAUM1 DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyBAUM2 DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyPRUM1 DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyPRUM2 DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyMRUM1 DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyMRUM2 DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyORUM1 DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyORUM2 DECIMAL(18,4) NOT NULL DEFAULT 0,
    DevDate1 DATETIME      NULL,
    DevDate2 DATETIME      NULL,
    VerID    VARCHAR(50)   NOT NULL DEFAULT '',
    IsWrap   BOOLEAN       NOT NULL DEFAULT 0,
    IsNone   BOOLEAN       NOT NULL DEFAULT 0,
    Remark1  VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2  VARCHAR(250)  NOT NULL DEFAULT '',
    SOMRowID VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID VARCHAR(20)   NOT NULL DEFAULT '',
    ViewF3ID VARCHAR(50)   NOT NULL DEFAULT '',
    iRow     INT           NOT NULL DEFAULT 0,
    KEY (MRowID, PRowID)
);

DELIMITER //

-- How far a plan is ordered, in percent (0-100): its lines that orders (MO, OO) took (MM_tblOrderF.MPMRowID) over its lines.
CREATE FUNCTION MM_fnMasterProgr(MRowID VARCHAR(20)) RETURNS DECIMAL(18,2)
    READS SQL DATA
BEGIN
    RETURN IFNULL(LEAST(100, (SELECT SUM(f.QtyUM1) FROM MM_tblOrderF f WHERE f.MPMRowID = MRowID AND f.IsScrap = 0) * 100
                             / NULLIF((SELECT SUM(r.QtyUM1) FROM MM_tblMasterR r WHERE r.MRowID = MRowID), 0)), 0);
END //

-- A plan's state as its list colours it, as MO's (MM_fnOrderColor): 9 closed, 2 awaiting approval (iApp below 3), and of the approved
-- by its due date (the latest of its lines' DevDate) 3 not yet due, 4 due today, 5 overdue; 0 approved with no due date.
CREATE FUNCTION MM_fnMasterColor(MRowID VARCHAR(20)) RETURNS TINYINT
    READS SQL DATA
BEGIN
    DECLARE vDue DATE;
    DECLARE vApp TINYINT;
    DECLARE vClosed TINYINT;
    SELECT m.iApp, m.iClosed, (SELECT DATE(MAX(r.DevDate)) FROM MM_tblMasterR r WHERE r.MRowID = m.MRowID)
      INTO vApp, vClosed, vDue FROM MM_tblMaster m WHERE m.MRowID = MRowID;
    RETURN IF(vClosed <> 0, 9, AP_fnDueColor(0, vApp, vDue));
END //

-- The plans that Where selects (alias M = the plan; A = the user's right of menu TransID on its branch, read by the list's Except);
-- ProcPer how far each is ordered (MM_fnMasterProgr); iColor its state (MM_fnMasterColor).
CREATE PROCEDURE MM_spMaster_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @MM_user = IFNULL(UserID, ''), @MM_trans = IFNULL(TransID, '');
    SET @MM_sql = CONCAT('SELECT M.* FROM (SELECT m.MRowID, m.MasterID, m.MasterDate, DATE_FORMAT(m.MasterDate, ''%Y/%m'') AS PeriodID, ',
        'm.Memo1, m.Memo2, m.BranchID, m.TransID, m.iApp, m.iClosed, m.iSource, MM_fnMasterProgr(m.MRowID) AS ProcPer, MM_fnMasterColor(m.MRowID) AS iColor, ',
        '(SELECT IFNULL(GROUP_CONCAT(DISTINCT o.OrderID ORDER BY o.OrderID SEPARATOR '', ''), '''') FROM MM_tblMasterR r ',
        'JOIN SM_tblOrder o ON o.MRowID = r.SOMRowID WHERE r.MRowID = m.MRowID) AS SOList, ',
        '(SELECT IFNULL(SUM(r.QtyUM1), 0) FROM MM_tblMasterR r WHERE r.MRowID = m.MRowID) AS QtyUM1, m.CreatorID, m.CreatedDate ',
        'FROM MM_tblMaster m) M ',
        'LEFT JOIN (SELECT a.BranchID AS aBranchID, a.iSPC FROM AD_tblMenuAllow a WHERE a.UserID = ? AND a.MenuID = ?) A ON A.aBranchID = M.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY M.MasterDate, M.MasterID');
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt USING @MM_user, @MM_trans;
    DEALLOCATE PREPARE MM_stmt;
END //

-- Adds (a new key when MRowID is empty) or changes a plan and puts the lines staged under SessionID in place of its old ones.
CREATE PROCEDURE MM_spMaster_Save(IN MRowID VARCHAR(20), IN MasterID VARCHAR(50), IN MasterDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN iApp TINYINT, IN iSource TINYINT,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM MM_tblMaster m WHERE m.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO MM_tblMaster (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE MM_tblMaster m
       SET m.MasterID = IFNULL(MasterID, ''), m.MasterDate = MasterDate, m.Memo1 = IFNULL(Memo1, ''), m.Memo2 = IFNULL(Memo2, ''),
           m.BranchID = IFNULL(BranchID, ''), m.TransID = IFNULL(TransID, 'MP'), m.iApp = IFNULL(iApp, 3), m.iSource = IFNULL(iSource, 0)
     WHERE m.MRowID = vID;
    IF EXISTS (SELECT 1 FROM MM_tmpMasterR t WHERE t.SessionID = SessionID) THEN
        DELETE r FROM MM_tblMasterR r WHERE r.MRowID = vID;
        INSERT INTO MM_tblMasterR (RowID, MRowID, SOMRowID, SMMRowID, SODRowID, VerID, ItemID, ColorID, SizeID, MarginPer, QtyUM1, QtyUM2,
               DevDate, Remark1, Remark2, iRow)
        SELECT t.RowID, vID, t.SOMRowID, t.SMMRowID, t.SODRowID, t.VerID, t.ItemID, t.ColorID, t.SizeID, t.MarginPer, t.QtyUM1, t.QtyUM2,
               t.DevDate, t.Remark1, t.Remark2, t.iRow
          FROM MM_tmpMasterR t WHERE t.SessionID = SessionID;
        DELETE t FROM MM_tmpMasterR t WHERE t.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE MM_spMaster_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM MM_tblMasterPitem i WHERE i.MRowID = MRowID;
    DELETE p FROM MM_tblMasterP p WHERE p.MRowID = MRowID;
    DELETE r FROM MM_tblMasterR r WHERE r.MRowID = MRowID;
    DELETE s FROM MM_tblMachineSche s WHERE s.MPMRowID = MRowID;
    DELETE m FROM MM_tblMaster m WHERE m.MRowID = MRowID;
END //

-- One product line of the grid, staged under SessionID (a new line gets its RowID here; lines without an item are left out).
CREATE PROCEDURE MM_spMasterR_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN SOMRowID VARCHAR(20), IN SMMRowID VARCHAR(20),
    IN SODRowID VARCHAR(20), IN VerID VARCHAR(50), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50),
    IN MarginPer DECIMAL(18,4), IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN DevDate DATETIME, IN Remark1 VARCHAR(250),
    IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    IF IFNULL(ItemID, '') <> '' THEN
        REPLACE INTO MM_tmpMasterR (SessionID, RowID, SOMRowID, SMMRowID, SODRowID, VerID, ItemID, ColorID, SizeID, MarginPer, QtyUM1, QtyUM2,
               DevDate, Remark1, Remark2, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), IFNULL(SOMRowID, ''), IFNULL(SMMRowID, ''),
               IFNULL(SODRowID, ''), IFNULL(VerID, ''), ItemID, IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(MarginPer, 0),
               IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), DevDate, IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(iRow, 0));
    END IF;
END //

-- The product lines of plan MRowID (IsTemp: the lines staged under the session given as MRowID), with the item's units and flags,
-- the norm state of the line's product (iApp: 0 no norm, 1-2 waiting, 3 approved), its sales order line's due date and key.
CREATE PROCEDURE MM_spMasterR_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT q.RowID, q.MRowID, q.SOMRowID, q.SMMRowID, q.SODRowID, q.VerID, q.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.ColorID,
           q.SizeID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, c.iDecUM1, c.iDecUM2, c.IsColor, c.IsSize,
           c.Factor1, c.iItem, q.MarginPer, q.QtyUM1, q.QtyUM2, q.DevDate, IFNULL(s.DevDate, q.DevDate) AS DevDateSO,
           IFNULL(o.OrderID, '') AS SOID, q.Remark1, q.Remark2, q.iRow, MM_fnNormApp(q.ItemID, q.ColorID, q.SizeID, q.VerID) AS iApp,
           CONCAT(q.ItemID, '|', q.ColorID, '|', q.SizeID) AS ViewI3ID
      FROM (SELECT r.RowID, r.MRowID, r.SOMRowID, r.SMMRowID, r.SODRowID, r.VerID, r.ItemID, r.ColorID, r.SizeID, r.MarginPer, r.QtyUM1,
                   r.QtyUM2, r.DevDate, r.Remark1, r.Remark2, r.iRow
              FROM MM_tblMasterR r WHERE NOT IFNULL(IsTemp, 0) AND r.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.MRowID, t.SOMRowID, t.SMMRowID, t.SODRowID, t.VerID, t.ItemID, t.ColorID, t.SizeID, t.MarginPer, t.QtyUM1,
                   t.QtyUM2, t.DevDate, t.Remark1, t.Remark2, t.iRow
              FROM MM_tmpMasterR t WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID
      LEFT JOIN SM_tblOrderItem s ON s.RowID = q.SODRowID LEFT JOIN SM_tblOrder o ON o.MRowID = s.MRowID
     ORDER BY q.iRow;
END //

-- The sales order lines an MP loads (IsLoad): those of the order numbered SessionID (typed in the tools), else those picked under
-- SessionID (CZ_tblItemList: SODRowID, QtyUM1); without IsLoad (the picker's lines page) those of the orders picked under SessionID
-- (CZ_tblSelectedList); each for what the other plans don't hold of it yet; as the plan's product lines.
CREATE PROCEDURE MM_spMasterR_GSO(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    SELECT '' AS RowID, '' AS MRowID, s.MRowID AS SOMRowID, '' AS SMMRowID, s.RowID AS SODRowID, '' AS VerID, s.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, s.ColorID, s.SizeID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, c.iDecUM1,
           c.iDecUM2, c.IsColor, c.IsSize, c.Factor1, c.iItem, 0.0 AS MarginPer, q.QtyUM1,
           CAST(q.QtyUM1 * IFNULL(NULLIF(c.Factor1, 0), 1) AS DECIMAL(18,4)) AS QtyUM2, s.DevDate, s.DevDate AS DevDateSO, o.OrderID AS SOID,
           '' AS Remark1, '' AS Remark2, ROW_NUMBER() OVER (ORDER BY s.ItemID, s.RowID) AS iRow,
           MM_fnNormApp(s.ItemID, s.ColorID, s.SizeID, '') AS iApp, CONCAT(s.ItemID, '|', s.ColorID, '|', s.SizeID) AS ViewI3ID
      FROM (SELECT d.RowID AS SODRowID, d.QtyUM1 - (SELECT IFNULL(SUM(r.QtyUM1), 0) FROM MM_tblMasterR r WHERE r.SODRowID = d.RowID) AS QtyUM1
              FROM SM_tblOrderItem d JOIN SM_tblOrder h ON h.MRowID = d.MRowID WHERE IFNULL(IsLoad, 1) AND h.OrderID = SessionID
            UNION ALL
            SELECT z.SODRowID, z.QtyUM1 FROM CZ_tblItemList z WHERE IFNULL(IsLoad, 1) AND z.SessionID = SessionID AND z.SODRowID <> ''
            UNION ALL
            SELECT d.RowID, d.QtyUM1 - (SELECT IFNULL(SUM(r.QtyUM1), 0) FROM MM_tblMasterR r WHERE r.SODRowID = d.RowID)
              FROM SM_tblOrderItem d JOIN CZ_tblSelectedList l ON l.MRowID = d.MRowID AND l.SessionID = SessionID WHERE NOT IFNULL(IsLoad, 1)) q
      JOIN SM_tblOrderItem s ON s.RowID = q.SODRowID JOIN SM_tblOrder o ON o.MRowID = s.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID
     WHERE q.QtyUM1 > 0;
END //

-- The staged lines (SessionID) that take more of a sales order line than it has left: its quantity less what the other plans
-- (not MRowID) hold of it.
CREATE PROCEDURE MM_spMaster_Over1(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT o.OrderID AS SOID, t.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, t.ColorID, t.SizeID, IFNULL(c.UMID1, '') AS UMID1,
           s.QtyUM1 AS QtyUM1SO,
           (SELECT IFNULL(SUM(r.QtyUM1), 0) FROM MM_tblMasterR r WHERE r.SODRowID = t.SODRowID AND r.MRowID <> IFNULL(MRowID, '')) AS QtyUM1MP,
           SUM(t.QtyUM1) AS QtyUM1
      FROM MM_tmpMasterR t JOIN SM_tblOrderItem s ON s.RowID = t.SODRowID JOIN SM_tblOrder o ON o.MRowID = s.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID
     WHERE t.SessionID = SessionID AND t.SODRowID <> ''
     GROUP BY o.OrderID, t.SODRowID, t.ItemID, c.ItemName1, t.ColorID, t.SizeID, c.UMID1, s.QtyUM1
    HAVING SUM(t.QtyUM1) + QtyUM1MP > s.QtyUM1;
END //

-- The same for production requests: the staged lines taken from a request line (SM_tblMasterItem of request SMMRowID and sales order
-- line SODRowID, as MM_spMasterR_GSM offers it) that ask more than it has left after the other plans (not MRowID).
CREATE PROCEDURE MM_spMaster_Over2(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT h.MasterID AS SMID, t.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, t.ColorID, t.SizeID, IFNULL(c.UMID1, '') AS UMID1,
           s.QtyUM1 AS QtyUM1SM,
           (SELECT IFNULL(SUM(r.QtyUM1), 0) FROM MM_tblMasterR r
             WHERE r.SMMRowID = t.SMMRowID AND r.SODRowID = t.SODRowID AND r.MRowID <> IFNULL(MRowID, '')) AS QtyUM1MP,
           SUM(t.QtyUM1) AS QtyUM1
      FROM MM_tmpMasterR t JOIN SM_tblMasterItem s ON s.MRowID = t.SMMRowID AND s.SODRowID = t.SODRowID
      JOIN SM_tblMaster h ON h.MRowID = s.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID
     WHERE t.SessionID = SessionID AND t.SMMRowID <> ''
     GROUP BY h.MasterID, t.SMMRowID, t.SODRowID, t.ItemID, c.ItemName1, t.ColorID, t.SizeID, c.UMID1, s.QtyUM1
    HAVING SUM(t.QtyUM1) + QtyUM1MP > s.QtyUM1;
END //

-- The detailed plan's tree of plan MRowID (each level a node; PRowID its parent) and its item lines.
CREATE PROCEDURE MM_spMasterP_Tree(IN MRowID VARCHAR(20))
BEGIN
    SELECT p.RowID, p.PRowID, p.MRowID, p.iTree, p.iLocked, p.Remark1, p.Remark2 FROM MM_tblMasterP p WHERE p.MRowID = MRowID
     ORDER BY p.iTree;
END //

CREATE PROCEDURE MM_spMasterP_Load(IN MRowID VARCHAR(20))
BEGIN
    SELECT i.RowID, i.PRowID, i.MRowID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL(c.UMID2, '') AS UMID2, i.QtyRQUM1, i.QtyRQUM2, i.QtyBAUM1, i.QtyBAUM2, i.QtyPRUM1, i.QtyPRUM2, i.QtyMRUM1, i.QtyMRUM2,
           i.QtyORUM1, i.QtyORUM2, i.DevDate1, i.DevDate2, i.VerID, i.IsWrap, i.IsNone, i.Remark1, i.Remark2, i.SOMRowID, i.SODRowID,
           i.ViewF3ID, i.iRow
      FROM MM_tblMasterPitem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE i.MRowID = MRowID ORDER BY i.PRowID, i.iRow;
END //

DELIMITER ;

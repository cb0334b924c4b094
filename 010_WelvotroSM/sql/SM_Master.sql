-- The delivery / production master plan (SM, SM_frmMaster): a plan's lines schedule sales order lines (SOMRowID, SODRowID) for a
-- delivery date in the item's three units, with a container number; its patterns (SM_frmMaster's pattern page) list the items'
-- patterns. The save stages lines under its SessionID in SM_tblMasterTmp (a new line gets its RowID there) and patterns with an
-- empty MRowID, and SM_spMaster_Save takes them.

CREATE TABLE SM_tblMaster (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    MasterID    VARCHAR(50)      NOT NULL DEFAULT '',
    MasterDate  DATETIME         NULL,
    Date1       DATETIME         NULL,
    Date2       DATETIME         NULL,
    AssigneeID  VARCHAR(20)      NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    TransID     VARCHAR(10)      NOT NULL DEFAULT 'SM',
    Memo1       VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)     NOT NULL DEFAULT '',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (MasterID)
);

CREATE TABLE SM_tblMasterItem (
    RowID    VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID   VARCHAR(20)   NOT NULL,
    SOMRowID VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID VARCHAR(20)   NOT NULL DEFAULT '',
    DevDate  DATETIME      NULL,
    QtyUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3   DECIMAL(18,4) NOT NULL DEFAULT 0,
    ContNo   VARCHAR(50)   NOT NULL DEFAULT '',
    Remark1  VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2  VARCHAR(250)  NOT NULL DEFAULT '',
    iRow     INT           NOT NULL DEFAULT 0,
    KEY (MRowID), KEY (SODRowID)
);

CREATE TABLE SM_tblMasterTmp LIKE SM_tblMasterItem;
ALTER TABLE SM_tblMasterTmp ADD SessionID VARCHAR(20) NOT NULL FIRST, DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

CREATE TABLE SM_tblMasterPattern (
    RowID       INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID      VARCHAR(20)  NOT NULL DEFAULT '',
    SessionID   VARCHAR(20)  NOT NULL DEFAULT '',
    PatternNo   VARCHAR(50)  NOT NULL DEFAULT '',
    PatternName VARCHAR(250) NOT NULL DEFAULT '',
    IsPattern1  BOOLEAN      NOT NULL DEFAULT 0,
    IsPattern2  BOOLEAN      NOT NULL DEFAULT 0,
    IsPattern3  BOOLEAN      NOT NULL DEFAULT 0,
    IsPattern4  BOOLEAN      NOT NULL DEFAULT 0,
    IsPattern5  BOOLEAN      NOT NULL DEFAULT 0,
    KEY (MRowID), KEY (SessionID)
);

DELIMITER //

-- How far plan MRowID is carried out, in percent of its lines' first-unit quantity that production's master plans took (MM_tblMasterR
-- by SMMRowID and SODRowID): AP_tblEntryMap's ProgrFn for the approval's withdraw rule.
CREATE FUNCTION SM_fnMasterProgr(MRowID VARCHAR(20)) RETURNS DECIMAL(18,2)
    READS SQL DATA
BEGIN
    RETURN IFNULL(LEAST(100, ROUND((SELECT SUM(r.QtyUM1) FROM MM_tblMasterR r WHERE r.SMMRowID = MRowID AND r.SMMRowID <> ''
                                       AND r.SODRowID IN (SELECT i.SODRowID FROM SM_tblMasterItem i WHERE i.MRowID = MRowID)) * 100
                                   / NULLIF((SELECT SUM(i.QtyUM1) FROM SM_tblMasterItem i WHERE i.MRowID = MRowID), 0), 2)), 0);
END //

-- The plans (alias M) with the share of their lines' quantity already delivered (ProgrSM, percent, from the delivery notes' lines
-- that carry the same order lines). iColor, on UserID's own plans, is the state SO's list colours (AP_fnDueColor) by the plan's
-- approval and its end date Date2.
CREATE PROCEDURE SM_spMaster_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @SM_sql = CONCAT('SELECT M.* FROM (SELECT m.*, DATE_FORMAT(m.MasterDate, ''%Y/%m'') AS PeriodID, ',
        'IF(m.CreatorID = ?, AP_fnDueColor(m.iClosed, m.iApp, DATE(m.Date2)), 0) AS iColor, ',
        'IFNULL((SELECT ROUND(100 * LEAST(1, IFNULL(SUM(d.QtyUM1), 0) / NULLIF(SUM(i.QtyUM1), 0)), 0) FROM SM_tblMasterItem i ',
        'LEFT JOIN SM_tblDeliverySub s ON s.SODRowID = i.SODRowID AND i.SODRowID <> '''' LEFT JOIN SM_tblDeliveryItem d ON d.RowID = s.RowID ',
        'WHERE i.MRowID = m.MRowID), 0) AS ProgrSM, ',
        '(SELECT IFNULL(SUM(i.QtyUM1 * IFNULL(o.UnitUM, 0)), 0) FROM SM_tblMasterItem i LEFT JOIN SM_tblOrderItem o ON o.RowID = i.SODRowID ',
        'WHERE i.MRowID = m.MRowID) AS OrglAmt FROM SM_tblMaster m) M ', IFNULL(`Where`, ''), ' ORDER BY M.MasterDate, M.MasterID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt USING UserID; DEALLOCATE PREPARE SM_stmt;
END //

-- The plan of number SMID (MM_clsMaster.InfoSM_Get).
CREATE PROCEDURE SM_spMaster_Get(IN SMID VARCHAR(50))
BEGIN
    SELECT m.* FROM SM_tblMaster m WHERE m.MasterID = SMID;
END //

-- Adds or changes a plan and puts the lines and patterns staged under SessionID in place of its old ones (a line with no order
-- line and no quantity is left out); returns MRowID, MasterID, IsReturn. An empty number with IsAutoID gets the next one on FixedID.
CREATE PROCEDURE SM_spMaster_Save(IN MRowID VARCHAR(20), IN MasterID VARCHAR(50), IN MasterDate DATETIME, IN Date1 DATETIME, IN Date2 DATETIME,
    IN AssigneeID VARCHAR(20), IN BranchID VARCHAR(10), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN iApp TINYINT,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN,
    IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(100) DEFAULT IFNULL(MasterID, '');
    IF vDoc = '' AND IFNULL(IsAutoID, 0) THEN
        CALL AD_spTransCode_Get('SM_tblMaster', 'MasterID', 'SM', FixedID, IF(IFNULL(LenNo, 0) = 0, 4, LenNo), IsFront, vDoc);
    END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM SM_tblMaster m WHERE m.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO SM_tblMaster (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE SM_tblMaster m
       SET m.MasterID = vDoc, m.MasterDate = MasterDate, m.Date1 = Date1, m.Date2 = Date2, m.AssigneeID = IFNULL(AssigneeID, ''),
           m.BranchID = IFNULL(BranchID, ''), m.Memo1 = IFNULL(Memo1, ''), m.Memo2 = IFNULL(Memo2, ''), m.iApp = IFNULL(iApp, 3)
     WHERE m.MRowID = vID;
    DELETE i FROM SM_tblMasterItem i WHERE i.MRowID = vID;
    INSERT INTO SM_tblMasterItem (RowID, MRowID, SOMRowID, SODRowID, DevDate, QtyUM1, QtyUM2, QtyUM3, ContNo, Remark1, Remark2, iRow)
    SELECT t.RowID, vID, t.SOMRowID, t.SODRowID, t.DevDate, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.ContNo, t.Remark1, t.Remark2, t.iRow
      FROM SM_tblMasterTmp t WHERE t.SessionID = SessionID AND NOT (t.SODRowID = '' AND t.QtyUM1 = 0 AND t.QtyUM2 = 0);
    DELETE t FROM SM_tblMasterTmp t WHERE t.SessionID = SessionID;
    DELETE p FROM SM_tblMasterPattern p WHERE p.MRowID = vID;
    UPDATE SM_tblMasterPattern p SET p.MRowID = vID, p.SessionID = '' WHERE p.SessionID = SessionID AND p.MRowID = '';
    SELECT vID AS MRowID, vDoc AS MasterID, TRUE AS IsReturn;
END //

CREATE PROCEDURE SM_spMaster_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM SM_tblMasterItem i WHERE i.MRowID = MRowID;
    DELETE p FROM SM_tblMasterPattern p WHERE p.MRowID = MRowID;
    DELETE m FROM SM_tblMaster m WHERE m.MRowID = MRowID;
END //

-- The plan's lines (IsTemp: those staged under the session given as MRowID) with their order, item, units and the order line's
-- price (OrglAmt, BaseAmt: the planned first-unit quantity at it); iLocked 2 on a line that production's master plans took
-- (MM_tblMasterR by SMMRowID and SODRowID).
CREATE PROCEDURE SM_spMasterItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.MRowID, d.SOMRowID, d.SODRowID, IFNULL(s.OrderID, '') AS OrderID, IFNULL(s.ObjectID, '') AS ObjectID,
           IFNULL(o.ItemID, '') AS ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(o.ColorID, '') AS ColorID, IFNULL(o.SizeID, '') AS SizeID,
           IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3, IFNULL(c.Factor1, 1) AS Factor1,
           IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.UMID, '') AS UMID, IFNULL(c.Factor, 1) AS Factor, IFNULL(c.iDecUM, 0) AS iDecUM,
           IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.iDecUM3, 0) AS iDecUM3, IFNULL(o.QtyUM1, 0) AS SOQtyUM1, d.DevDate, d.QtyUM1, d.QtyUM2, d.QtyUM3, d.ContNo,
           d.Remark1, d.Remark2, d.iRow, d.QtyUM1 * IFNULL(o.UnitUM, 0) AS OrglAmt, d.QtyUM1 * IFNULL(o.UnitUM, 0) * IFNULL(s.OrglRate, 1) AS BaseAmt,
           0 AS T07R, IF(d.MRowID <> '' AND EXISTS (SELECT 1 FROM MM_tblMasterR r WHERE r.SMMRowID = d.MRowID AND r.SODRowID = d.SODRowID), 2, 0) AS iLocked
      FROM (SELECT t.RowID, '' AS MRowID, t.SOMRowID, t.SODRowID, t.DevDate, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.ContNo, t.Remark1, t.Remark2, t.iRow
              FROM SM_tblMasterTmp t WHERE IsTemp AND t.SessionID = MRowID
            UNION ALL
            SELECT i.RowID, i.MRowID, i.SOMRowID, i.SODRowID, i.DevDate, i.QtyUM1, i.QtyUM2, i.QtyUM3, i.ContNo, i.Remark1, i.Remark2, i.iRow
              FROM SM_tblMasterItem i WHERE NOT IsTemp AND i.MRowID = MRowID) d
      LEFT JOIN SM_tblOrderItem o ON o.RowID = d.SODRowID LEFT JOIN SM_tblOrder s ON s.MRowID = d.SOMRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = o.ItemID
     ORDER BY d.iRow;
END //

CREATE PROCEDURE SM_spMasterZ1tmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN SOMRowID VARCHAR(20), IN SODRowID VARCHAR(20),
    IN DevDate DATETIME, IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4), IN ContNo VARCHAR(50),
    IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    REPLACE INTO SM_tblMasterTmp (SessionID, RowID, MRowID, SOMRowID, SODRowID, DevDate, QtyUM1, QtyUM2, QtyUM3, ContNo, Remark1, Remark2, iRow)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), '', IFNULL(SOMRowID, ''), IFNULL(SODRowID, ''),
            DevDate, IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(QtyUM3, 0), IFNULL(ContNo, ''), IFNULL(Remark1, ''), IFNULL(Remark2, ''),
            IFNULL(iRow, 0));
END //

-- The order lines a plan may take: IsLoad 0, every line of the orders picked under SessionID (CZ_tblSelectedList) with what is
-- left to plan; IsLoad 1, the lines ticked under SessionID (CZ_tblItemList mRowID/dRowID) as new plan lines for what is left, or
-- those of the order whose number the screen typed and passes as SessionID.
CREATE PROCEDURE SM_spMasterItem_GSO(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, o.MRowID AS SOMRowID, o.RowID AS SODRowID, s.OrderID, s.OrderDate, s.ObjectID,
           o.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, o.ColorID, o.SizeID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2,
           IFNULL(c.UMID3, '') AS UMID3, IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.UMID, '') AS UMID,
           IFNULL(c.Factor, 1) AS Factor, IFNULL(c.iDecUM, 0) AS iDecUM, IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2,
           IFNULL(c.iDecUM3, 0) AS iDecUM3, o.QtyUM1 AS SOQtyUM1,
           IFNULL(o.DevDate, s.DevDateShip) AS DevDate,
           o.QtyUM1 - IFNULL((SELECT SUM(i.QtyUM1) FROM SM_tblMasterItem i WHERE i.SODRowID = o.RowID), 0) AS QtyUM1,
           o.QtyUM2 - IFNULL((SELECT SUM(i.QtyUM2) FROM SM_tblMasterItem i WHERE i.SODRowID = o.RowID), 0) AS QtyUM2,
           o.QtyUM3 - IFNULL((SELECT SUM(i.QtyUM3) FROM SM_tblMasterItem i WHERE i.SODRowID = o.RowID), 0) AS QtyUM3,
           '' AS ContNo, o.Remark1, o.Remark2, 0 AS iRow, o.OrglAmt, o.BaseAmt, 0 AS T07R
      FROM SM_tblOrderItem o JOIN SM_tblOrder s ON s.MRowID = o.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = o.ItemID
     WHERE IF(IFNULL(IsLoad, 0),
              EXISTS (SELECT 1 FROM CZ_tblItemList t WHERE t.SessionID = SessionID AND t.mRowID = o.MRowID AND t.dRowID = o.RowID)
              OR s.OrderID = SessionID,
              EXISTS (SELECT 1 FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID AND l.MRowID = o.MRowID))
     ORDER BY s.OrderDate, s.OrderID, o.iRow;
END //

-- The staged lines that plan more of an order line than it holds.
CREATE PROCEDURE SM_spMasterItem_Limit(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT t.RowID, s.OrderID, o.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, o.QtyUM1 AS SOQtyUM1,
           SUM(t.QtyUM1) + IFNULL((SELECT SUM(i.QtyUM1) FROM SM_tblMasterItem i WHERE i.SODRowID = o.RowID AND i.MRowID <> IFNULL(MRowID, '')), 0) AS QtyUM1
      FROM SM_tblMasterTmp t JOIN SM_tblOrderItem o ON o.RowID = t.SODRowID JOIN SM_tblOrder s ON s.MRowID = o.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = o.ItemID
     WHERE t.SessionID = SessionID
     GROUP BY t.RowID, s.OrderID, o.ItemID, c.ItemName1, o.QtyUM1, o.RowID
    HAVING QtyUM1 > SOQtyUM1;
END //

CREATE PROCEDURE SM_spMasterPattern_Load(IN MRowID VARCHAR(20))
BEGIN
    SELECT p.RowID, p.PatternNo, p.PatternName, p.IsPattern1, p.IsPattern2, p.IsPattern3, p.IsPattern4, p.IsPattern5
      FROM SM_tblMasterPattern p WHERE p.MRowID = MRowID AND p.MRowID <> '' ORDER BY p.RowID;
END //

CREATE PROCEDURE SM_spMasterZ2tmp_Save(IN SessionID VARCHAR(20), IN PatternNo VARCHAR(50), IN PatternName VARCHAR(250), IN IsPattern1 BOOLEAN,
    IN IsPattern2 BOOLEAN, IN IsPattern3 BOOLEAN, IN IsPattern4 BOOLEAN, IN IsPattern5 BOOLEAN)
BEGIN
    IF IFNULL(PatternNo, '') <> '' THEN
        INSERT INTO SM_tblMasterPattern (SessionID, PatternNo, PatternName, IsPattern1, IsPattern2, IsPattern3, IsPattern4, IsPattern5)
        VALUES (SessionID, PatternNo, IFNULL(PatternName, ''), IFNULL(IsPattern1, 0), IFNULL(IsPattern2, 0), IFNULL(IsPattern3, 0),
                IFNULL(IsPattern4, 0), IFNULL(IsPattern5, 0));
    END IF;
END //

DELIMITER ;

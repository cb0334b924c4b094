-- MP's detailed plan (MM_frmMasterItem): each level of the tree is a node (MM_tblMasterP; level 1 takes the plan's product lines,
-- a deeper level the lines of its parent node still to make or have made); a node's item lines (MM_tblMasterPitem) are the
-- materials that the norms of its requirement need, split into stock, purchase, production and outsourcing.

CREATE TABLE MM_tmpMasterPitem LIKE MM_tblMasterPitem;
ALTER TABLE MM_tmpMasterPitem ADD SessionID VARCHAR(20) NOT NULL FIRST, DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID, iRow);

DELIMITER //

-- The requirement of a node of level iTree: level 1 the plan's product lines, a deeper level the lines of the parent node PRowID
-- still to make in house or outside (into MM_tmpPNeed).
CREATE PROCEDURE MM_spMasterP_Need(IN MRowID VARCHAR(20), IN PRowID VARCHAR(20), IN iTree TINYINT)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpPNeed;
    CREATE TEMPORARY TABLE MM_tmpPNeed AS
    SELECT r.RowID, r.ItemID, r.ColorID, r.SizeID, r.VerID, r.QtyUM1, r.QtyUM2, IFNULL(r.DevDate, h.MasterDate) AS DevDate,
           r.SOMRowID, r.SODRowID, IFNULL(s.DevDate, IFNULL(r.DevDate, h.MasterDate)) AS DevDateSO, r.Remark1, r.iRow
      FROM MM_tblMasterR r JOIN MM_tblMaster h ON h.MRowID = r.MRowID LEFT JOIN SM_tblOrderItem s ON s.RowID = r.SODRowID
     WHERE IFNULL(iTree, 1) <= 1 AND r.MRowID = MRowID
    UNION ALL
    SELECT i.RowID, i.ItemID, i.ColorID, i.SizeID, i.VerID, i.QtyMRUM1 + i.QtyORUM1, i.QtyMRUM2 + i.QtyORUM2,
           IFNULL(i.DevDate2, h.MasterDate), i.SOMRowID, i.SODRowID, IFNULL(s.DevDate, IFNULL(i.DevDate2, h.MasterDate)), i.Remark1, i.iRow
      FROM MM_tblMasterPitem i JOIN MM_tblMaster h ON h.MRowID = i.MRowID LEFT JOIN SM_tblOrderItem s ON s.RowID = i.SODRowID
     WHERE IFNULL(iTree, 1) > 1 AND i.MRowID = MRowID AND i.PRowID = PRowID AND i.QtyMRUM1 + i.QtyORUM1 > 0;
END //

-- The requirement lines the dialog shows, with the item's names and units, the line's sales order and its norm's state.
CREATE PROCEDURE MM_spMasterP_RQ(IN MRowID VARCHAR(20), IN PRowID VARCHAR(20), IN iTree TINYINT)
BEGIN
    CALL MM_spMasterP_Need(MRowID, PRowID, iTree);
    SELECT n.RowID, n.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, n.ColorID, n.SizeID, n.VerID, IFNULL(c.UMID1, '') AS UMID1,
           n.QtyUM1, IFNULL(c.UMID2, '') AS UMID2, n.QtyUM2, n.DevDate, IFNULL(o.OrderID, '') AS SOID, n.Remark1,
           MM_fnNormApp(n.ItemID, n.ColorID, n.SizeID, n.VerID) AS iApp
      FROM MM_tmpPNeed n LEFT JOIN CL_tblItemList c ON c.ItemID = n.ItemID LEFT JOIN SM_tblOrder o ON o.MRowID = n.SOMRowID
     ORDER BY n.iRow;
END //

-- A requirement line's norm version (level 1: the plan's product line, deeper: the parent node's item line).
CREATE PROCEDURE MM_spMasterP_Ver(IN RowID VARCHAR(20), IN VerID VARCHAR(50), IN iTree TINYINT)
BEGIN
    UPDATE MM_tblMasterR r SET r.VerID = IFNULL(VerID, '') WHERE IFNULL(iTree, 1) <= 1 AND r.RowID = RowID;
    UPDATE MM_tblMasterPitem i SET i.VerID = IFNULL(VerID, '') WHERE IFNULL(iTree, 1) > 1 AND i.RowID = RowID;
END //

-- The item lines of node PRowID (IsTemp: those staged under the session given as PRowID), with what the quantity split reads.
CREATE PROCEDURE MM_spMasterPitem_Load(IN MRowID VARCHAR(20), IN PRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.PRowID, i.MRowID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, c.UMID, c.UMID1, c.UMID2,
           c.UMID3, c.iDecUM, c.iDecUM1, c.iDecUM2, c.iDecUM3, c.Factor, c.Factor1, c.Factor3, c.IsColor, c.IsSize, c.iItem,
           IFNULL(g.iSplitMP, 0) AS iSplitMP, i.QtyRQUM1, i.QtyRQUM2, i.QtyBAUM1, i.QtyBAUM2, i.QtyPRUM1, i.QtyPRUM2, i.QtyMRUM1,
           i.QtyMRUM2, i.QtyORUM1, i.QtyORUM2, i.DevDate1, i.DevDate2, IFNULL(s.DevDate, i.DevDate2) AS DevDateSO, i.VerID, i.IsWrap,
           i.IsNone, i.Remark1, i.Remark2, i.SOMRowID, i.SODRowID, i.ViewF3ID, i.iRow
      FROM (SELECT p.RowID, p.PRowID, p.MRowID, p.ItemID, p.ColorID, p.SizeID, p.QtyRQUM1, p.QtyRQUM2, p.QtyBAUM1, p.QtyBAUM2, p.QtyPRUM1,
                   p.QtyPRUM2, p.QtyMRUM1, p.QtyMRUM2, p.QtyORUM1, p.QtyORUM2, p.DevDate1, p.DevDate2, p.VerID, p.IsWrap, p.IsNone,
                   p.Remark1, p.Remark2, p.SOMRowID, p.SODRowID, p.ViewF3ID, p.iRow
              FROM MM_tblMasterPitem p WHERE NOT IFNULL(IsTemp, 0) AND p.MRowID = MRowID AND p.PRowID = PRowID
            UNION ALL
            SELECT t.RowID, t.PRowID, t.MRowID, t.ItemID, t.ColorID, t.SizeID, t.QtyRQUM1, t.QtyRQUM2, t.QtyBAUM1, t.QtyBAUM2, t.QtyPRUM1,
                   t.QtyPRUM2, t.QtyMRUM1, t.QtyMRUM2, t.QtyORUM1, t.QtyORUM2, t.DevDate1, t.DevDate2, t.VerID, t.IsWrap, t.IsNone,
                   t.Remark1, t.Remark2, t.SOMRowID, t.SODRowID, t.ViewF3ID, t.iRow
              FROM MM_tmpMasterPitem t WHERE IFNULL(IsTemp, 0) AND t.SessionID = PRowID) i
      LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID LEFT JOIN CL_tblItemGrp g ON g.ItemGrpID = c.ItemGrpID
      LEFT JOIN SM_tblOrderItem s ON s.RowID = i.SODRowID
     ORDER BY i.iRow;
END //

-- What node CRowID needs of each material by the norms of its requirement (per sales order line), in the shape of its item lines;
-- a node saved before (iSave 3) keeps its lines' keys and what stock they were given.
CREATE PROCEDURE MM_spMasterP_Calc(IN MRowID VARCHAR(20), IN PRowID VARCHAR(20), IN CRowID VARCHAR(20), IN iTree TINYINT, IN iSave TINYINT)
BEGIN
    CALL MM_spMasterP_Need(MRowID, PRowID, iTree);
    SELECT IFNULL(o.RowID, '') AS RowID, CRowID AS PRowID, MRowID AS MRowID, q.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.ColorID,
           q.SizeID, c.UMID, c.UMID1, c.UMID2, c.UMID3, c.iDecUM, c.iDecUM1, c.iDecUM2, c.iDecUM3, c.Factor, c.Factor1, c.Factor3, c.IsColor,
           c.IsSize, c.iItem, IFNULL(g.iSplitMP, 0) AS iSplitMP, q.QtyRQUM1,
           CAST(q.QtyRQUM1 * IFNULL(NULLIF(c.Factor1, 0), 1) AS DECIMAL(18,4)) AS QtyRQUM2, IFNULL(o.QtyBAUM1, 0.0) AS QtyBAUM1,
           IFNULL(o.QtyBAUM2, 0.0) AS QtyBAUM2, 0.0 AS QtyPRUM1, 0.0 AS QtyPRUM2, 0.0 AS QtyMRUM1, 0.0 AS QtyMRUM2, 0.0 AS QtyORUM1,
           0.0 AS QtyORUM2, q.DevDate1, q.DevDate2, q.DevDateSO, '' AS VerID, q.IsWrap, FALSE AS IsNone, '' AS Remark1, '' AS Remark2,
           q.SOMRowID, q.SODRowID, CONCAT(q.ItemID, '|', q.ColorID, '|', q.SizeID) AS ViewF3ID,
           ROW_NUMBER() OVER (ORDER BY q.ItemID, q.ColorID, q.SizeID, q.SODRowID) AS iRow
      FROM (SELECT m.MItemID AS ItemID, m.MColorID AS ColorID, m.MSizeID AS SizeID, n.SOMRowID, n.SODRowID,
                   CAST(SUM(n.QtyUM1 * m.QtyUM1 * (1 + m.LossPer / 100)) AS DECIMAL(18,4)) AS QtyRQUM1, MIN(h.MasterDate) AS DevDate1,
                   MIN(n.DevDate) AS DevDate2, MIN(n.DevDateSO) AS DevDateSO, MAX(m.IsWrap) AS IsWrap
              FROM MM_tmpPNeed n JOIN MM_tblMaster h ON h.MRowID = MRowID
              JOIN MM_tblNormM m ON m.MRowID = MM_fnNormID(n.ItemID, n.ColorID, n.SizeID, n.VerID)
             GROUP BY m.MItemID, m.MColorID, m.MSizeID, n.SOMRowID, n.SODRowID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID LEFT JOIN CL_tblItemGrp g ON g.ItemGrpID = c.ItemGrpID
      LEFT JOIN MM_tblMasterPitem o ON IFNULL(iSave, 0) = 3 AND o.PRowID = CRowID AND o.ItemID = q.ItemID AND o.ColorID = q.ColorID
            AND o.SizeID = q.SizeID AND o.SODRowID = q.SODRowID
     WHERE q.QtyRQUM1 > 0
     ORDER BY iRow;
END //

-- One item line of the dialog, staged under SessionID (lines without an item are left out).
CREATE PROCEDURE MM_spMasterPitem_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN PRowID VARCHAR(20), IN ItemID VARCHAR(50),
    IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN QtyRQUM1 DECIMAL(18,4), IN QtyRQUM2 DECIMAL(18,4), IN QtyBAUM1 DECIMAL(18,4),
    IN QtyBAUM2 DECIMAL(18,4), IN QtyPRUM1 DECIMAL(18,4), IN QtyPRUM2 DECIMAL(18,4), IN QtyMRUM1 DECIMAL(18,4), IN QtyMRUM2 DECIMAL(18,4),
    IN QtyORUM1 DECIMAL(18,4), IN QtyORUM2 DECIMAL(18,4), IN DevDate1 DATETIME, IN DevDate2 DATETIME, IN VerID VARCHAR(50), IN IsWrap BOOLEAN,
    IN IsNone BOOLEAN, IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN SOMRowID VARCHAR(20), IN SODRowID VARCHAR(20),
    IN ViewF3ID VARCHAR(50), IN iRow INT)
BEGIN
    IF IFNULL(ItemID, '') <> '' THEN
        REPLACE INTO MM_tmpMasterPitem (SessionID, RowID, PRowID, ItemID, ColorID, SizeID, QtyRQUM1, QtyRQUM2, QtyBAUM1, QtyBAUM2, QtyPRUM1,
               QtyPRUM2, QtyMRUM1, QtyMRUM2, QtyORUM1, QtyORUM2, DevDate1, DevDate2, VerID, IsWrap, IsNone, Remark1, Remark2, SOMRowID,
               SODRowID, ViewF3ID, iRow)
        VALUES (SessionID, IFNULL(RowID, ''), IFNULL(PRowID, ''), ItemID, IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(QtyRQUM1, 0),
               IFNULL(QtyRQUM2, 0), IFNULL(QtyBAUM1, 0), IFNULL(QtyBAUM2, 0), IFNULL(QtyPRUM1, 0), IFNULL(QtyPRUM2, 0), IFNULL(QtyMRUM1, 0),
               IFNULL(QtyMRUM2, 0), IFNULL(QtyORUM1, 0), IFNULL(QtyORUM2, 0), DevDate1, DevDate2, IFNULL(VerID, ''), IFNULL(IsWrap, 0),
               IFNULL(IsNone, 0), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(SOMRowID, ''), IFNULL(SODRowID, ''), IFNULL(ViewF3ID, ''),
               IFNULL(iRow, 0));
    END IF;
END //

-- Saves node RowID (level iTree, parent PRowID) of plan MRowID and puts the lines staged under SessionID in place of its old ones;
-- the parent node is then inherited (locked) while this level stands.
CREATE PROCEDURE MM_spMasterP_Save(IN RowID VARCHAR(20), IN PRowID VARCHAR(20), IN MRowID VARCHAR(20), IN Remark1 VARCHAR(250),
    IN Remark2 VARCHAR(250), IN iTree TINYINT, IN iSave TINYINT, IN CreatorID VARCHAR(20), IN SessionID VARCHAR(20))
BEGIN
    INSERT INTO MM_tblMasterP (RowID, PRowID, MRowID, iTree, Remark1, Remark2, CreatorID)
    SELECT RowID, IFNULL(PRowID, ''), MRowID, IFNULL(iTree, 1), '', '', IFNULL(CreatorID, '') FROM DUAL
     WHERE NOT EXISTS (SELECT 1 FROM MM_tblMasterP x WHERE x.RowID = RowID);
    UPDATE MM_tblMasterP p SET p.Remark1 = IFNULL(Remark1, ''), p.Remark2 = IFNULL(Remark2, '') WHERE p.RowID = RowID;
    DELETE i FROM MM_tblMasterPitem i WHERE i.PRowID = RowID;
    INSERT INTO MM_tblMasterPitem (RowID, PRowID, MRowID, ItemID, ColorID, SizeID, QtyRQUM1, QtyRQUM2, QtyBAUM1, QtyBAUM2, QtyPRUM1, QtyPRUM2,
           QtyMRUM1, QtyMRUM2, QtyORUM1, QtyORUM2, DevDate1, DevDate2, VerID, IsWrap, IsNone, Remark1, Remark2, SOMRowID, SODRowID, ViewF3ID, iRow)
    SELECT IF(t.RowID = '', LEFT(REPLACE(UUID(), '-', ''), 20), t.RowID), RowID, MRowID, t.ItemID, t.ColorID, t.SizeID, t.QtyRQUM1,
           t.QtyRQUM2, t.QtyBAUM1, t.QtyBAUM2, t.QtyPRUM1, t.QtyPRUM2, t.QtyMRUM1, t.QtyMRUM2, t.QtyORUM1, t.QtyORUM2, t.DevDate1, t.DevDate2,
           t.VerID, t.IsWrap, t.IsNone, t.Remark1, t.Remark2, t.SOMRowID, t.SODRowID, t.ViewF3ID, t.iRow
      FROM MM_tmpMasterPitem t WHERE t.SessionID = SessionID;
    DELETE t FROM MM_tmpMasterPitem t WHERE t.SessionID = SessionID;
    UPDATE MM_tblMasterP p SET p.iLocked = 1 WHERE p.RowID = PRowID AND p.RowID <> RowID;
    SELECT TRUE AS IsReturn;
END //

-- Deletes node PRowID with its item lines; its parent is free again.
CREATE PROCEDURE MM_spMasterP_Del(IN PRowID VARCHAR(20))
BEGIN
    UPDATE MM_tblMasterP p JOIN MM_tblMasterP c ON c.PRowID = p.RowID AND c.RowID = PRowID AND c.RowID <> p.RowID SET p.iLocked = 0;
    DELETE i FROM MM_tblMasterPitem i WHERE i.PRowID = PRowID;
    DELETE p FROM MM_tblMasterP p WHERE p.RowID = PRowID;
END //

-- The stock each material staged under SessionID can take: its balance less what the item lines of the open plans' other nodes
-- already took of it (the staged lines are dropped); an empty colour or size is ZZZ, as the dialog matches them.
CREATE PROCEDURE MM_spMasterP_BA(IN SessionID VARCHAR(20), IN PRowID VARCHAR(20))
BEGIN
    SELECT q.ItemID, IF(q.ColorID = '', 'ZZZ', q.ColorID) AS ColorID, IF(q.SizeID = '', 'ZZZ', q.SizeID) AS SizeID,
           GREATEST(IM_fnQtyBal(q.ItemID, q.ColorID, q.SizeID, '', '', 1)
                  - (SELECT IFNULL(SUM(i.QtyBAUM1), 0) FROM MM_tblMasterPitem i JOIN MM_tblMaster h ON h.MRowID = i.MRowID
                      WHERE h.iClosed = 0 AND i.PRowID <> IFNULL(PRowID, '') AND i.ItemID = q.ItemID AND i.ColorID = q.ColorID
                        AND i.SizeID = q.SizeID), 0) AS QtyBAUM1
      FROM (SELECT DISTINCT t.ItemID, t.ColorID, t.SizeID FROM MM_tmpMasterPitem t WHERE t.SessionID = SessionID) q;
    DELETE t FROM MM_tmpMasterPitem t WHERE t.SessionID = SessionID;
END //

DELIMITER ;

DELIMITER //

-- MP's schedule page: each product line of plan MRowID from the plan's date to its due date, its quantity spread over those days
-- (one column a day named yyyyMMdd, from the first line's start to the last line's end: Date1, Date2).
CREATE PROCEDURE MM_spMaster_Gantt1(IN MRowID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate1, vDate2 DATE;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGantt;
    CREATE TEMPORARY TABLE MM_tmpGantt AS
    SELECT r.SOMRowID, IFNULL(o.OrderID, '') AS SOID, CONCAT(r.ItemID, '|', r.ColorID, '|', r.SizeID) AS ViewI3ID, r.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, r.ColorID, r.SizeID, IFNULL(c.UMID1, '') AS UMID1, DATE(h.MasterDate) AS DevDate1,
           DATE(GREATEST(IFNULL(MAX(r.DevDate), h.MasterDate), h.MasterDate)) AS DevDate2, SUM(r.QtyUM1) AS QtyUM1, FALSE AS IsMacSche
      FROM MM_tblMasterR r JOIN MM_tblMaster h ON h.MRowID = r.MRowID LEFT JOIN SM_tblOrder o ON o.MRowID = r.SOMRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = r.ItemID
     WHERE r.MRowID = MRowID
     GROUP BY r.SOMRowID, o.OrderID, r.ItemID, c.ItemName1, r.ColorID, r.SizeID, c.UMID1, h.MasterDate;
    SELECT MIN(g.DevDate1), LEAST(MAX(g.DevDate2), MIN(g.DevDate1) + INTERVAL 365 DAY) INTO vDate1, vDate2 FROM MM_tmpGantt g;
    SET SESSION group_concat_max_len = 1000000;
    SET @MM_days = '';
    IF vDate1 IS NOT NULL THEN
        WITH RECURSIVE d (D) AS (SELECT vDate1 UNION ALL SELECT d.D + INTERVAL 1 DAY FROM d WHERE d.D < vDate2)
        SELECT GROUP_CONCAT(CONCAT(', CASE WHEN ''', d.D, ''' BETWEEN g.DevDate1 AND g.DevDate2 THEN g.QtyUM1 / (DATEDIFF(g.DevDate2, g.DevDate1) + 1) ',
               'ELSE 0 END AS `', DATE_FORMAT(d.D, '%Y%m%d'), '`') ORDER BY d.D SEPARATOR '') INTO @MM_days FROM d;
    END IF;
    SET @MM_sql = CONCAT('SELECT g.SOMRowID, g.SOID, g.ViewI3ID, g.ItemID, g.ItemName1, g.ColorID, g.SizeID, g.UMID1, g.DevDate1, g.DevDate2, ',
        'g.QtyUM1, DATEDIFF(g.DevDate2, g.DevDate1) + 1 AS WorkDay, g.IsMacSche, CAST(? AS DATE) AS Date1, CAST(? AS DATE) AS Date2',
        @MM_days, ' FROM MM_tmpGantt g ORDER BY g.SOID, g.ItemID, g.ColorID, g.SizeID');
    SET @MM_d1 = vDate1, @MM_d2 = vDate2;
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt USING @MM_d1, @MM_d2;
    DEALLOCATE PREPARE MM_stmt;
END //

-- A product line's new due date, set on the schedule page (the plan's lines of that sales order and item|colour|size).
CREATE PROCEDURE MM_spMaster_Gantt2(IN MRowID VARCHAR(20), IN SOMRowID VARCHAR(20), IN ViewI3ID VARCHAR(160), IN DevDate DATETIME)
BEGIN
    UPDATE MM_tblMasterR r SET r.DevDate = DevDate
     WHERE r.MRowID = MRowID AND r.SOMRowID = IFNULL(SOMRowID, '') AND CONCAT(r.ItemID, '|', r.ColorID, '|', r.SizeID) = ViewI3ID;
END //

DELIMITER ;

DELIMITER //

-- The sales plans' lines an MP loads (IsLoad): those of the sales plan numbered SessionID, else those picked under SessionID
-- (CZ_tblItemList: dRowID, QtyUM1); without IsLoad (the picker's lines page) those of the sales plans picked under SessionID
-- (CZ_tblSelectedList); each for what the plans don't hold of it yet; as the plan's product lines (mRowID, dRowID: the sales plan
-- and its line, for the picker).
CREATE PROCEDURE MM_spMasterR_GSM(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    SELECT '' AS RowID, '' AS MRowID, s.SOMRowID, m.MRowID AS SMMRowID, s.SODRowID, '' AS VerID, d.ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           d.ColorID, d.SizeID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, c.iDecUM1, c.iDecUM2, c.IsColor, c.IsSize,
           c.Factor1, c.iItem, 0.0 AS MarginPer, q.QtyUM1, CAST(q.QtyUM1 * IFNULL(NULLIF(c.Factor1, 0), 1) AS DECIMAL(18,4)) AS QtyUM2,
           IFNULL(s.DevDate, d.DevDate) AS DevDate, d.DevDate AS DevDateSO, IFNULL(o.OrderID, '') AS SOID, m.MasterID, m.MasterID AS SMID,
           '' AS Remark1, '' AS Remark2, ROW_NUMBER() OVER (ORDER BY m.MasterID, s.iRow) AS iRow,
           MM_fnNormApp(d.ItemID, d.ColorID, d.SizeID, '') AS iApp, CONCAT(d.ItemID, '|', d.ColorID, '|', d.SizeID) AS ViewI3ID,
           m.MRowID AS mRowID, s.RowID AS dRowID
      FROM (SELECT x.RowID AS dRowID, x.QtyUM1 - (SELECT IFNULL(SUM(r.QtyUM1), 0) FROM MM_tblMasterR r
                                                   WHERE r.SMMRowID = x.MRowID AND r.SODRowID = x.SODRowID) AS QtyUM1
              FROM SM_tblMasterItem x JOIN SM_tblMaster h ON h.MRowID = x.MRowID WHERE IFNULL(IsLoad, 1) AND h.MasterID = SessionID
            UNION ALL
            SELECT z.dRowID, z.QtyUM1 FROM CZ_tblItemList z WHERE IFNULL(IsLoad, 1) AND z.SessionID = SessionID AND z.dRowID <> ''
            UNION ALL
            SELECT x.RowID, x.QtyUM1 - (SELECT IFNULL(SUM(r.QtyUM1), 0) FROM MM_tblMasterR r WHERE r.SMMRowID = x.MRowID AND r.SODRowID = x.SODRowID)
              FROM SM_tblMasterItem x JOIN CZ_tblSelectedList l ON l.MRowID = x.MRowID AND l.SessionID = SessionID WHERE NOT IFNULL(IsLoad, 1)) q
      JOIN SM_tblMasterItem s ON s.RowID = q.dRowID JOIN SM_tblMaster m ON m.MRowID = s.MRowID
      JOIN SM_tblOrderItem d ON d.RowID = s.SODRowID LEFT JOIN SM_tblOrder o ON o.MRowID = d.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
     WHERE q.QtyUM1 > 0;
END //

DELIMITER ;

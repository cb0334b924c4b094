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

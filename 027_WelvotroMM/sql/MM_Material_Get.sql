-- Issues of materials to orders (ME, OM's OE) and returns from them (MI, OI) take their lines from the orders (MM_clsMaterial,
-- MM_frmMaterialGMO): an order's material lines (MM_tblOrderM) less what was issued to them (IM_tblEntryItem lines out with MOMRowID
-- the order, less lines in, the document MRowID left out), or what the order holds of each material (MM_vwMoveBal, less what its
-- receipts used). IsLoad 0 lists the lines of the orders picked under SessionID (CZ_tblSelectedList); IsLoad 1 gives the lines
-- picked (CZ_tblItemList: MOMRowID, ViewI3ID the material, ViewW3ID the product), else every line of the order numbered SessionID,
-- as the document's lines (IM_spMoveItem_Out); IsLoad 2 (the clearing, CLR) gives every line of the orders picked (CZ_tblSelectedList).

DELIMITER //

-- The lines in MM_tmpGetM (MOMRowID, ViewM3ID, ViewF3ID, QtyUM1, StoreID, ...) that IsLoad takes, answered as IsLoad asks.
CREATE PROCEDURE MM_spMaterial_GetOut(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    IF IFNULL(IsLoad, 0) = 0 THEN
        SELECT g.*, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1 FROM MM_tmpGetM g
          LEFT JOIN CL_tblItemList c ON c.ItemID = g.ItemID
         WHERE g.QtyUM1 > 0 AND g.MOMRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID)
         ORDER BY g.MOID, g.ItemID, g.ColorID, g.SizeID;
    ELSE
        DROP TEMPORARY TABLE IF EXISTS MM_ttGetM;
        CREATE TEMPORARY TABLE MM_ttGetM LIKE IM_tmpMoveItem;
        INSERT INTO MM_ttGetM (SessionID, RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, SODRowID, ItemID, ColorID, SizeID, QtyUM1, QtyUM2,
               StoreID1, IvmAcctID, ViewF3ID, iRow)
        SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', g.SOMRowID, g.MPMRowID, g.MOMRowID, g.SODRowID, g.ItemID, g.ColorID,
               g.SizeID, g.QtyUM1, CAST(g.QtyUM1 * IFNULL(NULLIF(c.Factor1, 0), 1) AS DECIMAL(18,4)), IF(g.StoreID = '', IFNULL(c.StoreID, ''), g.StoreID),
               IFNULL(c.IvmAcctID, ''), g.ViewF3ID, ROW_NUMBER() OVER (ORDER BY g.MOID, g.ItemID, g.ColorID, g.SizeID)
          FROM MM_tmpGetM g LEFT JOIN CL_tblItemList c ON c.ItemID = g.ItemID
         WHERE g.QtyUM1 > 0
           AND (IsLoad = 2 OR g.MOID = SessionID OR EXISTS (SELECT 1 FROM CZ_tblItemList z WHERE z.SessionID = SessionID AND z.MOMRowID = g.MOMRowID
                                                 AND z.ViewI3ID = g.ViewM3ID AND z.ViewW3ID IN ('', g.ViewF3ID)));
        CALL IM_spMoveItem_Out('FROM MM_ttGetM q WHERE q.SessionID = ?', SessionID,
             ', q.ViewF3ID AS ViewW3ID, IFNULL((SELECT o.OrderID FROM MM_tblOrder o WHERE o.MRowID = q.MOMRowID), '''') AS MOID, '''' AS RSID');
        DROP TEMPORARY TABLE IF EXISTS MM_ttGetM;
    END IF;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetM;
END //

-- The material lines of the orders still to issue.
CREATE PROCEDURE MM_spMaterialME_GMO(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10), IN MRowID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetM;
    CREATE TEMPORARY TABLE MM_tmpGetM AS
    SELECT o.OrderID AS MOID, '' AS RSID, o.OrderDate, m.MRowID AS MOMRowID, m.SOMRowID, m.MPMRowID, m.SODRowID, '' AS AbcID, '' AS LotID,
           m.StoreID, m.MItemID AS ItemID, m.MColorID AS ColorID, m.MSizeID AS SizeID, CONCAT(m.MItemID, '|', m.MColorID, '|', m.MSizeID) AS ViewM3ID,
           m.ViewF3ID, SUM(m.QtyUM1) AS QtyUM1MO,
           (SELECT IFNULL(SUM(IF(i.IsInput, -i.QtyUM1, i.QtyUM1)), 0) FROM IM_tblEntryItem i
             WHERE i.MOMRowID = m.MRowID AND i.ItemID = m.MItemID AND i.ColorID = m.MColorID AND i.SizeID = m.MSizeID
               AND i.ViewF3ID IN ('', m.ViewF3ID) AND i.MRowID <> IFNULL(MRowID, '')) AS QtyUM1ME,
           CAST(0 AS DECIMAL(18,4)) AS QtyUM1
      FROM MM_tblOrderM m JOIN MM_tblOrder o ON o.MRowID = m.MRowID
     WHERE (IFNULL(IsLoad, 0) IN (0, 2) AND m.MRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID))
        OR (IFNULL(IsLoad, 0) = 1 AND (o.OrderID = SessionID OR m.MRowID IN (SELECT z.MOMRowID FROM CZ_tblItemList z WHERE z.SessionID = SessionID)))
     GROUP BY o.OrderID, o.OrderDate, m.MRowID, m.SOMRowID, m.MPMRowID, m.SODRowID, m.StoreID, m.MItemID, m.MColorID, m.MSizeID, m.ViewF3ID;
    UPDATE MM_tmpGetM g SET g.QtyUM1 = g.QtyUM1MO - g.QtyUM1ME;
    CALL MM_spMaterial_GetOut(SessionID, IsLoad);
END //

-- What the orders hold of each material, to take back.
CREATE PROCEDURE MM_spMaterialMI_GMO(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10), IN MRowID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetM;
    CREATE TEMPORARY TABLE MM_tmpGetM AS
    SELECT o.OrderID AS MOID, '' AS RSID, o.OrderDate, o.MRowID AS MOMRowID, '' AS SOMRowID, '' AS MPMRowID, '' AS SODRowID, '' AS AbcID,
           '' AS LotID, '' AS StoreID, b.ItemID, b.ColorID, b.SizeID, CONCAT(b.ItemID, '|', b.ColorID, '|', b.SizeID) AS ViewM3ID, '' AS ViewF3ID,
           SUM(b.QtyUM1) - (SELECT IFNULL(SUM(u.QtyUM1), 0) FROM MM_tblProductM u WHERE u.MOMRowID = o.MRowID AND u.MItemID = b.ItemID
                               AND u.MColorID = b.ColorID AND u.MSizeID = b.SizeID)
             + (SELECT IFNULL(SUM(IF(i.IsInput, i.QtyUM1, -i.QtyUM1)), 0) FROM IM_tblEntryItem i
                 WHERE i.MRowID = IFNULL(MRowID, '') AND i.MOMRowID = o.MRowID AND i.ItemID = b.ItemID AND i.ColorID = b.ColorID
                   AND i.SizeID = b.SizeID) AS QtyUM1
      FROM MM_vwMoveBal b JOIN MM_tblOrder o ON o.MRowID = b.MOMRowID
     WHERE (IFNULL(IsLoad, 0) IN (0, 2) AND o.MRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID))
        OR (IFNULL(IsLoad, 0) = 1 AND (o.OrderID = SessionID OR o.MRowID IN (SELECT z.MOMRowID FROM CZ_tblItemList z WHERE z.SessionID = SessionID)))
     GROUP BY o.OrderID, o.OrderDate, o.MRowID, b.ItemID, b.ColorID, b.SizeID;
    CALL MM_spMaterial_GetOut(SessionID, IsLoad);
END //

-- Clearing: an issue takes all that the orders picked under SessionID still lack, a return all that they hold.
CREATE PROCEDURE MM_spMaterialME_CLR(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10), IN MRowID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    CALL MM_spMaterialME_GMO(SessionID, TransIV, MRowID, 2);
END //

CREATE PROCEDURE MM_spMaterialMI_CLR(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10), IN MRowID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    CALL MM_spMaterialMI_GMO(SessionID, TransIV, MRowID, 2);
END //

DELIMITER ;

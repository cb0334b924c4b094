-- An issue by products (ME, OM's OE through MM_frmMaterialCMO): of the orders picked (CZ_tblSelectedList under SessionID), the
-- product lines with what they still have to receive (CM1); for the products picked and the quantity to make now (CZ_tblItemList:
-- MOMRowID, ViewI3ID the product, or ViewF3ID where IS/IR's picker keeps it, QtyUM1 now, QtyUM2 the order's), the order's material
-- lines for them at that share (CM2); and the
-- materials picked in turn (ViewF3ID the product, ViewI3ID the material, QtyUM1) as the issue's lines (CMO).

DELIMITER //

CREATE PROCEDURE MM_spOrderM_CM1(IN SessionID VARCHAR(20), IN TransRQ VARCHAR(10))
BEGIN
    SELECT q.*, q.QtyUM1MO - q.QtyUM1MF AS QtyUM1RM, GREATEST(q.QtyUM1MO - q.QtyUM1MF, 0) AS QtyUM1
      FROM (SELECT o.OrderID AS MOID, o.OrderDate, f.SOMRowID, f.MPMRowID, f.MRowID AS MOMRowID, f.SODRowID,
                   IF(f.ViewF3ID = '', CONCAT(f.FItemID, '|', f.FColorID, '|', f.FSizeID), f.ViewF3ID) AS ViewF3ID, f.FItemID,
                   IFNULL(c.ItemName1, '') AS ItemName1, f.FColorID, f.FSizeID, IFNULL(c.UMID1, '') AS UMID1, f.QtyUM1 AS QtyUM1MO,
                   (SELECT IFNULL(SUM(p.QtyUM1), 0) FROM MM_tblProductF p WHERE p.MOMRowID = f.MRowID AND p.FItemID = f.FItemID
                       AND p.FColorID = f.FColorID AND p.FSizeID = f.FSizeID AND p.IsScrap = 0) AS QtyUM1MF, f.iRow
              FROM MM_tblOrderF f JOIN MM_tblOrder o ON o.MRowID = f.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = f.FItemID
             WHERE f.IsScrap = 0 AND f.MRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID)) q
     ORDER BY q.MOID, q.iRow;
END //

CREATE PROCEDURE MM_spOrderM_CM2(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10), IN MRowID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    SELECT o.OrderID AS MOID, m.SOMRowID, m.MPMRowID, m.MRowID AS MOMRowID, m.SODRowID, m.ViewF3ID,
           CONCAT(m.MItemID, '|', m.MColorID, '|', m.MSizeID) AS ViewM3ID, '' AS AbcID, '' AS LotID, m.MItemID AS ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, m.MColorID AS ColorID, m.MSizeID AS SizeID, IFNULL(c.UMID1, '') AS UMID1, m.QtyUM1 AS QtyUM1MO,
           CAST(m.QtyUM1 * z.QtyUM1 / NULLIF(z.QtyUM2, 0) AS DECIMAL(18,4)) AS QtyUM1
      FROM CZ_tblItemList z JOIN MM_tblOrderM m ON m.MRowID = z.MOMRowID AND m.ViewF3ID = IF(z.ViewI3ID <> '', z.ViewI3ID, z.ViewF3ID)
      JOIN MM_tblOrder o ON o.MRowID = m.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = m.MItemID
     WHERE z.SessionID = SessionID
     ORDER BY o.OrderID, m.iRow;
END //

CREATE PROCEDURE MM_spMaterialME_CMO(IN SessionID VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_ttGetM;
    CREATE TEMPORARY TABLE MM_ttGetM LIKE IM_tmpMoveItem;
    INSERT INTO MM_ttGetM (SessionID, RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, SODRowID, ItemID, ColorID, SizeID, AbcID, LotID, QtyUM1,
           QtyUM2, StoreID1, IvmAcctID, ViewF3ID, iRow)
    SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', z.SOMRowID, z.MPMRowID, z.MOMRowID, z.SODRowID, SUBSTRING_INDEX(z.ViewI3ID, '|', 1),
           SUBSTRING_INDEX(SUBSTRING_INDEX(z.ViewI3ID, '|', 2), '|', -1), IF(z.ViewI3ID LIKE '%|%|%', SUBSTRING_INDEX(z.ViewI3ID, '|', -1), ''),
           z.AbcID, z.LotID, z.QtyUM1, CAST(z.QtyUM1 * IFNULL(NULLIF(c.Factor1, 0), 1) AS DECIMAL(18,4)), IFNULL(c.StoreID, ''),
           IFNULL(c.IvmAcctID, ''), z.ViewF3ID, ROW_NUMBER() OVER (ORDER BY z.MOMRowID, z.ViewF3ID, z.ViewI3ID)
      FROM CZ_tblItemList z LEFT JOIN CL_tblItemList c ON c.ItemID = SUBSTRING_INDEX(z.ViewI3ID, '|', 1)
     WHERE z.SessionID = SessionID AND z.ViewI3ID <> '';
    CALL IM_spMoveItem_Out('FROM MM_ttGetM q WHERE q.SessionID = ?', SessionID,
         ', IFNULL((SELECT o.OrderID FROM MM_tblOrder o WHERE o.MRowID = q.MOMRowID), '''') AS MOID, '''' AS RSID');
    DROP TEMPORARY TABLE IF EXISTS MM_ttGetM;
END //

DELIMITER ;

-- The calculations of a product receipt (MF, and OM's OF/OT: MM_clsProduct) over the product lines its screen staged under the
-- calculation's SessionID (MM_tmpProductF): the materials used by the norm (MM_fnNormID of each product line), the whole of what the
-- lines' orders still hold, the scrap recovered by the norm's scrap lines, and the orders' service lines. Each stages its result
-- in the session and answers with the Load procedure's rows, as the screen's grids read them.

DELIMITER //

-- Materials used: each product line's quantity times its norm's materials with their loss, on the line's order; taken from StoreID
-- (else the material's own store), against OffAcctID.
CREATE PROCEDURE MM_spProductM_Calc(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN StoreID VARCHAR(50),
    IN OffAcctID VARCHAR(50))
BEGIN
    DELETE t FROM MM_tmpProductM t WHERE t.SessionID = SessionID;
    INSERT INTO MM_tmpProductM (SessionID, RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, SODRowID, MItemID, MColorID, MSizeID, QtyUM1, QtyUM2,
           QtyUM3, StoreID, IvmAcctID, OffAcctID, ViewF3ID, iRow)
    SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', f.SOMRowID, f.MPMRowID, f.MOMRowID, f.SODRowID, m.MItemID, m.MColorID,
           m.MSizeID, CAST(f.QtyUM1 * m.QtyUM1 * (1 + m.LossPer / 100) AS DECIMAL(18,4)),
           CAST(f.QtyUM1 * m.QtyUM2 * (1 + m.LossPer / 100) AS DECIMAL(18,4)), CAST(f.QtyUM1 * m.QtyUM3 * (1 + m.LossPer / 100) AS DECIMAL(18,4)),
           IF(IFNULL(StoreID, '') = '', IFNULL(c.StoreID, ''), StoreID), IFNULL(c.IvmAcctID, ''), IFNULL(OffAcctID, ''), f.ViewF3ID,
           ROW_NUMBER() OVER (ORDER BY f.iRow, m.iRow)
      FROM MM_tmpProductF f JOIN MM_tblNormM m ON m.MRowID = MM_fnNormID(f.FItemID, f.FColorID, f.FSizeID, '')
      LEFT JOIN CL_tblItemList c ON c.ItemID = m.MItemID
     WHERE f.SessionID = SessionID AND f.IsScrap = 0;
    CALL MM_spProductM_Load(SessionID, TRUE);
    DELETE t FROM MM_tmpProductM t WHERE t.SessionID = SessionID;
END //

-- Clearing: all that the orders of the product lines still hold of each material (issued and moved in, less moved out, less what
-- the orders' other receipts used, not MRowID's), as this receipt's materials.
CREATE PROCEDURE MM_spProductM_Clear(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN StoreID VARCHAR(50), IN OffAcctID VARCHAR(50))
BEGIN
    DELETE t FROM MM_tmpProductM t WHERE t.SessionID = SessionID;
    INSERT INTO MM_tmpProductM (SessionID, RowID, MRowID, MOMRowID, MItemID, MColorID, MSizeID, QtyUM1, StoreID, IvmAcctID, OffAcctID, iRow)
    SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', h.MOMRowID, h.ItemID, h.ColorID, h.SizeID, h.QtyUM1,
           IF(IFNULL(StoreID, '') = '', IFNULL(c.StoreID, ''), StoreID), IFNULL(c.IvmAcctID, ''), IFNULL(OffAcctID, ''),
           ROW_NUMBER() OVER (ORDER BY h.MOMRowID, h.ItemID, h.ColorID, h.SizeID)
      FROM (SELECT b.MOMRowID, b.ItemID, b.ColorID, b.SizeID,
                   SUM(b.QtyUM1) - (SELECT IFNULL(SUM(u.QtyUM1), 0) FROM MM_tblProductM u WHERE u.MOMRowID = b.MOMRowID AND u.MItemID = b.ItemID
                                       AND u.MColorID = b.ColorID AND u.MSizeID = b.SizeID AND u.MRowID <> IFNULL(MRowID, '')) AS QtyUM1
              FROM MM_vwMoveBal b
             WHERE b.MOMRowID IN (SELECT f.MOMRowID FROM MM_tmpProductF f WHERE f.SessionID = SessionID AND f.MOMRowID <> '')
             GROUP BY b.MOMRowID, b.ItemID, b.ColorID, b.SizeID) h
      LEFT JOIN CL_tblItemList c ON c.ItemID = h.ItemID
     WHERE h.QtyUM1 > 0;
    CALL MM_spProductM_Load(SessionID, TRUE);
    DELETE t FROM MM_tmpProductM t WHERE t.SessionID = SessionID;
END //

-- Scrap recovered: the product lines, with their scrap lines put anew from each product's norm (MM_tblNormS: ScrapPer % of the
-- product's quantity), against OffAcctID.
CREATE PROCEDURE MM_spProductS_Calc(IN SessionID VARCHAR(20), IN OffAcctID VARCHAR(50))
BEGIN
    DELETE t FROM MM_tmpProductF t WHERE t.SessionID = SessionID AND t.IsScrap = 1;
    INSERT INTO MM_tmpProductF (SessionID, RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, SODRowID, FItemID, FColorID, FSizeID, QtyUM1,
           StoreID, IvmAcctID, OffAcctID, IsScrap, ViewF3ID, iRow)
    SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', f.SOMRowID, f.MPMRowID, f.MOMRowID, f.SODRowID, s.SItemID, s.SColorID,
           s.SSizeID, CAST(f.QtyUM1 * s.ScrapPer / 100 AS DECIMAL(18,4)), IFNULL(c.StoreID, ''), IFNULL(c.IvmAcctID, ''), IFNULL(OffAcctID, ''),
           TRUE, f.ViewF3ID, 1000 + ROW_NUMBER() OVER (ORDER BY f.iRow, s.iRow)
      FROM MM_tmpProductF f JOIN MM_tblNormS s ON s.MRowID = MM_fnNormID(f.FItemID, f.FColorID, f.FSizeID, '')
      LEFT JOIN CL_tblItemList c ON c.ItemID = s.SItemID
     WHERE f.SessionID = SessionID AND f.IsScrap = 0 AND s.ScrapPer > 0;
    CALL MM_spProductF_Load(SessionID, TRUE);
END //

-- Services: the product lines, with the service lines (items of iItem 0) of their orders put anew, each at the share of the order's
-- products that the lines receive.
CREATE PROCEDURE MM_spProductV_Calc(IN SessionID VARCHAR(20))
BEGIN
    DELETE t FROM MM_tmpProductF t
     WHERE t.SessionID = SessionID AND EXISTS (SELECT 1 FROM CL_tblItemList c WHERE c.ItemID = t.FItemID AND c.iItem = 0);
    INSERT INTO MM_tmpProductF (SessionID, RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, SODRowID, FItemID, FColorID, FSizeID, QtyUM1,
           QtyUM2, UMID, QtyUM, CostOM, StoreID, ViewF3ID, iRow)
    SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', o.SOMRowID, o.MPMRowID, o.MRowID, o.SODRowID, o.FItemID, o.FColorID, o.FSizeID,
           CAST(o.QtyUM1 * r.Share AS DECIMAL(18,4)), CAST(o.QtyUM2 * r.Share AS DECIMAL(18,4)), o.UMID, CAST(o.QtyUM * r.Share AS DECIMAL(18,4)),
           o.CostOM, o.StoreID, o.ViewF3ID, 2000 + o.iRow
      FROM (SELECT f.MOMRowID, LEAST(1, SUM(f.QtyUM1) / NULLIF((SELECT SUM(p.QtyUM1) FROM MM_tblOrderF p JOIN CL_tblItemList pc ON pc.ItemID = p.FItemID
                                                                  WHERE p.MRowID = f.MOMRowID AND p.IsScrap = 0 AND pc.iItem > 0), 0)) AS Share
              FROM MM_tmpProductF f WHERE f.SessionID = SessionID AND f.IsScrap = 0 AND f.MOMRowID <> '' GROUP BY f.MOMRowID) r
      JOIN MM_tblOrderF o ON o.MRowID = r.MOMRowID JOIN CL_tblItemList c ON c.ItemID = o.FItemID AND c.iItem = 0
     WHERE r.Share > 0;
    CALL MM_spProductF_Load(SessionID, TRUE);
END //

DELIMITER ;

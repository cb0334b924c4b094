-- A product receipt's lines taken from its orders (MF from production orders, OM's OF/OT from outsourcing ones: MM_clsProduct,
-- MM_frmProductGMO): what each product line of an order still has to receive, its quantity less the other receipts' (not MRowID) plus the returns' (OT),
-- in the order line's unit and at its price.

DELIMITER //

-- IsLoad 0: the lines of the orders picked under SessionID (CZ_tblSelectedList), as the picker lists them. IsLoad 1: the lines picked
-- under SessionID (CZ_tblItemList: MOMRowID, ItemID, ColorID, SizeID, QtyUM1), else every line of the order numbered SessionID (typed
-- in the tools), staged and answered as the receipt's product lines (MM_spProductF_Load).
CREATE PROCEDURE MM_spProductF_GMO(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10), IN MRowID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetMO;
    CREATE TEMPORARY TABLE MM_tmpGetMO AS
    SELECT o.OrderID AS MOID, o.OrderDate, o.TransID AS TransMO, f.MRowID AS MOMRowID, f.SOMRowID, f.MPMRowID, f.SODRowID, f.StoreID,
           f.FItemID, f.FColorID, f.FSizeID, f.FItemID AS ItemID, f.FColorID AS ColorID, f.FSizeID AS SizeID, f.QtyUM1 AS QtyUM1MO,
           f.UMID, f.QtyUM AS QtyUMMO, f.CostOM,
           (SELECT IFNULL(SUM(IF(e.TransID = 'OT', -p.QtyUM1, p.QtyUM1)), 0) FROM MM_tblProductF p LEFT JOIN GA_tblEntry e ON e.MRowID = p.MRowID
             WHERE p.MOMRowID = f.MRowID AND p.FItemID = f.FItemID AND p.FColorID = f.FColorID
               AND p.FSizeID = f.FSizeID AND p.IsScrap = 0 AND p.MRowID <> IFNULL(MRowID, '')) AS QtyUM1MF,
           IF(f.ViewF3ID = '', CONCAT(f.FItemID, '|', f.FColorID, '|', f.FSizeID), f.ViewF3ID) AS ViewF3ID, f.iRow
      FROM MM_tblOrderF f JOIN MM_tblOrder o ON o.MRowID = f.MRowID
     WHERE f.IsScrap = 0
       AND (o.MRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID AND NOT IFNULL(IsLoad, 0))
            OR (IFNULL(IsLoad, 0) AND (o.OrderID = SessionID
                OR o.MRowID IN (SELECT z.MOMRowID FROM CZ_tblItemList z WHERE z.SessionID = SessionID))));
    IF NOT IFNULL(IsLoad, 0) THEN
        SELECT g.*, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1, g.QtyUM1MO - g.QtyUM1MF AS QtyUM1
          FROM MM_tmpGetMO g LEFT JOIN CL_tblItemList c ON c.ItemID = g.FItemID
         WHERE g.QtyUM1MO > g.QtyUM1MF ORDER BY g.MOID, g.iRow;
    ELSE
        DELETE t FROM MM_tmpProductF t WHERE t.SessionID = SessionID;
        INSERT INTO MM_tmpProductF (SessionID, RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, SODRowID, FItemID, FColorID, FSizeID, QtyUM1,
               QtyUM2, UMID, QtyUM, CostOM, StoreID, IvmAcctID, ViewF3ID, iRow)
        SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', g.SOMRowID, g.MPMRowID, g.MOMRowID, g.SODRowID, g.FItemID, g.FColorID,
               g.FSizeID, IFNULL(z.QtyUM1, g.QtyUM1MO - g.QtyUM1MF),
               CAST(IFNULL(z.QtyUM1, g.QtyUM1MO - g.QtyUM1MF) * IFNULL(NULLIF(c.Factor1, 0), 1) AS DECIMAL(18,4)), g.UMID,
               CAST(IFNULL(z.QtyUM1, g.QtyUM1MO - g.QtyUM1MF) * IF(g.QtyUM1MO = 0, 1, g.QtyUMMO / g.QtyUM1MO) AS DECIMAL(18,4)), g.CostOM,
               IF(g.StoreID = '', IFNULL(c.StoreID, ''), g.StoreID), IFNULL(c.IvmAcctID, ''), g.ViewF3ID,
               ROW_NUMBER() OVER (ORDER BY g.MOID, g.iRow)
          FROM MM_tmpGetMO g LEFT JOIN CL_tblItemList c ON c.ItemID = g.FItemID
          LEFT JOIN (SELECT z.MOMRowID, z.ItemID, z.ColorID, z.SizeID, SUM(z.QtyUM1) AS QtyUM1 FROM CZ_tblItemList z
                      WHERE z.SessionID = SessionID GROUP BY z.MOMRowID, z.ItemID, z.ColorID, z.SizeID) z
            ON z.MOMRowID = g.MOMRowID AND z.ItemID = g.FItemID AND z.ColorID = g.FColorID AND z.SizeID = g.FSizeID
         WHERE IF(g.MOID = SessionID, g.QtyUM1MO > g.QtyUM1MF, z.MOMRowID IS NOT NULL);
        CALL MM_spProductF_Load(SessionID, TRUE);
        DELETE t FROM MM_tmpProductF t WHERE t.SessionID = SessionID;
    END IF;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetMO;
END //

DELIMITER ;

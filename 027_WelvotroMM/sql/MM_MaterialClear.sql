-- Clearing what a production order still holds of its materials (MOC, MM_frmMaterialClear): as of a date, an order holds what was
-- issued to it (IM_tblEntryItem lines out with MOMRowID the order, less lines in and less earlier clearings, the IE vouchers of
-- SysID MOC), plus moved in, less moved out (MM_tblMoveM), less what its product receipts used (MM_tblProductM). The screen saves
-- the part not kept as an IE voucher on the order through IM_spInside_Save.

DELIMITER //

-- The order's material balances by store as of Date; the clearing starts as the whole balance (nothing kept).
CREATE PROCEDURE MM_spMaterialClear_Get(IN MOID VARCHAR(50), IN `Date` DATE)
BEGIN
    DECLARE vMO VARCHAR(20) DEFAULT (SELECT o.MRowID FROM MM_tblOrder o WHERE o.OrderID = MOID LIMIT 1);
    SELECT '' AS RowID, '' AS SOMRowID, '' AS MPMRowID, vMO AS MOMRowID, '' AS SODRowID, b.ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           b.ColorID, b.SizeID, '' AS AbcID, '' AS LotID, b.StoreID, '' AS LocalID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2,
           IFNULL(c.UMID3, '') AS UMID3, IFNULL(c.Factor1, 0) AS Factor1, IFNULL(c.Factor3, 0) AS Factor3,
           b.Qty1 AS QtyUM1BA, b.Qty2 AS QtyUM2BA, b.Qty3 AS QtyUM3BA, b.Amt AS CostAmtBA,
           CAST(0 AS DECIMAL(18,4)) AS QtyUM1ST, CAST(0 AS DECIMAL(18,4)) AS QtyUM2ST, CAST(0 AS DECIMAL(18,4)) AS QtyUM3ST,
           CAST(0 AS DECIMAL(18,4)) AS CostAmtST, b.Qty1 AS QtyUM1, b.Qty2 AS QtyUM2, b.Qty3 AS QtyUM3, b.Amt AS CostAmt,
           IFNULL(c.IvmAcctID, '') AS IvmAcctID, '' AS OffAcctID, '' AS ProjID, '' AS JobID, '' AS CostID, '' AS Remark1, '' AS Remark2,
           FALSE AS IsFixed, '' AS ViewF3ID
      FROM (SELECT q.ItemID, q.ColorID, q.SizeID, q.StoreID, SUM(q.Qty1) AS Qty1, SUM(q.Qty2) AS Qty2, SUM(q.Qty3) AS Qty3,
                   SUM(q.Amt) AS Amt
              FROM (SELECT i.ItemID, i.ColorID, i.SizeID, i.StoreID, IF(i.IsInput OR e.SysID = 'MOC', -1, 1) * i.QtyUM1 AS Qty1,
                           IF(i.IsInput OR e.SysID = 'MOC', -1, 1) * i.QtyUM2 AS Qty2, IF(i.IsInput OR e.SysID = 'MOC', -1, 1) * i.QtyUM3 AS Qty3,
                           IF(i.IsInput OR e.SysID = 'MOC', -1, 1) * i.CostAmt AS Amt
                      FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
                     WHERE i.MOMRowID = vMO AND e.DocumentDate <= `Date`
                       AND NOT (i.IsInput AND EXISTS (SELECT 1 FROM MM_tblOrderF f WHERE f.MRowID = vMO AND f.FItemID = i.ItemID))
                    UNION ALL
                    SELECT v.MItemID, v.MColorID, v.MSizeID, v.StoreID, IF(v.MOMRowID2 = vMO, 1, -1) * v.QtyUM1, IF(v.MOMRowID2 = vMO, 1, -1) * v.QtyUM2,
                           IF(v.MOMRowID2 = vMO, 1, -1) * v.QtyUM3, 0
                      FROM MM_tblMoveM v JOIN MM_tblMove d ON d.MRowID = v.MRowID
                     WHERE vMO IN (v.MOMRowID1, v.MOMRowID2) AND d.DocumentDate <= `Date`
                    UNION ALL
                    SELECT p.MItemID, p.MColorID, p.MSizeID, p.StoreID, -p.QtyUM1, -p.QtyUM2, -p.QtyUM3, -p.CostAmt
                      FROM MM_tblProductM p JOIN GA_tblEntry e ON e.MRowID = p.MRowID
                     WHERE p.MOMRowID = vMO AND e.DocumentDate <= `Date`) q
             GROUP BY q.ItemID, q.ColorID, q.SizeID, q.StoreID) b
      LEFT JOIN CL_tblItemList c ON c.ItemID = b.ItemID
     WHERE b.Qty1 <> 0 OR b.Qty2 <> 0 OR b.Qty3 <> 0 OR b.Amt <> 0
     ORDER BY b.ItemID, b.ColorID, b.SizeID, b.StoreID;
END //

-- The order's last stock, receipt or move voucher (NearDate) against Date: iDate -1 when a voucher comes after Date, 1 when Date
-- lies past the end of that voucher's month, else 0. No row for an order that doesn't exist.
CREATE PROCEDURE MM_spMaterialClear_Chk(IN MOID VARCHAR(50), IN `Date` DATE)
BEGIN
    DECLARE vMO VARCHAR(20) DEFAULT (SELECT o.MRowID FROM MM_tblOrder o WHERE o.OrderID = MOID LIMIT 1);
    DECLARE vNear DATE DEFAULT (SELECT MAX(d.DocumentDate) FROM (
        SELECT e.DocumentDate FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID WHERE i.MOMRowID = vMO
        UNION ALL SELECT e.DocumentDate FROM MM_tblProductM p JOIN GA_tblEntry e ON e.MRowID = p.MRowID WHERE p.MOMRowID = vMO
        UNION ALL SELECT m.DocumentDate FROM MM_tblMoveM v JOIN MM_tblMove m ON m.MRowID = v.MRowID WHERE vMO IN (v.MOMRowID1, v.MOMRowID2)) d);
    SELECT vMO AS MRowID, IFNULL(vNear, `Date`) AS NearDate,
           CASE WHEN vNear IS NULL THEN 0 WHEN vNear > `Date` THEN -1 WHEN `Date` > LAST_DAY(vNear) THEN 1 ELSE 0 END AS iDate
     WHERE vMO IS NOT NULL;
END //

DELIMITER ;

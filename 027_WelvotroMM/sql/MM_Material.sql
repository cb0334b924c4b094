-- The checks of materials issued to orders (ME, OE) and taken back (MI, OI) on save, over the lines IM's move screen staged under the
-- save's SessionID (IM_tmpMoveItem, MOMRowID the order): what an order holds is issued to it (IM_tblEntryItem lines out, less lines
-- in) plus moved in, less moved out (MM_tblMoveM), leaving out the document's own earlier lines (MRowID).

DELIMITER //

-- Staged issues that bring an order more of a material than its material lines set (MM_tblOrderM), allowing the item group's margin
-- (MM_tblMargin.OverME1; OverOE1 for OE).
CREATE PROCEDURE MM_spMaterialME_Over(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    SELECT q.MOID, q.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.ColorID, q.SizeID, IFNULL(c.UMID1, '') AS UMID1, q.QtyNorm AS QtyUM1MO,
           q.QtyHeld AS QtyUM1ME, q.QtyUM1
      FROM (SELECT o.OrderID AS MOID, t.ItemID, t.ColorID, t.SizeID, SUM(t.QtyUM1) AS QtyUM1,
                   (SELECT IFNULL(SUM(m.QtyUM1), 0) FROM MM_tblOrderM m
                     WHERE m.MRowID = t.MOMRowID AND m.MItemID = t.ItemID AND m.MColorID = t.ColorID AND m.MSizeID = t.SizeID) AS QtyNorm,
                   (SELECT IFNULL(SUM(IF(i.IsInput, -i.QtyUM1, i.QtyUM1)), 0) FROM IM_tblEntryItem i
                     WHERE i.MOMRowID = t.MOMRowID AND i.ItemID = t.ItemID AND i.ColorID = t.ColorID AND i.SizeID = t.SizeID
                       AND i.MRowID <> IFNULL(MRowID, ''))
                 + (SELECT IFNULL(SUM(IF(v.MOMRowID2 = t.MOMRowID, v.QtyUM1, -v.QtyUM1)), 0) FROM MM_tblMoveM v
                     WHERE t.MOMRowID IN (v.MOMRowID1, v.MOMRowID2) AND v.MItemID = t.ItemID AND v.MColorID = t.ColorID
                       AND v.MSizeID = t.SizeID) AS QtyHeld
              FROM IM_tmpMoveItem t JOIN MM_tblOrder o ON o.MRowID = t.MOMRowID
             WHERE t.SessionID = SessionID AND NOT t.IsDel
             GROUP BY o.OrderID, t.MOMRowID, t.ItemID, t.ColorID, t.SizeID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID LEFT JOIN MM_tblMargin g ON g.ItemGrpID = c.ItemGrpID
     WHERE q.QtyNorm > 0
       AND q.QtyUM1 + q.QtyHeld > q.QtyNorm * (1 + IFNULL(IF(TransID = 'OE', g.OverOE1, g.OverME1), 0) / 100);
END //

-- Staged returns that take back more of a material than the order holds.
CREATE PROCEDURE MM_spMaterialMI_Over(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT q.MOID, q.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.ColorID, q.SizeID, IFNULL(c.UMID1, '') AS UMID1, q.QtyHeld AS QtyUM1BA,
           q.QtyUM1
      FROM (SELECT o.OrderID AS MOID, t.ItemID, t.ColorID, t.SizeID, SUM(t.QtyUM1) AS QtyUM1,
                   (SELECT IFNULL(SUM(IF(i.IsInput, -i.QtyUM1, i.QtyUM1)), 0) FROM IM_tblEntryItem i
                     WHERE i.MOMRowID = t.MOMRowID AND i.ItemID = t.ItemID AND i.ColorID = t.ColorID AND i.SizeID = t.SizeID
                       AND i.MRowID <> IFNULL(MRowID, ''))
                 + (SELECT IFNULL(SUM(IF(v.MOMRowID2 = t.MOMRowID, v.QtyUM1, -v.QtyUM1)), 0) FROM MM_tblMoveM v
                     WHERE t.MOMRowID IN (v.MOMRowID1, v.MOMRowID2) AND v.MItemID = t.ItemID AND v.MColorID = t.ColorID
                       AND v.MSizeID = t.SizeID) AS QtyHeld
              FROM IM_tmpMoveItem t JOIN MM_tblOrder o ON o.MRowID = t.MOMRowID
             WHERE t.SessionID = SessionID AND NOT t.IsDel
             GROUP BY o.OrderID, t.MOMRowID, t.ItemID, t.ColorID, t.SizeID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID
     WHERE q.QtyUM1 > q.QtyHeld;
END //

DELIMITER ;

-- Planning the materials (MM67, MM_rptMPplan): for each material of the item group (and item, colour, size) that the open plans need,
-- what the plans' lines still to make need of it by their norms (RQ1), its stock (IVA), what orders hold of it (IVB), what open sales
-- orders ask of it (SM), what purchase orders still bring (PM: ordered less received), what production orders' material lines still
-- take (MM: set less issued), what orders still make of it (MF: ordered less received), and what is left after all (IBA = IVA + IVB +
-- PM + MF - RQ1 - SM - MM).

DELIMITER //

CREATE PROCEDURE MM_rptMPplan(IN SessionID VARCHAR(20), IN ItemGrpID VARCHAR(50), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50),
    IN SizeID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptNeed;
    CREATE TEMPORARY TABLE MM_tmpRptNeed AS
    SELECT m.MItemID AS ItemID, m.MColorID AS ColorID, m.MSizeID AS SizeID,
           SUM(GREATEST(r.QtyUM1 - (SELECT IFNULL(SUM(p.QtyUM1), 0) FROM MM_tblProductF p JOIN MM_tblOrderF f ON f.MRowID = p.MOMRowID
                                       AND f.FItemID = p.FItemID AND f.FColorID = p.FColorID AND f.FSizeID = p.FSizeID AND f.IsScrap = 0
                                     WHERE f.MPMRowID = r.MRowID AND p.FItemID = r.ItemID AND p.FColorID = r.ColorID AND p.FSizeID = r.SizeID
                                       AND p.IsScrap = 0), 0) * m.QtyUM1 * (1 + m.LossPer / 100)) AS QtyRQ1
      FROM MM_tblMasterR r JOIN MM_tblMaster h ON h.MRowID = r.MRowID
      JOIN MM_tblNormM m ON m.MRowID = MM_fnNormID(r.ItemID, r.ColorID, r.SizeID, r.VerID)
     WHERE h.iClosed = 0
     GROUP BY m.MItemID, m.MColorID, m.MSizeID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT q.*, q.QtyIVA + q.QtyIVB + q.QtyPM + q.QtyMF - q.QtyRQ1 - q.QtySM - q.QtyMM AS QtyIBA
      FROM (SELECT n.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemGrpID, '') AS ItemGrpID, n.ColorID, n.SizeID,
                   IFNULL(c.UMID1, '') AS UMID1, CAST(n.QtyRQ1 AS DECIMAL(18,4)) AS QtyRQ1, IM_fnQtyBal(n.ItemID, n.ColorID, n.SizeID, '', '', 1) AS QtyIVA,
                   (SELECT IFNULL(SUM(b.QtyUM1), 0) FROM MM_vwMoveBal b WHERE b.ItemID = n.ItemID AND b.ColorID = n.ColorID AND b.SizeID = n.SizeID)
                 - (SELECT IFNULL(SUM(u.QtyUM1), 0) FROM MM_tblProductM u WHERE u.MItemID = n.ItemID AND u.MColorID = n.ColorID
                       AND u.MSizeID = n.SizeID AND u.MOMRowID <> '') AS QtyIVB,
                   (SELECT IFNULL(SUM(d.QtyUM1), 0) FROM SM_tblOrderItem d JOIN SM_tblOrder o ON o.MRowID = d.MRowID
                     WHERE o.iClosed = 0 AND d.ItemID = n.ItemID AND d.ColorID = n.ColorID AND d.SizeID = n.SizeID) AS QtySM,
                   (SELECT IFNULL(SUM(d.QtyUM1), 0) FROM PM_tblOrderItem d WHERE d.ItemID = n.ItemID AND d.ColorID = n.ColorID AND d.SizeID = n.SizeID)
                 - (SELECT IFNULL(SUM(v.QtyUM1), 0) FROM PM_tblReceiveItem v WHERE v.PODRowID <> '' AND v.ItemID = n.ItemID
                       AND v.ColorID = n.ColorID AND v.SizeID = n.SizeID) AS QtyPM,
                   GREATEST((SELECT IFNULL(SUM(m.QtyUM1), 0) FROM MM_tblOrderM m JOIN MM_tblOrder o ON o.MRowID = m.MRowID
                              WHERE o.iClosed = 0 AND m.MItemID = n.ItemID AND m.MColorID = n.ColorID AND m.MSizeID = n.SizeID)
                          - (SELECT IFNULL(SUM(IF(i.IsInput, -i.QtyUM1, i.QtyUM1)), 0) FROM IM_tblEntryItem i JOIN MM_tblOrder o ON o.MRowID = i.MOMRowID
                              WHERE o.iClosed = 0 AND i.ItemID = n.ItemID AND i.ColorID = n.ColorID AND i.SizeID = n.SizeID), 0) AS QtyMM,
                   GREATEST((SELECT IFNULL(SUM(f.QtyUM1), 0) FROM MM_tblOrderF f JOIN MM_tblOrder o ON o.MRowID = f.MRowID
                              WHERE o.iClosed = 0 AND f.IsScrap = 0 AND f.FItemID = n.ItemID AND f.FColorID = n.ColorID AND f.FSizeID = n.SizeID)
                          - (SELECT IFNULL(SUM(p.QtyUM1), 0) FROM MM_tblProductF p JOIN MM_tblOrder o ON o.MRowID = p.MOMRowID
                              WHERE o.iClosed = 0 AND p.IsScrap = 0 AND p.FItemID = n.ItemID AND p.FColorID = n.ColorID AND p.FSizeID = n.SizeID), 0)
                     AS QtyMF
              FROM MM_tmpRptNeed n LEFT JOIN CL_tblItemList c ON c.ItemID = n.ItemID
             WHERE WM_fnIn(SessionID, 'CLIG', IFNULL(c.ItemGrpID, ''), ItemGrpID) AND WM_fnIn(SessionID, 'CLI', n.ItemID, ItemID)
               AND WM_fnIn(SessionID, 'CLC', n.ColorID, ColorID) AND WM_fnIn(SessionID, 'CLIZ', n.SizeID, SizeID)) q
     ORDER BY q.ItemGrpID, q.ItemID, q.ColorID, q.SizeID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptNeed;
    CALL MM_spRpt_Out('MM_tmpMPplan', OutputName, IsReturn);
END //

DELIMITER ;

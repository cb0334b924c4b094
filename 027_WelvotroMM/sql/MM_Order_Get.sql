-- A production or outsourcing order (MO, OM's OO: MM_clsOrder) takes its product lines from the plans (MM_frmOrderGMP: the plans'
-- product lines, MM_tblMasterR, less what the orders hold of them) or from sales orders (MM_frmOrderGSO: the sales order lines less
-- what the orders hold of them). A picker's list (IsLoad 0, SO1) names each line; the lines picked (CZ_tblItemList under SessionID),
-- else those of the plan or sales order numbered SessionID, come back as the order's product lines (MM_spOrderF_Load).

DELIMITER //

-- Stages MM_tmpGetOF's lines that SessionID picked (or all when SessionID numbers their document) and answers them as order lines.
CREATE PROCEDURE MM_spOrderF_GetOut(IN SessionID VARCHAR(20))
BEGIN
    DELETE t FROM MM_tmpOrderF t WHERE t.SessionID = SessionID;
    INSERT INTO MM_tmpOrderF (SessionID, RowID, MRowID, SOMRowID, MPMRowID, SODRowID, StoreID, FItemID, FColorID, FSizeID, QtyUM1, QtyUM2,
           UMID, VatID, DateTime2, VerID, ViewF3ID, iRow)
    SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', g.SOMRowID, g.MPMRowID, g.SODRowID, IFNULL(c.StoreID, ''), g.FItemID, g.FColorID,
           g.FSizeID, IFNULL(z.QtyUM1, g.QtyUM1), CAST(IFNULL(z.QtyUM1, g.QtyUM1) * IFNULL(NULLIF(c.Factor1, 0), 1) AS DECIMAL(18,4)),
           IFNULL(c.UMID1, ''), IFNULL(c.VatID1, ''), g.DevDate,
           IFNULL(NULLIF(z.AbcID, ''), g.VerID), g.ViewI3ID, ROW_NUMBER() OVER (ORDER BY g.DocID, g.FItemID, g.FColorID, g.FSizeID)
      FROM MM_tmpGetOF g LEFT JOIN CL_tblItemList c ON c.ItemID = g.FItemID
      LEFT JOIN (SELECT z.MPMRowID, z.SODRowID, z.ViewI3ID, MAX(z.AbcID) AS AbcID, NULLIF(SUM(z.QtyUM1), 0) AS QtyUM1 FROM CZ_tblItemList z
                  WHERE z.SessionID = SessionID GROUP BY z.MPMRowID, z.SODRowID, z.ViewI3ID) z
        ON z.MPMRowID = g.MPMRowID AND z.SODRowID = g.SODRowID AND z.ViewI3ID = g.ViewI3ID
     WHERE (g.DocID = SessionID AND g.QtyUM1 > 0) OR z.ViewI3ID IS NOT NULL;
    CALL MM_spOrderF_Load(SessionID, TRUE);
    DELETE t FROM MM_tmpOrderF t WHERE t.SessionID = SessionID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetOF;
END //

-- The plans' product lines still to order: IsLoad 0 those of the plans picked under SessionID (CZ_tblSelectedList), each split into
-- production (1) and outsourcing (2) as the detailed plan splits what is to make (its item group's iSplitMP 3 outsourced, else made in
-- house): planned (MP), ordered by the production (MO) or outsourcing orders (OO) and left (RM); IsLoad 1 those picked (CZ_tblItemList:
-- MPMRowID, SODRowID, ViewI3ID, AbcID the version) or of the plan numbered SessionID; only the lines of the document's stage
-- StageID (its items' StageID) where one is given ('' or ZZZ: every stage).
CREATE PROCEDURE MM_spOrderF_GMP(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN StageID VARCHAR(50), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetOF;
    CREATE TEMPORARY TABLE MM_tmpGetOF AS
    SELECT p.MasterID AS DocID, p.MasterID AS MPID, p.MasterDate, r.MRowID AS MPMRowID, r.SOMRowID, r.SODRowID, r.ItemID AS FItemID,
           r.ColorID AS FColorID, r.SizeID AS FSizeID, r.VerID, r.DevDate, CONCAT(r.ItemID, '|', r.ColorID, '|', r.SizeID) AS ViewI3ID,
           SUM(r.QtyUM1) AS QtyUM1MP,
           (SELECT IFNULL(SUM(f.QtyUM1), 0) FROM MM_tblOrderF f WHERE f.MPMRowID = r.MRowID AND f.SODRowID = r.SODRowID AND f.FItemID = r.ItemID
               AND f.FColorID = r.ColorID AND f.FSizeID = r.SizeID AND f.IsScrap = 0) AS QtyUM1MO,
           (SELECT IFNULL(SUM(f.QtyUM1), 0) FROM MM_tblOrderF f JOIN MM_tblOrder o ON o.MRowID = f.MRowID WHERE o.TransID = 'OO'
               AND f.MPMRowID = r.MRowID AND f.SODRowID = r.SODRowID AND f.FItemID = r.ItemID AND f.FColorID = r.ColorID
               AND f.FSizeID = r.SizeID AND f.IsScrap = 0) AS QtyUM1MO2, CAST(0 AS DECIMAL(18,4)) AS QtyUM1
      FROM MM_tblMasterR r JOIN MM_tblMaster p ON p.MRowID = r.MRowID
     WHERE ((NOT IFNULL(IsLoad, 0) AND r.MRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID))
            OR (IFNULL(IsLoad, 0) AND (p.MasterID = SessionID OR r.MRowID IN (SELECT z.MPMRowID FROM CZ_tblItemList z WHERE z.SessionID = SessionID))))
       AND (IFNULL(StageID, '') IN ('', 'ZZZ') OR EXISTS (SELECT 1 FROM CL_tblItemList c WHERE c.ItemID = r.ItemID AND c.StageID = StageID))
     GROUP BY p.MasterID, p.MasterDate, r.MRowID, r.SOMRowID, r.SODRowID, r.ItemID, r.ColorID, r.SizeID, r.VerID, r.DevDate;
    UPDATE MM_tmpGetOF g SET g.QtyUM1 = g.QtyUM1MP - g.QtyUM1MO;
    IF NOT IFNULL(IsLoad, 0) THEN
        SELECT q.*, q.QtyUM1MP1 - q.QtyUM1MO1 AS QtyUM1RM1, q.QtyUM1MP2 - q.QtyUM1MO2 AS QtyUM1RM2
          FROM (SELECT g.*, g.QtyUM1 AS QtyUM1RM, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1,
                       IFNULL(c.StageID, '') AS StageID, IF(IFNULL(t.iSplitMP, 0) = 3, 0, g.QtyUM1MP) AS QtyUM1MP1,
                       g.QtyUM1MO - g.QtyUM1MO2 AS QtyUM1MO1, IF(IFNULL(t.iSplitMP, 0) = 3, g.QtyUM1MP, 0) AS QtyUM1MP2
                  FROM MM_tmpGetOF g LEFT JOIN CL_tblItemList c ON c.ItemID = g.FItemID LEFT JOIN CL_tblItemGrp t ON t.ItemGrpID = c.ItemGrpID
                 WHERE g.QtyUM1 > 0) q
         ORDER BY q.MPID, q.FItemID, q.FColorID, q.FSizeID;
        DROP TEMPORARY TABLE IF EXISTS MM_tmpGetOF;
    ELSE
        CALL MM_spOrderF_GetOut(SessionID);
    END IF;
END //

-- The lines of the sales order numbered SOID still to order (SO2MO).
CREATE PROCEDURE MM_spOrderF_SO1(IN SOID VARCHAR(50))
BEGIN
    SELECT o.OrderID AS SOID, o.MRowID AS SOMRowID, d.RowID AS SODRowID, d.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, d.ColorID, d.SizeID,
           IFNULL(c.UMID1, '') AS UMID1, d.DevDate, d.QtyUM1, q.QtyUM1MO, d.QtyUM1 - q.QtyUM1MO AS QtyUM1RM,
           CONCAT(d.ItemID, '|', d.ColorID, '|', d.SizeID) AS ViewI3ID, IFNULL(c.StageID, '') AS StageID
      FROM SM_tblOrderItem d JOIN SM_tblOrder o ON o.MRowID = d.MRowID
      JOIN (SELECT x.RowID, (SELECT IFNULL(SUM(f.QtyUM1), 0) FROM MM_tblOrderF f WHERE f.SODRowID = x.RowID AND f.IsScrap = 0) AS QtyUM1MO
              FROM SM_tblOrderItem x) q ON q.RowID = d.RowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
     WHERE o.OrderID = SOID AND d.QtyUM1 > q.QtyUM1MO
     ORDER BY d.RowID;
END //

-- The sales order lines picked under SessionID (CZ_tblItemList: SODRowID, QtyUM1), as the order's product lines.
CREATE PROCEDURE MM_spOrderF_SO2(IN SessionID VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetOF;
    CREATE TEMPORARY TABLE MM_tmpGetOF AS
    SELECT o.OrderID AS DocID, d.MRowID AS SOMRowID, '' AS MPMRowID, d.RowID AS SODRowID, d.ItemID AS FItemID, d.ColorID AS FColorID,
           d.SizeID AS FSizeID, '' AS VerID, d.DevDate, CONCAT(d.ItemID, '|', d.ColorID, '|', d.SizeID) AS ViewI3ID, d.QtyUM1
      FROM SM_tblOrderItem d JOIN SM_tblOrder o ON o.MRowID = d.MRowID
     WHERE d.RowID IN (SELECT z.SODRowID FROM CZ_tblItemList z WHERE z.SessionID = SessionID);
    CALL MM_spOrderF_GetOut(SessionID);
END //

DELIMITER ;

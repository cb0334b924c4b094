-- A production or outsourcing request (MR, OM's OR: MM_clsRequire) takes its product lines from the plans (the plans' product lines
-- less what the requests hold of them) or from sales orders (their lines less what the requests hold), picked (CZ_tblItemList under
-- SessionID) or by the document's number, as the request's lines (MM_spRequireItem_Load); an order (MO, OO) takes them from the
-- requests in turn (the requests' lines less what the orders hold, MRMRowID), and neither may take more than its source has left,
-- allowing MM_tblSetup.OverMR / OverMO (OM_tblSetup.OverOR / OverOO).

DELIMITER //

-- Stages MM_tmpGetRQ's lines that SessionID picked (or all when SessionID numbers their document) as the request's lines.
CREATE PROCEDURE MM_spRequireItem_GetOut(IN SessionID VARCHAR(20))
BEGIN
    DELETE t FROM MM_tmpRequireItem t WHERE t.SessionID = SessionID;
    INSERT INTO MM_tmpRequireItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, SODRowID, StoreID, FItemID, FColorID, FSizeID, QtyUM1, QtyUM2,
           VerID, DateTime2, iRow)
    SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', g.SOMRowID, g.MPMRowID, g.SODRowID, IFNULL(c.StoreID, ''), g.FItemID, g.FColorID,
           g.FSizeID, IFNULL(z.QtyUM1, g.QtyUM1), CAST(IFNULL(z.QtyUM1, g.QtyUM1) * IFNULL(NULLIF(c.Factor1, 0), 1) AS DECIMAL(18,4)),
           IFNULL(NULLIF(z.AbcID, ''), g.VerID), g.DevDate, ROW_NUMBER() OVER (ORDER BY g.DocID, g.FItemID, g.FColorID, g.FSizeID)
      FROM MM_tmpGetRQ g LEFT JOIN CL_tblItemList c ON c.ItemID = g.FItemID
      LEFT JOIN (SELECT z.MPMRowID, z.SODRowID, z.ViewI3ID, MAX(z.AbcID) AS AbcID, NULLIF(SUM(z.QtyUM1), 0) AS QtyUM1 FROM CZ_tblItemList z
                  WHERE z.SessionID = SessionID GROUP BY z.MPMRowID, z.SODRowID, z.ViewI3ID) z
        ON z.MPMRowID = g.MPMRowID AND z.SODRowID = g.SODRowID AND z.ViewI3ID = g.ViewI3ID
     WHERE (g.DocID = SessionID AND g.QtyUM1 > 0) OR z.ViewI3ID IS NOT NULL;
    CALL MM_spRequireItem_Load(SessionID, TRUE);
    DELETE t FROM MM_tmpRequireItem t WHERE t.SessionID = SessionID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetRQ;
END //

-- The plans' product lines still to request: IsLoad 0 those of the plans picked under SessionID (CZ_tblSelectedList), split into
-- production (1) and outsourcing (2) as MM_spOrderF_GMP's, requested by the production (MR) or outsourcing requests (OR); IsLoad 1 those
-- picked or of the plan numbered SessionID; the lines of the stage StageID only, as MM_spOrderF_GMP's.
CREATE PROCEDURE MM_spRequireItem_GMP(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN StageID VARCHAR(50), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetRQ;
    CREATE TEMPORARY TABLE MM_tmpGetRQ AS
    SELECT p.MasterID AS DocID, p.MasterID AS MPID, p.MasterDate, r.MRowID AS MPMRowID, r.SOMRowID, r.SODRowID, r.ItemID AS FItemID,
           r.ColorID AS FColorID, r.SizeID AS FSizeID, r.VerID, r.DevDate, CONCAT(r.ItemID, '|', r.ColorID, '|', r.SizeID) AS ViewI3ID,
           SUM(r.QtyUM1) AS QtyUM1MP,
           (SELECT IFNULL(SUM(i.QtyUM1), 0) FROM MM_tblRequireItem i WHERE i.MPMRowID = r.MRowID AND i.SODRowID = r.SODRowID
               AND i.FItemID = r.ItemID AND i.FColorID = r.ColorID AND i.FSizeID = r.SizeID) AS QtyUM1MR,
           (SELECT IFNULL(SUM(i.QtyUM1), 0) FROM MM_tblRequireItem i JOIN MM_tblRequire h ON h.MRowID = i.MRowID WHERE h.TransID = 'OR'
               AND i.MPMRowID = r.MRowID AND i.SODRowID = r.SODRowID AND i.FItemID = r.ItemID AND i.FColorID = r.ColorID
               AND i.FSizeID = r.SizeID) AS QtyUM1MR2, CAST(0 AS DECIMAL(18,4)) AS QtyUM1
      FROM MM_tblMasterR r JOIN MM_tblMaster p ON p.MRowID = r.MRowID
     WHERE ((NOT IFNULL(IsLoad, 0) AND r.MRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID))
            OR (IFNULL(IsLoad, 0) AND (p.MasterID = SessionID OR r.MRowID IN (SELECT z.MPMRowID FROM CZ_tblItemList z WHERE z.SessionID = SessionID))))
       AND (IFNULL(StageID, '') IN ('', 'ZZZ') OR EXISTS (SELECT 1 FROM CL_tblItemList c WHERE c.ItemID = r.ItemID AND c.StageID = StageID))
     GROUP BY p.MasterID, p.MasterDate, r.MRowID, r.SOMRowID, r.SODRowID, r.ItemID, r.ColorID, r.SizeID, r.VerID, r.DevDate;
    UPDATE MM_tmpGetRQ g SET g.QtyUM1 = g.QtyUM1MP - g.QtyUM1MR;
    IF NOT IFNULL(IsLoad, 0) THEN
        SELECT q.*, q.QtyUM1MP1 - q.QtyUM1MR1 AS QtyUM1RM1, q.QtyUM1MP2 - q.QtyUM1MR2 AS QtyUM1RM2
          FROM (SELECT g.*, g.QtyUM1 AS QtyUM1RM, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1,
                       IFNULL(c.StageID, '') AS StageID, IF(IFNULL(t.iSplitMP, 0) = 3, 0, g.QtyUM1MP) AS QtyUM1MP1,
                       g.QtyUM1MR - g.QtyUM1MR2 AS QtyUM1MR1, IF(IFNULL(t.iSplitMP, 0) = 3, g.QtyUM1MP, 0) AS QtyUM1MP2
                  FROM MM_tmpGetRQ g LEFT JOIN CL_tblItemList c ON c.ItemID = g.FItemID LEFT JOIN CL_tblItemGrp t ON t.ItemGrpID = c.ItemGrpID
                 WHERE g.QtyUM1 > 0) q
         ORDER BY q.MPID, q.FItemID, q.FColorID, q.FSizeID;
        DROP TEMPORARY TABLE IF EXISTS MM_tmpGetRQ;
    ELSE
        CALL MM_spRequireItem_GetOut(SessionID);
    END IF;
END //

-- The lines of the sales order numbered SOID still to request.
CREATE PROCEDURE MM_spRequireItem_SO1(IN SOID VARCHAR(50))
BEGIN
    SELECT o.OrderID AS SOID, o.MRowID AS SOMRowID, d.RowID AS SODRowID, d.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, d.ColorID, d.SizeID,
           IFNULL(c.UMID1, '') AS UMID1, d.DevDate, d.QtyUM1, q.QtyUM1MR, d.QtyUM1 - q.QtyUM1MR AS QtyUM1RM,
           CONCAT(d.ItemID, '|', d.ColorID, '|', d.SizeID) AS ViewI3ID, IFNULL(c.StageID, '') AS StageID
      FROM SM_tblOrderItem d JOIN SM_tblOrder o ON o.MRowID = d.MRowID
      JOIN (SELECT x.RowID, (SELECT IFNULL(SUM(i.QtyUM1), 0) FROM MM_tblRequireItem i WHERE i.SODRowID = x.RowID) AS QtyUM1MR
              FROM SM_tblOrderItem x) q ON q.RowID = d.RowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
     WHERE o.OrderID = SOID AND d.QtyUM1 > q.QtyUM1MR
     ORDER BY d.RowID;
END //

-- The sales order lines picked under SessionID (CZ_tblItemList: SODRowID, QtyUM1), as the request's lines.
CREATE PROCEDURE MM_spRequireItem_SO2(IN SessionID VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetRQ;
    CREATE TEMPORARY TABLE MM_tmpGetRQ AS
    SELECT o.OrderID AS DocID, d.MRowID AS SOMRowID, '' AS MPMRowID, d.RowID AS SODRowID, d.ItemID AS FItemID, d.ColorID AS FColorID,
           d.SizeID AS FSizeID, '' AS VerID, d.DevDate, CONCAT(d.ItemID, '|', d.ColorID, '|', d.SizeID) AS ViewI3ID, d.QtyUM1
      FROM SM_tblOrderItem d JOIN SM_tblOrder o ON o.MRowID = d.MRowID
     WHERE d.RowID IN (SELECT z.SODRowID FROM CZ_tblItemList z WHERE z.SessionID = SessionID);
    CALL MM_spRequireItem_GetOut(SessionID);
END //

-- The staged request lines (SessionID) that take more of a plan line than it has left: its quantity less what the other requests
-- (not MRowID) hold of it, allowing OverMR % (OverOR for OR).
CREATE PROCEDURE MM_spRequireItem_Over(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    DECLARE vPer DECIMAL(18,4) DEFAULT IF(TransID = 'OR', IFNULL((SELECT s.OverOR FROM OM_tblSetup s LIMIT 1), 0),
                                                          IFNULL((SELECT s.OverMR FROM MM_tblSetup s LIMIT 1), 0));
    SELECT q.MPID, q.FItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.FColorID, q.FSizeID, IFNULL(c.UMID1, '') AS UMID1, q.QtyUM1MP,
           q.QtyUM1MR, q.QtyUM1
      FROM (SELECT p.MasterID AS MPID, t.FItemID, t.FColorID, t.FSizeID, SUM(t.QtyUM1) AS QtyUM1,
                   (SELECT IFNULL(SUM(r.QtyUM1), 0) FROM MM_tblMasterR r
                     WHERE r.MRowID = t.MPMRowID AND r.ItemID = t.FItemID AND r.ColorID = t.FColorID AND r.SizeID = t.FSizeID) AS QtyUM1MP,
                   (SELECT IFNULL(SUM(i.QtyUM1), 0) FROM MM_tblRequireItem i
                     WHERE i.MPMRowID = t.MPMRowID AND i.FItemID = t.FItemID AND i.FColorID = t.FColorID AND i.FSizeID = t.FSizeID
                       AND i.MRowID <> IFNULL(MRowID, '')) AS QtyUM1MR
              FROM MM_tmpRequireItem t JOIN MM_tblMaster p ON p.MRowID = t.MPMRowID
             WHERE t.SessionID = SessionID AND t.IsDel = 0
             GROUP BY p.MasterID, t.MPMRowID, t.FItemID, t.FColorID, t.FSizeID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.FItemID
     WHERE q.QtyUM1 + q.QtyUM1MR > q.QtyUM1MP * (1 + vPer / 100);
END //

-- The requests' lines still to order: IsLoad 0 those of the requests picked under SessionID (CZ_tblSelectedList), IsLoad 1 those
-- picked (CZ_tblItemList: MRMRowID, ViewI3ID, dRowID the version) or of the request numbered SessionID; as the order's lines; the
-- lines of the stage StageID only, as MM_spOrderF_GMP's.
CREATE PROCEDURE MM_spOrderF_GMR(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN StageID VARCHAR(50), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetMR;
    CREATE TEMPORARY TABLE MM_tmpGetMR AS
    SELECT h.RequireID AS MRID, h.RequireDate, i.MRowID AS MRMRowID, i.SOMRowID, i.MPMRowID, i.SODRowID, '' AS AbcID, '' AS LotID,
           i.FItemID, i.FColorID, i.FSizeID, i.VerID, i.DateTime2 AS DevDate, CONCAT(i.FItemID, '|', i.FColorID, '|', i.FSizeID) AS ViewI3ID,
           SUM(i.QtyUM1) AS QtyUM1MR,
           (SELECT IFNULL(SUM(f.QtyUM1), 0) FROM MM_tblOrderF f WHERE f.MRMRowID = i.MRowID AND f.FItemID = i.FItemID
               AND f.FColorID = i.FColorID AND f.FSizeID = i.FSizeID AND f.IsScrap = 0) AS QtyUM1MO, CAST(0 AS DECIMAL(18,4)) AS QtyUM1
      FROM MM_tblRequireItem i JOIN MM_tblRequire h ON h.MRowID = i.MRowID
     WHERE ((NOT IFNULL(IsLoad, 0) AND i.MRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID))
            OR (IFNULL(IsLoad, 0) AND (h.RequireID = SessionID OR i.MRowID IN (SELECT z.MRMRowID FROM CZ_tblItemList z WHERE z.SessionID = SessionID))))
       AND (IFNULL(StageID, '') IN ('', 'ZZZ') OR EXISTS (SELECT 1 FROM CL_tblItemList c WHERE c.ItemID = i.FItemID AND c.StageID = StageID))
     GROUP BY h.RequireID, h.RequireDate, i.MRowID, i.SOMRowID, i.MPMRowID, i.SODRowID, i.FItemID, i.FColorID, i.FSizeID, i.VerID, i.DateTime2;
    UPDATE MM_tmpGetMR g SET g.QtyUM1 = g.QtyUM1MR - g.QtyUM1MO;
    IF NOT IFNULL(IsLoad, 0) THEN
        SELECT g.*, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.StageID, '') AS StageID
          FROM MM_tmpGetMR g LEFT JOIN CL_tblItemList c ON c.ItemID = g.FItemID
         WHERE g.QtyUM1 > 0 ORDER BY g.MRID, g.FItemID, g.FColorID, g.FSizeID;
    ELSE
        DELETE t FROM MM_tmpOrderF t WHERE t.SessionID = SessionID;
        INSERT INTO MM_tmpOrderF (SessionID, RowID, MRowID, SOMRowID, MPMRowID, MRMRowID, SODRowID, StoreID, FItemID, FColorID, FSizeID, QtyUM1,
               QtyUM2, UMID, VatID, DateTime2, VerID, ViewF3ID, iRow)
        SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', g.SOMRowID, g.MPMRowID, g.MRMRowID, g.SODRowID, IFNULL(c.StoreID, ''),
               g.FItemID, g.FColorID, g.FSizeID, g.QtyUM1, CAST(g.QtyUM1 * IFNULL(NULLIF(c.Factor1, 0), 1) AS DECIMAL(18,4)),
               IFNULL(c.UMID1, ''), IFNULL(c.VatID1, ''), g.DevDate,
               IFNULL(NULLIF(z.dRowID, ''), g.VerID), g.ViewI3ID, ROW_NUMBER() OVER (ORDER BY g.MRID, g.FItemID, g.FColorID, g.FSizeID)
          FROM MM_tmpGetMR g LEFT JOIN CL_tblItemList c ON c.ItemID = g.FItemID
          LEFT JOIN (SELECT z.MRMRowID, z.ViewI3ID, MAX(z.dRowID) AS dRowID FROM CZ_tblItemList z WHERE z.SessionID = SessionID
                      GROUP BY z.MRMRowID, z.ViewI3ID) z ON z.MRMRowID = g.MRMRowID AND z.ViewI3ID = g.ViewI3ID
         WHERE g.QtyUM1 > 0 AND (g.MRID = SessionID OR z.MRMRowID IS NOT NULL);
        CALL MM_spOrderF_Load(SessionID, TRUE);
        DELETE t FROM MM_tmpOrderF t WHERE t.SessionID = SessionID;
    END IF;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetMR;
END //

DELIMITER ;

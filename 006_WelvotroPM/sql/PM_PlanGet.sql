-- Requests (PR) and orders (PO) take their lines from the production plans (MP: MM_tblMaster's lines MM_tblMasterR) and requests from the
-- stock plans (IP: IM_tblMaster's lines IM_tblMasterItem): each line less what the requests (or orders) already hold of it, picked
-- (CZ_tblItemList under SessionID) or all those left of the plan whose number is typed (passed as SessionID). Both also take the
-- materials of sales orders (their lines' norms, WM_tblNormSO) less what they already hold of them (CSO).

DELIMITER //

-- PM_tmpGet: the plan lines (IsIP 0: production, 1: stock) that SessionID picked (IsLoad 0: the plans of CZ_tblSelectedList; 1: the lines
-- of CZ_tblItemList or the plan numbered SessionID), with what the requests (IsPR) or orders took of them and the rest, QtyUM1RM.
CREATE PROCEDURE PM_spGet_Plan(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN, IN IsIP BOOLEAN, IN IsPR BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpGet;
    CREATE TEMPORARY TABLE PM_tmpGet AS
    SELECT p.MasterID AS MPID, p.MasterID AS IPID, p.MasterDate, IF(IsIP, '', r.MRowID) AS MPMRowID, IF(IsIP, r.MRowID, '') AS IPMRowID,
           r.SOMRowID, r.SODRowID, r.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, r.ColorID, r.SizeID, r.StoreID,
           IFNULL(c.UMID1, '') AS UMID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.VatID1, '') AS VatID, r.DevDate,
           CONCAT(r.ItemID, '|', r.ColorID, '|', r.SizeID) AS ViewI3ID, SUM(r.QtyUM1) AS QtyUM1,
           CAST(0 AS DECIMAL(18,4)) AS QtyUM1RQ, CAST(0 AS DECIMAL(18,4)) AS QtyUM1RM
      FROM (SELECT m.MRowID, m.SOMRowID, m.SODRowID, m.ItemID, m.ColorID, m.SizeID, '' AS StoreID, m.QtyUM1, m.DevDate
              FROM MM_tblMasterR m WHERE NOT IsIP
            UNION ALL
            SELECT i.MRowID, '', '', i.ItemID, i.ColorID, i.SizeID, i.StoreID, i.QtyUM1, i.DevDate FROM IM_tblMasterItem i WHERE IsIP) r
      JOIN (SELECT m.MRowID, m.MasterID, m.MasterDate FROM MM_tblMaster m WHERE NOT IsIP
            UNION ALL
            SELECT m.MRowID, m.MasterID, m.MasterDate FROM IM_tblMaster m WHERE IsIP) p ON p.MRowID = r.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = r.ItemID
     WHERE (NOT IFNULL(IsLoad, 0) AND r.MRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID))
        OR (IFNULL(IsLoad, 0) AND (p.MasterID = SessionID
            OR EXISTS (SELECT 1 FROM CZ_tblItemList z WHERE z.SessionID = SessionID AND IF(IsIP, z.mRowID, z.MPMRowID) = r.MRowID)))
     GROUP BY p.MasterID, p.MasterDate, r.MRowID, r.SOMRowID, r.SODRowID, r.ItemID, c.ItemName1, r.ColorID, r.SizeID, r.StoreID, c.UMID1,
           c.VatID1, r.DevDate;
    UPDATE PM_tmpGet g
       SET g.QtyUM1RQ = IF(IsPR,
               (SELECT IFNULL(SUM(q.QtyUM1), 0) FROM PM_tblRequestItem q
                 WHERE IF(IsIP, q.IPMRowID = g.IPMRowID, q.MPMRowID = g.MPMRowID AND q.SODRowID = g.SODRowID)
                   AND q.ItemID = g.ItemID AND q.ColorID = g.ColorID AND q.SizeID = g.SizeID),
               (SELECT IFNULL(SUM(o.QtyUM1), 0) FROM PM_tblOrderItem o
                 WHERE o.MPMRowID = g.MPMRowID AND o.SODRowID = g.SODRowID AND o.ItemID = g.ItemID AND o.ColorID = g.ColorID AND o.SizeID = g.SizeID));
    UPDATE PM_tmpGet g SET g.QtyUM1RM = g.QtyUM1 - g.QtyUM1RQ;
    -- Picked lines: those of CZ_tblItemList (plan, order line and product) unless the plan's number was typed.
    IF IFNULL(IsLoad, 0) THEN
        DELETE g FROM PM_tmpGet g
         WHERE g.QtyUM1RM <= 0 OR (g.MPID <> SessionID AND NOT EXISTS (SELECT 1 FROM CZ_tblItemList z WHERE z.SessionID = SessionID
               AND IF(IsIP, z.mRowID = g.IPMRowID, z.MPMRowID = g.MPMRowID AND z.SODRowID = g.SODRowID) AND z.ViewI3ID = LEFT(g.ViewI3ID, 20)));
    END IF;
END //

-- The request's lines from the production plans: IsLoad 0 the picked plans' lines to choose from, 1 the chosen as new request lines.
CREATE PROCEDURE PM_spRequestItem_GMP(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    CALL PM_spGet_Plan(SessionID, IsLoad, FALSE, TRUE);
    CALL PM_spRequestItem_FromPlan(SessionID, IsLoad);
END //

-- The request's lines from the stock plans, as PM_spRequestItem_GMP.
CREATE PROCEDURE PM_spRequestItem_GIP(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    CALL PM_spGet_Plan(SessionID, IsLoad, TRUE, TRUE);
    CALL PM_spRequestItem_FromPlan(SessionID, IsLoad);
END //

CREATE PROCEDURE PM_spRequestItem_FromPlan(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    IF IFNULL(IsLoad, 0) THEN
        DELETE t FROM PM_tmpRequestItem t WHERE t.SessionID = SessionID;
        INSERT INTO PM_tmpRequestItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, IPMRowID, SODRowID, DevDate, StoreID, ItemID, ColorID,
               SizeID, QtyUM1, iRow)
        SELECT SessionID, PM_fnNewID(), '', g.SOMRowID, g.MPMRowID, g.IPMRowID, g.SODRowID, g.DevDate, g.StoreID, g.ItemID, g.ColorID,
               g.SizeID, g.QtyUM1RM, 0
          FROM PM_tmpGet g;
        CALL PM_spRequestItem_Load('', SessionID, TRUE);
        DELETE t FROM PM_tmpRequestItem t WHERE t.SessionID = SessionID;
    ELSE
        SELECT g.* FROM PM_tmpGet g ORDER BY g.MasterDate, g.MPID, g.ItemID;
    END IF;
    DROP TEMPORARY TABLE PM_tmpGet;
END //

-- The order's lines from the production plans, as PM_spRequestItem_GMP; IsAll: the picked plans' lines with nothing left are listed too.
CREATE PROCEDURE PM_spOrderItem_GMP(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN, IN IsAll BOOLEAN)
BEGIN
    CALL PM_spGet_Plan(SessionID, IsLoad, FALSE, FALSE);
    IF IFNULL(IsLoad, 0) THEN
        CALL PM_spOrderItem_FromGet(SessionID);
    ELSE
        SELECT g.* FROM PM_tmpGet g WHERE IFNULL(IsAll, 0) OR g.QtyUM1RM > 0 ORDER BY g.MasterDate, g.MPID, g.ItemID;
        DROP TEMPORARY TABLE PM_tmpGet;
    END IF;
END //

-- PM_tmpGet's lines, what is left of each, as new order lines.
CREATE PROCEDURE PM_spOrderItem_FromGet(IN SessionID VARCHAR(20))
BEGIN
    DELETE t FROM PM_tmpOrderItem t WHERE t.SessionID = SessionID;
    INSERT INTO PM_tmpOrderItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, SODRowID, DevDate, StoreID, ItemID, ColorID, SizeID, UMID,
           QtyUM, QtyUM1, VatID, iRow)
    SELECT SessionID, PM_fnNewID(), '', g.SOMRowID, g.MPMRowID, g.SODRowID, g.DevDate, g.StoreID, g.ItemID, g.ColorID, g.SizeID,
           g.UMID, g.QtyUM1RM, g.QtyUM1RM, g.VatID, 0
      FROM PM_tmpGet g;
    CALL PM_spOrderItem_Load('', SessionID, TRUE);
    DELETE t FROM PM_tmpOrderItem t WHERE t.SessionID = SessionID;
    DROP TEMPORARY TABLE PM_tmpGet;
END //

-- PM_tmpGet: the material norms (WM_tblNormSO) of the sales orders picked under SessionID (IsList: the orders of CZ_tblSelectedList; else
-- the lines of CZ_tblItemList, at the quantity chosen there), with what the requests (IsPR) or orders hold of them and the rest, QtyUM1RM.
CREATE PROCEDURE PM_spGet_CSO(IN SessionID VARCHAR(20), IN IsList BOOLEAN, IN IsPR BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpGet;
    CREATE TEMPORARY TABLE PM_tmpGet AS
    SELECT o.OrderID AS SOID, o.OrderDate, '' AS MPMRowID, '' AS IPMRowID, n.SOMRowID, n.SODRowID, d.DevDate, IFNULL(c.StoreID, '') AS StoreID, n.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, n.ColorID, n.SizeID, n.AbcID, IFNULL(c.UMID1, '') AS UMID, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL(c.VatID1, '') AS VatID, CONCAT(n.ItemID, '|', n.ColorID, '|', n.SizeID) AS ViewI3ID, SUM(n.QtyUM1) AS QtyUM1,
           CAST(0 AS DECIMAL(18,4)) AS QtyUM1RQ, CAST(0 AS DECIMAL(18,4)) AS QtyUM1RM
      FROM WM_tblNormSO n
      JOIN SM_tblOrder o ON o.MRowID = n.SOMRowID
      LEFT JOIN SM_tblOrderItem d ON d.RowID = n.SODRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = n.ItemID
     WHERE n.SOMRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID)
        OR n.SODRowID IN (SELECT z.SODRowID FROM CZ_tblItemList z WHERE z.SessionID = SessionID)
     GROUP BY o.OrderID, o.OrderDate, n.SOMRowID, n.SODRowID, d.DevDate, c.StoreID, n.ItemID, c.ItemName1, n.ColorID, n.SizeID, n.AbcID,
           c.UMID1, c.VatID1;
    UPDATE PM_tmpGet g
       SET g.QtyUM1RQ = IF(IsPR,
               (SELECT IFNULL(SUM(q.QtyUM1), 0) FROM PM_tblRequestItem q
                 WHERE q.SODRowID = g.SODRowID AND q.ItemID = g.ItemID AND q.ColorID = g.ColorID AND q.SizeID = g.SizeID),
               (SELECT IFNULL(SUM(q.QtyUM1), 0) FROM PM_tblOrderItem q
                 WHERE q.SODRowID = g.SODRowID AND q.ItemID = g.ItemID AND q.ColorID = g.ColorID AND q.SizeID = g.SizeID));
    UPDATE PM_tmpGet g SET g.QtyUM1RM = g.QtyUM1 - g.QtyUM1RQ;
    IF NOT IFNULL(IsList, 0) THEN
        UPDATE PM_tmpGet g
          JOIN (SELECT z.SODRowID, z.ViewI3ID, SUM(z.QtyUM1) AS QtyUM1 FROM CZ_tblItemList z WHERE z.SessionID = SessionID
                 GROUP BY z.SODRowID, z.ViewI3ID) z ON z.SODRowID = g.SODRowID AND z.ViewI3ID = LEFT(g.ViewI3ID, 20)
           SET g.QtyUM1RQ = -1, g.QtyUM1RM = z.QtyUM1;
        DELETE g FROM PM_tmpGet g WHERE g.QtyUM1RQ <> -1 OR g.QtyUM1RM <= 0;
    END IF;
END //

-- The request's lines from the sales orders' materials: IsCalc 1 the picked orders' materials to choose from, 0 the chosen as new lines.
CREATE PROCEDURE PM_spRequestItem_CSO(IN SessionID VARCHAR(20), IN IsCalc BOOLEAN)
BEGIN
    CALL PM_spGet_CSO(SessionID, IsCalc, TRUE);
    IF IFNULL(IsCalc, 0) THEN
        SELECT g.* FROM PM_tmpGet g WHERE g.QtyUM1RM > 0 ORDER BY g.OrderDate, g.SOID, g.ItemID;
        DROP TEMPORARY TABLE PM_tmpGet;
    ELSE
        CALL PM_spRequestItem_FromPlan(SessionID, TRUE);
    END IF;
END //

-- The order's lines from the sales orders' materials, as PM_spRequestItem_CSO.
CREATE PROCEDURE PM_spOrderItem_CSO(IN SessionID VARCHAR(20), IN IsCalc BOOLEAN)
BEGIN
    CALL PM_spGet_CSO(SessionID, IsCalc, FALSE);
    IF IFNULL(IsCalc, 0) THEN
        SELECT g.* FROM PM_tmpGet g WHERE g.QtyUM1RM > 0 ORDER BY g.OrderDate, g.SOID, g.ItemID;
        DROP TEMPORARY TABLE PM_tmpGet;
    ELSE
        CALL PM_spOrderItem_FromGet(SessionID);
    END IF;
END //

DELIMITER ;

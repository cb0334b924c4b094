-- A move of materials between orders (MM, OM's OM: MM_clsMove) takes its lines from the orders that give (MM_frmMoveGMO): what each
-- order holds of a material (MM_vwMoveBal, less what its receipts used; the move MRowID's own lines left out), and picks the order
-- that takes a line (MM_frmMoveGMM): the open orders whose material lines take that material.

DELIMITER //

-- IsLoad 0: what the orders picked under SessionID (CZ_tblSelectedList) hold, as the picker lists it. IsLoad 1: the lines picked
-- (CZ_tblItemList: MOMRowID, ViewI3ID the material), else all that the order numbered SessionID holds, as the move's lines (out of
-- MOMRowID1), staged and answered by MM_spMoveM_Load.
CREATE PROCEDURE MM_spMoveM_GMO(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetMM;
    CREATE TEMPORARY TABLE MM_tmpGetMM AS
    SELECT h.*, CONCAT(h.ItemID, '|', h.ColorID, '|', h.SizeID) AS ViewM3ID, '' AS ViewF3ID, '' AS SOMRowID, '' AS MPMRowID, '' AS SODRowID,
           '' AS AbcID, '' AS LotID
      FROM (SELECT o.OrderID AS MOID, o.OrderDate, o.MRowID AS MOMRowID, b.ItemID, b.ColorID, b.SizeID,
                   SUM(IF(b.MoveMRowID <> '' AND b.MoveMRowID = MRowID, 0, b.QtyUM1))
                   - (SELECT IFNULL(SUM(u.QtyUM1), 0) FROM MM_tblProductM u WHERE u.MOMRowID = o.MRowID AND u.MItemID = b.ItemID
                         AND u.MColorID = b.ColorID AND u.MSizeID = b.SizeID) AS QtyUM1
              FROM MM_vwMoveBal b JOIN MM_tblOrder o ON o.MRowID = b.MOMRowID
             WHERE (NOT IFNULL(IsLoad, 0) AND o.MRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID))
                OR (IFNULL(IsLoad, 0) AND (o.OrderID = SessionID OR o.MRowID IN (SELECT z.MOMRowID FROM CZ_tblItemList z WHERE z.SessionID = SessionID)))
             GROUP BY o.OrderID, o.OrderDate, o.MRowID, b.ItemID, b.ColorID, b.SizeID) h
     WHERE h.QtyUM1 > 0;
    IF NOT IFNULL(IsLoad, 0) THEN
        SELECT g.*, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1
          FROM MM_tmpGetMM g LEFT JOIN CL_tblItemList c ON c.ItemID = g.ItemID ORDER BY g.MOID, g.ItemID, g.ColorID, g.SizeID;
    ELSE
        DELETE t FROM MM_tmpMoveM t WHERE t.SessionID = SessionID;
        INSERT INTO MM_tmpMoveM (SessionID, RowID, MRowID, MOMRowID1, IvmAcctID, StoreID, MItemID, MColorID, MSizeID, QtyUM1, QtyUM2, iRow)
        SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', g.MOMRowID, IFNULL(c.IvmAcctID, ''), IFNULL(c.StoreID, ''), g.ItemID,
               g.ColorID, g.SizeID, g.QtyUM1, CAST(g.QtyUM1 * IFNULL(NULLIF(c.Factor1, 0), 1) AS DECIMAL(18,4)),
               ROW_NUMBER() OVER (ORDER BY g.MOID, g.ItemID, g.ColorID, g.SizeID)
          FROM MM_tmpGetMM g LEFT JOIN CL_tblItemList c ON c.ItemID = g.ItemID
         WHERE g.MOID = SessionID
            OR EXISTS (SELECT 1 FROM CZ_tblItemList z WHERE z.SessionID = SessionID AND z.MOMRowID = g.MOMRowID AND z.ViewI3ID = g.ViewM3ID);
        CALL MM_spMoveM_Load(SessionID, TRUE);
        DELETE t FROM MM_tmpMoveM t WHERE t.SessionID = SessionID;
    END IF;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetMM;
END //

-- The open orders of TransID (and of ObjectID when one is given) whose material lines take the material, with what they set of it
-- and hold of it, as the taking side of a move line (…2).
CREATE PROCEDURE MM_spMoveM_GMM(IN TransID VARCHAR(10), IN ObjectID VARCHAR(50), IN MItemID VARCHAR(50), IN MColorID VARCHAR(50),
    IN MSizeID VARCHAR(50))
BEGIN
    SELECT o.OrderID AS MOID2, o.MRowID AS MOMRowID2, o.OrderDate, o.ObjectID, m.SOMRowID AS SOMRowID2, IFNULL(s.OrderID, '') AS SOID2,
           m.MPMRowID AS MPMRowID2, IFNULL(p.MasterID, '') AS MPID2, m.SODRowID AS SODRowID2, m.ViewF3ID AS ViewF3ID2,
           SUBSTRING_INDEX(m.ViewF3ID, '|', 1) AS FItemID2, m.MItemID, IFNULL(c.ItemName1, '') AS ItemName1, m.MColorID, m.MSizeID,
           IFNULL(c.UMID1, '') AS UMID1, SUM(m.QtyUM1) AS QtyUM1MO,
           (SELECT IFNULL(SUM(b.QtyUM1), 0) FROM MM_vwMoveBal b WHERE b.MOMRowID = o.MRowID AND b.ItemID = m.MItemID AND b.ColorID = m.MColorID
               AND b.SizeID = m.MSizeID) AS QtyUM1BA
      FROM MM_tblOrderM m JOIN MM_tblOrder o ON o.MRowID = m.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = m.MItemID LEFT JOIN MM_tblMaster p ON p.MRowID = m.MPMRowID
      LEFT JOIN SM_tblOrder s ON s.MRowID = m.SOMRowID
     WHERE o.TransID = IFNULL(TransID, 'MO') AND o.iClosed = 0 AND (IFNULL(ObjectID, '') = '' OR o.ObjectID = ObjectID)
       AND m.MItemID = MItemID AND m.MColorID = IFNULL(MColorID, '') AND m.MSizeID = IFNULL(MSizeID, '')
     GROUP BY o.OrderID, o.MRowID, o.OrderDate, o.ObjectID, m.SOMRowID, s.OrderID, m.MPMRowID, p.MasterID, m.SODRowID, m.ViewF3ID, m.MItemID,
           c.ItemName1, m.MColorID, m.MSizeID, c.UMID1
     ORDER BY o.OrderDate, o.OrderID;
END //

DELIMITER ;

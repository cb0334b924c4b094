-- Issues to orders (ME, OE) take their lines from issue requisitions (IS), returns (MI, OI) from receive requisitions (IR), and
-- receipts of products (MF, OF) from either (IM_tblRequire/Item): each requisition line less what stock vouchers carried out of it
-- (IM_fnQtyRS), picked (IsLoad 0: the requisitions in CZ_tblSelectedList; 1: the lines in CZ_tblItemList, MOMRowID and ViewI3ID the
-- item) or by the requisition's number (SessionID); the lines carry IRSRowID, the requisition line, for its progress.

DELIMITER //

-- The requisitions' lines of TransRQ still to carry out, in MM_tmpGetRS.
CREATE PROCEDURE MM_spRequire_Lines(IN SessionID VARCHAR(20), IN TransRQ VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetRS;
    CREATE TEMPORARY TABLE MM_tmpGetRS AS
    SELECT e.DocumentID AS RSID, e.DocumentDate, i.RowID AS IRSRowID, IFNULL(o.OrderID, '') AS MOID, i.MOMRowID, i.SOMRowID, i.MPMRowID,
           i.SODRowID, i.AbcID, i.LotID, i.StoreID, i.ItemID, i.ColorID, i.SizeID, CONCAT(i.ItemID, '|', i.ColorID, '|', i.SizeID) AS ViewM3ID,
           i.ViewF3ID, i.QtyUM1 AS QtyUM1RS, IM_fnQtyRS(i.RowID) AS QtyUM1DN, i.QtyUM1 - IM_fnQtyRS(i.RowID) AS QtyUM1, i.iRow
      FROM IM_tblRequireItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID LEFT JOIN MM_tblOrder o ON o.MRowID = i.MOMRowID
     WHERE e.TransID = TransRQ
       AND ((NOT IFNULL(IsLoad, 0) AND i.MRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID))
            OR (IFNULL(IsLoad, 0) AND (e.DocumentID = SessionID
                OR EXISTS (SELECT 1 FROM CZ_tblItemList z WHERE z.SessionID = SessionID AND z.MOMRowID = i.MOMRowID
                              AND z.ViewI3ID = CONCAT(i.ItemID, '|', i.ColorID, '|', i.SizeID)))));
END //

-- The requisitions' lines (MM_tmpGetRS) listed (IsLoad 0) or answered as the issue's or return's lines.
CREATE PROCEDURE MM_spRequire_Out(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    IF NOT IFNULL(IsLoad, 0) THEN
        SELECT g.*, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1 FROM MM_tmpGetRS g
          LEFT JOIN CL_tblItemList c ON c.ItemID = g.ItemID WHERE g.QtyUM1 > 0 ORDER BY g.RSID, g.iRow;
    ELSE
        DROP TEMPORARY TABLE IF EXISTS MM_ttGetM;
        CREATE TEMPORARY TABLE MM_ttGetM LIKE IM_tmpMoveItem;
        INSERT INTO MM_ttGetM (SessionID, RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, IRSRowID, SODRowID, ItemID, ColorID, SizeID, AbcID, LotID,
               QtyUM1, QtyUM2, StoreID1, IvmAcctID, ViewF3ID, iRow)
        SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', g.SOMRowID, g.MPMRowID, g.MOMRowID, g.IRSRowID, g.SODRowID, g.ItemID, g.ColorID,
               g.SizeID, g.AbcID, g.LotID, g.QtyUM1, CAST(g.QtyUM1 * IFNULL(NULLIF(c.Factor1, 0), 1) AS DECIMAL(18,4)),
               IF(g.StoreID = '', IFNULL(c.StoreID, ''), g.StoreID), IFNULL(c.IvmAcctID, ''), g.ViewF3ID, ROW_NUMBER() OVER (ORDER BY g.RSID, g.iRow)
          FROM MM_tmpGetRS g LEFT JOIN CL_tblItemList c ON c.ItemID = g.ItemID
         WHERE g.QtyUM1 > 0;
        CALL IM_spMoveItem_Out('FROM MM_ttGetM q WHERE q.SessionID = ?', SessionID, ', (SELECT r.RSID FROM MM_tmpGetRS r WHERE r.IRSRowID = q.IRSRowID LIMIT 1) AS RSID, '
             '(SELECT r.MOID FROM MM_tmpGetRS r WHERE r.IRSRowID = q.IRSRowID LIMIT 1) AS MOID');
        DROP TEMPORARY TABLE IF EXISTS MM_ttGetM;
    END IF;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetRS;
END //

CREATE PROCEDURE MM_spMaterialME_GIS(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10), IN MRowID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    CALL MM_spRequire_Lines(SessionID, 'IS', IsLoad);
    CALL MM_spRequire_Out(SessionID, IsLoad);
END //

CREATE PROCEDURE MM_spMaterialMI_GIR(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10), IN MRowID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    CALL MM_spRequire_Lines(SessionID, 'IR', IsLoad);
    CALL MM_spRequire_Out(SessionID, IsLoad);
END //

-- A receipt's product lines from requisitions of TransRQ, staged and answered by MM_spProductF_Load.
CREATE PROCEDURE MM_spProductF_GetRS(IN SessionID VARCHAR(20), IN TransRQ VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN
    CALL MM_spRequire_Lines(SessionID, TransRQ, IsLoad);
    IF NOT IFNULL(IsLoad, 0) THEN
        CALL MM_spRequire_Out(SessionID, 0);
    ELSE
        DELETE t FROM MM_tmpProductF t WHERE t.SessionID = SessionID;
        -- Unit, QtyUM and price: the product line of the order the line names (as MM_spProductF_GMO), else the item's first unit.
        INSERT INTO MM_tmpProductF (SessionID, RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, IRSRowID, SODRowID, FItemID, FColorID, FSizeID, AbcID,
               LotID, QtyUM1, QtyUM2, UMID, QtyUM, CostOM, StoreID, IvmAcctID, ViewF3ID, iRow)
        SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', g.SOMRowID, g.MPMRowID, g.MOMRowID, g.IRSRowID, g.SODRowID, g.ItemID, g.ColorID,
               g.SizeID, g.AbcID, g.LotID, g.QtyUM1, CAST(g.QtyUM1 * IFNULL(NULLIF(c.Factor1, 0), 1) AS DECIMAL(18,4)),
               IFNULL(f.UMID, IFNULL(c.UMID1, '')), CAST(g.QtyUM1 * IF(IFNULL(f.QtyUM1, 0) = 0, 1, f.QtyUM / f.QtyUM1) AS DECIMAL(18,4)), IFNULL(f.CostOM, 0),
               IF(g.StoreID = '', IFNULL(c.StoreID, ''), g.StoreID), IFNULL(c.IvmAcctID, ''), g.ViewM3ID, ROW_NUMBER() OVER (ORDER BY g.RSID, g.iRow)
          FROM MM_tmpGetRS g LEFT JOIN CL_tblItemList c ON c.ItemID = g.ItemID
          LEFT JOIN MM_tblOrderF f ON f.RowID = (SELECT x.RowID FROM MM_tblOrderF x WHERE x.MRowID = g.MOMRowID AND x.FItemID = g.ItemID
                                                   AND x.FColorID = g.ColorID AND x.FSizeID = g.SizeID AND x.IsScrap = 0 ORDER BY x.iRow LIMIT 1)
         WHERE g.QtyUM1 > 0;
        DROP TEMPORARY TABLE IF EXISTS MM_tmpGetRS;
        CALL MM_spProductF_Load(SessionID, TRUE);
        DELETE t FROM MM_tmpProductF t WHERE t.SessionID = SessionID;
    END IF;
END //

CREATE PROCEDURE MM_spProductF_GIR(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10), IN MRowID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    CALL MM_spProductF_GetRS(SessionID, 'IR', IsLoad);
END //

-- Listed (IsLoad 0) for OT's picker (OM_frmReturnGIS), each line with its requisition (ISID), line, item key and what is left.
CREATE PROCEDURE MM_spProductF_GIS(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10), IN MRowID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    IF IFNULL(IsLoad, 0) THEN CALL MM_spProductF_GetRS(SessionID, 'IS', IsLoad);
    ELSE
        CALL MM_spRequire_Lines(SessionID, 'IS', 0);
        SELECT g.*, g.RSID AS ISID, g.IRSRowID AS IRMRowID, '' AS MOfRowID, g.ViewM3ID AS ViewI3ID, g.QtyUM1 AS QtyUM1RM,
               IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1
          FROM MM_tmpGetRS g LEFT JOIN CL_tblItemList c ON c.ItemID = g.ItemID WHERE g.QtyUM1 > 0 ORDER BY g.RSID, g.iRow;
        DROP TEMPORARY TABLE IF EXISTS MM_tmpGetRS;
    END IF;
END //

DELIMITER ;

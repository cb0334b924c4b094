-- Issues (ME, OE), returns (MI, OI) and receipts (MF, OF) take a line a label scanned under SessionID (SS_frmIdentityRget,
-- SS_tmpIdentity): its item, store, place and quantities, and, from the requisition line it was scanned against (RdRowID, carried as
-- IRSRowID), the order and sales order it serves; MOID and RSID name them. An issue by the receipts' use (ME's MF2ME picker,
-- MM_spMaterialME_GMF) takes what the orders' receipts used of each material (MM_tblProductM) beyond what was issued to them.

DELIMITER //

-- The scanned labels as material lines (IM_spMoveItem_Out), with the order and requisition numbers.
CREATE PROCEDURE MM_spMaterial_GSS(IN SessionID VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_ttGetM;
    CREATE TEMPORARY TABLE MM_ttGetM LIKE IM_tmpMoveItem;
    INSERT INTO MM_ttGetM (SessionID, RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, IRSRowID, SODRowID, ItemID, ColorID, SizeID, AbcID, LotID,
           QtyUM1, QtyUM2, QtyUM3, StoreID1, LocalID1, IvmAcctID, IsScale, IdentityID, RdRowID, ViewF3ID, iRow)
    SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', IF(s.SOmRowID = '', IFNULL(i.SOMRowID, ''), s.SOmRowID), IFNULL(i.MPMRowID, ''),
           IFNULL(i.MOMRowID, ''), s.RdRowID, IFNULL(i.SODRowID, ''), l.ItemID, IFNULL(i.ColorID, ''), IFNULL(i.SizeID, ''), s.AbcID, IFNULL(i.LotID, ''),
           s.QtyUM1, s.QtyUM2, s.QtyUM3, s.StoreID, s.LocalID, IF(s.IvmAcctID = '', IFNULL(c.IvmAcctID, ''), s.IvmAcctID), 1, s.IdentityID, s.RdRowID,
           IFNULL(i.ViewF3ID, ''), ROW_NUMBER() OVER (ORDER BY s.CreatedDate, s.IdentityID)
      FROM SS_tmpIdentity s
      JOIN SS_tblIdentityList l ON l.IdentityID = s.IdentityID
      LEFT JOIN IM_tblRequireItem i ON i.RowID = s.RdRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = l.ItemID
     WHERE s.SessionID = SessionID AND s.IsPaused = 0;
    CALL IM_spMoveItem_Out('FROM MM_ttGetM q WHERE q.SessionID = ?', SessionID,
        ', IFNULL((SELECT o.OrderID FROM MM_tblOrder o WHERE o.MRowID = q.MOMRowID), '''') AS MOID, IFNULL((SELECT e.DocumentID FROM IM_tblRequireItem r JOIN GA_tblEntry e ON e.MRowID = r.MRowID WHERE r.RowID = q.IRSRowID), '''') AS RSID');
    DROP TEMPORARY TABLE IF EXISTS MM_ttGetM;
END //

CREATE PROCEDURE MM_spMaterialME_GSS(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10))
BEGIN
    CALL MM_spMaterial_GSS(SessionID);
END //

CREATE PROCEDURE MM_spMaterialMI_GSS(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10))
BEGIN
    CALL MM_spMaterial_GSS(SessionID);
END //

-- The scanned labels as the receipt's product lines (MM_spProductF_Load answers them with their order's number, MOID). A label weighed
-- on an order's product line (SS_spIdentityList_Wget: RdRowID the MM_tblOrderF line) keeps that order, its plan and sales order, and
-- takes the line's unit, its quantity in that unit and its price: where that unit is one of the item's, the label's own quantity in it,
-- as the screen's quantity check (QtyUM equal to QtyUM1/QtyUM2) wants.
CREATE PROCEDURE MM_spProductF_GSS(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10))
BEGIN
    DELETE t FROM MM_tmpProductF t WHERE t.SessionID = SessionID;
    INSERT INTO MM_tmpProductF (SessionID, RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, IRSRowID, SODRowID, FItemID, FColorID, FSizeID, AbcID,
           LotID, QtyUM1, QtyUM2, QtyUM3, StoreID, LocalID, IvmAcctID, UMID, QtyUM, CostOM, ViewF3ID, iRow)
    SELECT SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', IF(s.SOmRowID = '', COALESCE(i.SOMRowID, f.SOMRowID, ''), s.SOmRowID),
           COALESCE(i.MPMRowID, f.MPMRowID, ''), COALESCE(i.MOMRowID, f.MRowID, ''), s.RdRowID, COALESCE(i.SODRowID, f.SODRowID, ''), l.ItemID,
           COALESCE(i.ColorID, f.FColorID, ''), COALESCE(i.SizeID, f.FSizeID, ''), s.AbcID, IFNULL(i.LotID, ''),
           s.QtyUM1, s.QtyUM2, s.QtyUM3, s.StoreID, s.LocalID, IF(s.IvmAcctID = '', IFNULL(c.IvmAcctID, ''), s.IvmAcctID), IFNULL(f.UMID, ''),
           CASE f.UMID WHEN c.UMID1 THEN s.QtyUM1 WHEN c.UMID2 THEN s.QtyUM2 WHEN c.UMID3 THEN s.QtyUM3
           ELSE CAST(s.QtyUM1 * IF(IFNULL(f.QtyUM1, 0) = 0, 1, f.QtyUM / f.QtyUM1) AS DECIMAL(18,4)) END, IFNULL(f.CostOM, 0),
           CONCAT(l.ItemID, '|', COALESCE(i.ColorID, f.FColorID, ''), '|', COALESCE(i.SizeID, f.FSizeID, '')),
           ROW_NUMBER() OVER (ORDER BY s.CreatedDate, s.IdentityID)
      FROM SS_tmpIdentity s
      JOIN SS_tblIdentityList l ON l.IdentityID = s.IdentityID
      LEFT JOIN IM_tblRequireItem i ON i.RowID = s.RdRowID
      LEFT JOIN MM_tblOrderF f ON f.RowID = IF(s.RdRowID = '', l.RdRowID, s.RdRowID)
      LEFT JOIN CL_tblItemList c ON c.ItemID = l.ItemID
     WHERE s.SessionID = SessionID AND s.IsPaused = 0;
    CALL MM_spProductF_Load(SessionID, TRUE);
    DELETE t FROM MM_tmpProductF t WHERE t.SessionID = SessionID;
END //

-- What the orders' receipts used of each material beyond what was issued to the orders (issue MRowID left out), to issue now.
CREATE PROCEDURE MM_spMaterialME_GMF(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10), IN MRowID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpGetM;
    CREATE TEMPORARY TABLE MM_tmpGetM AS
    SELECT o.OrderID AS MOID, '' AS RSID, o.OrderDate, o.MRowID AS MOMRowID, '' AS SOMRowID, '' AS MPMRowID, '' AS SODRowID, '' AS AbcID,
           '' AS LotID, '' AS StoreID, u.MItemID AS ItemID, u.MColorID AS ColorID, u.MSizeID AS SizeID,
           CONCAT(u.MItemID, '|', u.MColorID, '|', u.MSizeID) AS ViewM3ID, '' AS ViewF3ID, SUM(u.QtyUM1) AS QtyUM1MF,
           (SELECT IFNULL(SUM(IF(i.IsInput, -i.QtyUM1, i.QtyUM1)), 0) FROM IM_tblEntryItem i
             WHERE i.MOMRowID = o.MRowID AND i.ItemID = u.MItemID AND i.ColorID = u.MColorID AND i.SizeID = u.MSizeID
               AND i.MRowID <> IFNULL(MRowID, '')) AS QtyUM1ME,
           CAST(0 AS DECIMAL(18,4)) AS QtyUM1
      FROM MM_tblProductM u JOIN MM_tblOrder o ON o.MRowID = u.MOMRowID
     WHERE (IFNULL(IsLoad, 0) IN (0, 2) AND o.MRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID))
        OR (IFNULL(IsLoad, 0) = 1 AND (o.OrderID = SessionID OR o.MRowID IN (SELECT z.MOMRowID FROM CZ_tblItemList z WHERE z.SessionID = SessionID)))
     GROUP BY o.OrderID, o.OrderDate, o.MRowID, u.MItemID, u.MColorID, u.MSizeID;
    UPDATE MM_tmpGetM g SET g.QtyUM1 = g.QtyUM1MF - g.QtyUM1ME;
    CALL MM_spMaterial_GetOut(SessionID, IsLoad);
END //

DELIMITER ;

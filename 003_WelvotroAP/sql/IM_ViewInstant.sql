-- AP's stock views over IM's stock lines (013_WelvotroIM/sql/IM_Entry.sql): a document's items with their stock
-- (IM_clsItemInstant, AP_frmItemInstant), the lines that would take stock below zero (IsOverBal1/2/3), lots with their balances
-- (AP_clsLotBal, AP_frmLotBal), a document's lines for item cards (AP_frmItemCard) and a scanned barcode (AP_ucBarcode).

DELIMITER //

-- The lines of the document that SessionID names: staged under it, or saved under it as MRowID (IM's documents, purchase requests),
-- summed by item, colour, size and store, in temporary table IM_ttDoc. A transfer's staged lines (IM_tmpMoveItem) count in the
-- stores its save posts them to (IM_spMove_Post for TransID): out of StoreID1, into StoreID2.
CREATE PROCEDURE IM_spViewInstant_Doc(IN SessionID VARCHAR(20), IN TransID VARCHAR(10))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttDoc;
    CREATE TEMPORARY TABLE IM_ttDoc AS
    SELECT x.ItemID, x.ColorID, x.SizeID, x.StoreID, SUM(x.QtyUM1) AS QtyDoc1, SUM(x.QtyUM2) AS QtyDoc2, SUM(x.QtyUM3) AS QtyDoc3
      FROM (SELECT t.ItemID, t.ColorID, t.SizeID, t.StoreID, t.QtyUM1, t.QtyUM2, t.QtyUM3 FROM IM_tmpEntryItem t WHERE t.SessionID = SessionID AND t.IsDel = 0
            UNION ALL
            SELECT i.ItemID, i.ColorID, i.SizeID, i.StoreID, i.QtyUM1, i.QtyUM2, i.QtyUM3 FROM IM_tblEntryItem i WHERE i.MRowID = SessionID
            UNION ALL
            SELECT r.ItemID, r.ColorID, r.SizeID, r.StoreID, r.QtyUM1, r.QtyUM2, r.QtyUM3 FROM PM_tmpRequestItem r WHERE r.SessionID = SessionID AND r.IsDel = 0
            UNION ALL
            SELECT q.ItemID, q.ColorID, q.SizeID, q.StoreID, q.QtyUM1, q.QtyUM2, q.QtyUM3 FROM PM_tblRequestItem q WHERE q.MRowID = SessionID
            UNION ALL
            SELECT m.ItemID, m.ColorID, m.SizeID, IF(d.IsInput AND (m.StoreID2 <> '' OR TransID NOT IN ('MI', 'OI')), m.StoreID2, m.StoreID1),
                   m.QtyUM1, m.QtyUM2, m.QtyUM3
              FROM IM_tmpMoveItem m JOIN (SELECT 0 AS IsInput UNION ALL SELECT 1) d
                ON (d.IsInput = 0 AND IFNULL(TransID, '') IN ('IT', 'IX', 'ME', 'OE')) OR (d.IsInput = 1 AND IFNULL(TransID, '') IN ('IT', 'IN', 'MI', 'OI'))
             WHERE m.SessionID = SessionID AND m.IsDel = 0) x
     WHERE x.ItemID <> ''
     GROUP BY x.ItemID, x.ColorID, x.SizeID, x.StoreID;
END //

-- The document's items with their stock now (QtyUM1..3; every store when the line names none) and the document's quantities.
CREATE PROCEDURE IM_spViewInstant_Load(IN SessionID VARCHAR(20), IN TransID VARCHAR(10))
BEGIN
    CALL IM_spViewInstant_Doc(SessionID, TransID);
    SELECT d.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, d.ColorID, d.SizeID, d.StoreID, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3, d.QtyDoc1, d.QtyDoc2, d.QtyDoc3,
           IM_fnQtyBal(d.ItemID, d.ColorID, d.SizeID, d.StoreID, '', 1) AS QtyUM1, IM_fnQtyBal(d.ItemID, d.ColorID, d.SizeID, d.StoreID, '', 2) AS QtyUM2,
           IM_fnQtyBal(d.ItemID, d.ColorID, d.SizeID, d.StoreID, '', 3) AS QtyUM3
      FROM IM_ttDoc d LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
     ORDER BY d.ItemID, d.ColorID, d.SizeID, d.StoreID;
END //

-- The document's items with their stock now and what the open orders will bring in or take out: QtyPO what the open purchase orders'
-- lines have still to receive (PI), QtySO what the open sales orders' lines have still to deliver (SI less ST), in the line's store
-- (every store when the line names none). Production (QtyMF, QtyMM) is not counted, and QtyVirt is the stock plus QtyPO less QtySO.
CREATE PROCEDURE IM_spViewVirtual_Load(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN IsPO BOOLEAN, IN IsSO BOOLEAN, IN IsMF BOOLEAN, IN IsMM BOOLEAN)
BEGIN
    CALL IM_spViewInstant_Doc(SessionID, TransID);
    SELECT v.*, v.QtyBal + v.QtyPO - v.QtySO + v.QtyMF - v.QtyMM AS QtyVirt
      FROM (SELECT d.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, d.ColorID, d.SizeID, d.StoreID, IFNULL(c.UMID1, '') AS UMID1,
                   IM_fnQtyBal(d.ItemID, d.ColorID, d.SizeID, d.StoreID, '', 1) AS QtyBal,
                   CAST(IFNULL((SELECT SUM(GREATEST(0, p.QtyUM1 - IFNULL((SELECT SUM(r.QtyUM1) FROM PM_tblReceiveItem r JOIN GA_tblEntry e ON e.MRowID = r.MRowID
                                                                           WHERE r.PODRowID = p.RowID AND e.TransID = 'PI'), 0)))
                                  FROM PM_tblOrderItem p JOIN PM_tblOrder o ON o.MRowID = p.MRowID
                                 WHERE o.iClosed = 0 AND p.ItemID = d.ItemID AND p.ColorID = d.ColorID AND p.SizeID = d.SizeID
                                   AND (d.StoreID = '' OR p.StoreID = d.StoreID)), 0) AS DECIMAL(18,4)) AS QtyPO,
                   CAST(IFNULL((SELECT SUM(GREATEST(0, s.QtyUM1 - IFNULL((SELECT SUM(IF(e.TransID = 'ST', -1, 1) * i.QtyUM1) FROM SM_tblDeliverySub b
                                                                             JOIN SM_tblDeliveryItem i ON i.RowID = b.RowID JOIN GA_tblEntry e ON e.MRowID = i.MRowID
                                                                           WHERE b.SODRowID = s.RowID), 0)))
                                  FROM SM_tblOrderItem s JOIN SM_tblOrder o ON o.MRowID = s.MRowID
                                 WHERE o.iClosed = 0 AND s.ItemID = d.ItemID AND s.ColorID = d.ColorID AND s.SizeID = d.SizeID
                                   AND (d.StoreID = '' OR s.StoreID = d.StoreID)), 0) AS DECIMAL(18,4)) AS QtySO,
                   CAST(0 AS DECIMAL(18,4)) AS QtyMF, CAST(0 AS DECIMAL(18,4)) AS QtyMM
              FROM IM_ttDoc d LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID) v
     ORDER BY v.ItemID, v.ColorID, v.SizeID, v.StoreID;
END //

-- The lines staged under SessionID (a voucher's, an adjustment's lines out, a transfer's out of StoreID1 and, IT and IN, into StoreID2)
-- that take their item's stock (without document MRowID's saved lines) below zero; a receipt (II) takes nothing out.
CREATE PROCEDURE IM_spViewInstant_Get1(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN iData TINYINT)
BEGIN
    SELECT s.* FROM (
        SELECT t.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, t.ColorID, t.SizeID, t.StoreID, IFNULL(c.UMID1, '') AS UMID1,
               IM_fnQtyBal(t.ItemID, t.ColorID, t.SizeID, t.StoreID, MRowID, 1) AS QtyBal, SUM(t.QtyUM1) AS QtyOut,
               IM_fnQtyBal(t.ItemID, t.ColorID, t.SizeID, t.StoreID, MRowID, 1) - SUM(t.QtyUM1) AS QtyEnd
          FROM (SELECT e.SessionID, e.ItemID, e.ColorID, e.SizeID, e.StoreID, e.QtyUM1, e.IsDel FROM IM_tmpEntryItem e
                UNION ALL
                SELECT a.SessionID, a.ItemID, a.ColorID, a.SizeID, a.StoreID, a.QtyUM1, a.IsDel FROM IM_tmpAlterItem a WHERE a.IsImp = 0
                UNION ALL
                SELECT m.SessionID, m.ItemID, m.ColorID, m.SizeID, m.StoreID1, m.QtyUM1, m.IsDel FROM IM_tmpMoveItem m WHERE IFNULL(TransID, '') <> 'IN'
                UNION ALL
                SELECT m.SessionID, m.ItemID, m.ColorID, m.SizeID, m.StoreID2, -m.QtyUM1, m.IsDel FROM IM_tmpMoveItem m WHERE TransID IN ('IT', 'IN')) t
          LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID
         WHERE t.SessionID = SessionID AND t.IsDel = 0 AND IFNULL(TransID, '') <> 'II'
         GROUP BY t.ItemID, c.ItemName1, t.ColorID, t.SizeID, t.StoreID, c.UMID1) s
     WHERE s.QtyEnd < 0;
END //

-- The items whose stock would go below zero if document MRowID (its lines in) were deleted.
CREATE PROCEDURE IM_spViewInstant_Get2(IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN iData TINYINT)
BEGIN
    SELECT s.* FROM (
        SELECT i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, i.StoreID, IFNULL(c.UMID1, '') AS UMID1,
               IM_fnQtyBal(i.ItemID, i.ColorID, i.SizeID, i.StoreID, '', 1) AS QtyBal, SUM(i.QtyUM1) AS QtyOut,
               IM_fnQtyBal(i.ItemID, i.ColorID, i.SizeID, i.StoreID, MRowID, 1) AS QtyEnd
          FROM IM_tblEntryItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
         WHERE i.MRowID = MRowID AND i.IsInput
         GROUP BY i.ItemID, c.ItemName1, i.ColorID, i.SizeID, i.StoreID, c.UMID1) s
     WHERE s.QtyEnd < 0;
END //

-- As Get1 for the lines staged under SessionID, less the stock that hold orders keep (none is kept in the database yet).
CREATE PROCEDURE IM_spViewInstant_Get3(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT s.* FROM (
        SELECT t.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, t.ColorID, t.SizeID, t.StoreID, IFNULL(c.UMID1, '') AS UMID1,
               IM_fnQtyBal(t.ItemID, t.ColorID, t.SizeID, t.StoreID, MRowID, 1) AS QtyBal, CAST(0 AS DECIMAL(18,4)) AS QtyHold,
               SUM(t.QtyUM1) AS QtyOut, IM_fnQtyBal(t.ItemID, t.ColorID, t.SizeID, t.StoreID, MRowID, 1) - SUM(t.QtyUM1) AS QtyEnd
          FROM IM_tmpEntryItem t LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID
         WHERE t.SessionID = SessionID AND t.IsDel = 0
         GROUP BY t.ItemID, c.ItemName1, t.ColorID, t.SizeID, t.StoreID, c.UMID1) s
     WHERE s.QtyEnd < 0;
END //

-- Works out the item's lot balances (by store, stock account, colour, size) from its stock lines into IM_tblLotBal.
CREATE PROCEDURE IM_spViewInstant_Calc3(IN ItemID VARCHAR(50))
BEGIN
    DELETE b FROM IM_tblLotBal b WHERE b.ItemID = ItemID;
    INSERT INTO IM_tblLotBal (ItemID, LotID, StoreID, IvmAcctID, ColorID, SizeID, QtyUM1, QtyUM2, QtyUM3)
    SELECT l.ItemID, l.LotID, l.StoreID, l.IvmAcctID, l.ColorID, l.SizeID, SUM(IF(l.IsInput, 1, -1) * l.QtyUM1),
           SUM(IF(l.IsInput, 1, -1) * l.QtyUM2), SUM(IF(l.IsInput, 1, -1) * l.QtyUM3)
      FROM IM_tblEntryItem l
     WHERE l.ItemID = ItemID AND l.LotID <> ''
     GROUP BY l.ItemID, l.LotID, l.StoreID, l.IvmAcctID, l.ColorID, l.SizeID;
END //

-- The item's open lots with the balances Calc3 worked out (a lot with none shows once with 0) and the item's IsLotSeri.
CREATE PROCEDURE IM_spViewInstant_Lot(IN ItemID VARCHAR(50), IN iData TINYINT)
BEGIN
    SELECT l.LotID, l.LotNo, l.ItemID, l.ObjMfdID, l.MfdDate, l.ExpDate, IFNULL(b.StoreID, '') AS StoreID, IFNULL(b.IvmAcctID, '') AS IvmAcctID,
           IFNULL(b.ColorID, '') AS ColorID, IFNULL(b.SizeID, '') AS SizeID, c.UMID1, IFNULL(b.QtyUM1, 0) AS QtyUM1, c.UMID2,
           IFNULL(b.QtyUM2, 0) AS QtyUM2, c.UMID3, IFNULL(b.QtyUM3, 0) AS QtyUM3, c.IsLotSeri
      FROM CL_tblItemLot l JOIN CL_tblItemList c ON c.ItemID = l.ItemID
      LEFT JOIN IM_tblLotBal b ON b.ItemID = l.ItemID AND b.LotID = l.LotID
     WHERE l.ItemID = ItemID AND l.IsLocked = 0
     ORDER BY l.ExpDate, l.LotNo, b.StoreID;
END //

-- The lines of document MRowID (or those picked under SessionID) of any kind that opens the item cards: stock lines (IM's
-- documents, PI, MF, OF, OT), stock requests (IS, IR), products received with no stock line (services), products ordered (MO, OO),
-- purchase orders (PO), with their document's number, date and kind, in temporary table IM_ttItemCard.
CREATE PROCEDURE IM_spItemCard_Lines(IN MRowID VARCHAR(20), IN SessionID VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttItemCard;
    CREATE TEMPORARY TABLE IM_ttItemCard AS
    SELECT h.DocumentID, h.DocumentDate, h.TransID, l.RowID, l.MRowID, l.ItemID, l.ColorID, l.SizeID, l.LotID, l.StoreID, l.QtyUM1,
           l.QtyUM2, l.Remark1, l.iRow
      FROM (SELECT i.RowID, i.MRowID, i.ItemID, i.ColorID, i.SizeID, i.LotID, i.StoreID, i.QtyUM1, i.QtyUM2, i.Remark1, i.iRow FROM IM_tblEntryItem i
            UNION ALL SELECT r.RowID, r.MRowID, r.ItemID, r.ColorID, r.SizeID, r.LotID, r.StoreID, r.QtyUM1, r.QtyUM2, r.Remark1, r.iRow FROM IM_tblRequireItem r
            UNION ALL SELECT f.RowID, f.MRowID, f.FItemID, f.FColorID, f.FSizeID, f.LotID, f.StoreID, f.QtyUM1, f.QtyUM2, f.Remark1, f.iRow FROM MM_tblProductF f
                       WHERE NOT EXISTS (SELECT 1 FROM IM_tblEntryItem k WHERE k.RowID = f.RowID)
            UNION ALL SELECT f.RowID, f.MRowID, f.FItemID, f.FColorID, f.FSizeID, f.LotID, f.StoreID, f.QtyUM1, f.QtyUM2, f.Remark1, f.iRow FROM MM_tblOrderF f
            UNION ALL SELECT p.RowID, p.MRowID, p.ItemID, p.ColorID, p.SizeID, '', p.StoreID, p.QtyUM1, p.QtyUM2, p.Remark1, p.iRow FROM PM_tblOrderItem p) l
      LEFT JOIN (SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID FROM GA_tblEntry e
                 UNION ALL SELECT o.MRowID, o.OrderID, o.OrderDate, o.TransID FROM MM_tblOrder o
                 UNION ALL SELECT o.MRowID, o.OrderID, o.OrderDate, o.TransID FROM PM_tblOrder o) h ON h.MRowID = l.MRowID
     WHERE l.MRowID = MRowID OR l.RowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID);
END //

-- The lines of document MRowID for its item cards.
CREATE PROCEDURE IM_spItemCard_Get(IN TransID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    CALL IM_spItemCard_Lines(MRowID, NULL);
    SELECT i.RowID, i.MRowID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, i.LotID, IFNULL(l.LotNo, '') AS LotNo,
           i.StoreID, IFNULL(c.UMID1, '') AS UMID1, i.QtyUM1, IFNULL(c.UMID2, '') AS UMID2, i.QtyUM2, i.Remark1, i.iRow
      FROM IM_ttItemCard i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID LEFT JOIN CL_tblItemLot l ON l.LotID = i.LotID
     ORDER BY i.iRow;
    DROP TEMPORARY TABLE IM_ttItemCard;
END //

-- The item cards of the lines picked under SessionID (CZ_tblSelectedList, MRowID = the line), iPrint cards a line, into
-- z<OutputName>_IM_tmpItemCard for the card templates (IBC. and the first letter of the document's kind: I, P, O, M).
CREATE PROCEDURE IM_prtItemCard(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN iPrint INT, IN OutputName VARCHAR(100))
BEGIN
    SET @IM_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_IM_tmpItemCard`');
    SET @IM_sql = CONCAT('DROP TABLE IF EXISTS ', @IM_tbl);
    PREPARE IM_stmt FROM @IM_sql; EXECUTE IM_stmt; DEALLOCATE PREPARE IM_stmt;
    SET @IM_n = GREATEST(IFNULL(iPrint, 1), 1);
    CALL IM_spItemCard_Lines(NULL, SessionID);
    SET @IM_sql = CONCAT('CREATE TABLE ', @IM_tbl, ' AS WITH RECURSIVE n (k) AS (SELECT 1 UNION ALL SELECT k + 1 FROM n WHERE k < ?) ',
        'SELECT n.k AS iCopy, i.DocumentID, i.DocumentDate, i.TransID, i.RowID, i.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, ',
        'i.ColorID, i.SizeID, i.LotID, IFNULL(l.LotNo, '''') AS LotNo, i.StoreID, IFNULL(c.UMID1, '''') AS UMID1, i.QtyUM1, ',
        'IFNULL(c.UMID2, '''') AS UMID2, i.QtyUM2, i.Remark1, i.iRow ',
        'FROM IM_ttItemCard i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID LEFT JOIN CL_tblItemLot l ON l.LotID = i.LotID CROSS JOIN n ',
        'ORDER BY i.iRow, n.k');
    PREPARE IM_stmt FROM @IM_sql; EXECUTE IM_stmt USING @IM_n; DEALLOCATE PREPARE IM_stmt;
    DROP TEMPORARY TABLE IM_ttItemCard;
END //

-- A scanned code: an identity label (SS_tblIdentityList) with its store, place and quantities, else an item barcode (CL_tblItemBar,
-- its pack quantity, or 1) or an item code, in the user's default store for TransID and the branch (AP_tblDefaultStore) or the item's.
CREATE PROCEDURE IM_spViewBarcode_Get(IN Barcode VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    IF EXISTS (SELECT 1 FROM SS_tblIdentityList s WHERE s.IdentityID = Barcode) THEN
        SELECT s.IdentityID, s.StoreID, s.LocalID, s.ViewI3ID, s.ItemID, '' AS ColorID, '' AS SizeID, s.AbcID, s.QtyUM1, s.QtyUM2, s.QtyUM3
          FROM SS_tblIdentityList s WHERE s.IdentityID = Barcode;
    ELSE
        SELECT '' AS IdentityID,
               COALESCE((SELECT d.StoreID FROM AP_tblDefaultStore d WHERE d.UserID = UserID AND d.TransID = TransID AND d.BranchID = BranchID
                          AND d.ItemGrpID = c.ItemGrpID AND d.StoreID <> '' LIMIT 1), c.StoreID) AS StoreID,
               '' AS LocalID, '' AS ViewI3ID, c.ItemID, IFNULL(b.ColorID, '') AS ColorID, IFNULL(b.SizeID, '') AS SizeID, '' AS AbcID,
               IF(IFNULL(b.PackQty, 0) = 0, 1, b.PackQty) AS QtyUM1,
               IF(IFNULL(b.PackQty, 0) = 0, 1, b.PackQty) * IF(c.Factor1 = 0, 1, c.Factor1) AS QtyUM2, CAST(0 AS DECIMAL(18,4)) AS QtyUM3
          FROM CL_tblItemList c LEFT JOIN CL_tblItemBar b ON b.Barcode = Barcode AND b.ItemID = c.ItemID
         WHERE (b.Barcode IS NOT NULL OR c.Barcode = Barcode OR c.ItemID = Barcode) AND c.IsLocked = 0
         ORDER BY (b.Barcode IS NULL), (c.Barcode <> Barcode)
         LIMIT 1;
    END IF;
END //

DELIMITER ;

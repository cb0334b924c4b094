-- The price policies (SPM) applied to the lines a quotation, an order or a note stages under its session (SM_clsQuote, SM_clsOrder,
-- SM_clsDelivery .ItemSPM), and an order line's delivery dates set from another screen (SM_Mod, MM_clsMasterSche).

DELIMITER //

-- The policy unit price of an item on vDate (0 when no policy prices it): of the approved, open policies of the currency for the
-- branch (or not kept to one) whose dates hold vDate and that list the customer or no customer, the price for the line's colour, size
-- and unit (a blank colour or size on the policy fits any) from the largest "quantity from" the line reaches; the more specific and
-- the later policy first.
CREATE FUNCTION SM_fnPriceMatrix(vDate DATE, vBranchID VARCHAR(10), vOrglID VARCHAR(10), vObjectID VARCHAR(50), vItemID VARCHAR(50),
    vColorID VARCHAR(25), vSizeID VARCHAR(25), vUMID VARCHAR(50), vQty DECIMAL(18,4)) RETURNS DECIMAL(18,4)
READS SQL DATA
BEGIN
    RETURN IFNULL((SELECT i.UnitUM FROM SM_tblPriceMatrix p JOIN SM_tblPriceMatrixItem i ON i.MRowID = p.MRowID
         WHERE p.iApp >= 3 AND p.iClosed = 0 AND vDate BETWEEN p.Date1 AND p.Date2 AND p.OrglID = IFNULL(vOrglID, 'VND')
           AND (p.BranchID = IFNULL(vBranchID, '') OR NOT p.IsBranch)
           AND (EXISTS (SELECT 1 FROM SM_tblPriceMatrixObj o WHERE o.MRowID = p.MRowID AND o.ObjectID = vObjectID)
                OR NOT EXISTS (SELECT 1 FROM SM_tblPriceMatrixObj o WHERE o.MRowID = p.MRowID))
           AND i.ItemID = vItemID AND i.ColorID IN ('', IFNULL(vColorID, '')) AND i.SizeID IN ('', IFNULL(vSizeID, ''))
           AND i.UMID IN ('', IFNULL(vUMID, '')) AND i.QtyUM <= IFNULL(vQty, 0)
         ORDER BY (i.ColorID <> '') + (i.SizeID <> '') DESC, i.QtyUM DESC, p.Date1 DESC, i.RowID DESC LIMIT 1), 0);
END //

-- The staged lines that a policy prices take its price; their amounts follow (the base amount at the line's own rate); a line no
-- policy prices keeps its own. Returns the staged lines as the screen's _Load does.
CREATE PROCEDURE SM_spDeliveryItem_SPM(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN `Date` DATE, IN BranchID VARCHAR(10),
    IN OrglID VARCHAR(10), IN ObjectID VARCHAR(50))
BEGIN
    UPDATE SM_tblDeliveryTmp t
       JOIN (SELECT x.RowID, SM_fnPriceMatrix(`Date`, BranchID, OrglID, ObjectID, x.ItemID, x.ColorID, x.SizeID, x.UMID, x.QtyUM) AS Unit,
                    IF(x.OrglAmt = 0, 1, x.BaseAmt / x.OrglAmt) AS Rate
               FROM SM_tblDeliveryTmp x WHERE x.SessionID = SessionID) p ON p.RowID = t.RowID
       SET t.UnitUM = p.Unit, t.OrglAmt = ROUND(t.QtyUM * p.Unit, 2), t.BaseAmt = ROUND(t.QtyUM * p.Unit * p.Rate, 0),
           t.OrglAmtBefVat = ROUND(t.QtyUM * p.Unit, 2) - t.OrglAmtDis, t.BaseAmtBefVat = ROUND(t.QtyUM * p.Unit * p.Rate, 0) - t.BaseAmtDis
     WHERE t.SessionID = SessionID AND p.Unit > 0;
    CALL SM_spDeliveryItem_Load('', TransID, SessionID, TRUE);
END //

CREATE PROCEDURE SM_spOrderItem_SPM(IN SessionID VARCHAR(20), IN `Date` DATE, IN BranchID VARCHAR(10), IN OrglID VARCHAR(10),
    IN ObjectID VARCHAR(50))
BEGIN
    UPDATE SM_tblOrderTmp t
       JOIN (SELECT x.RowID, SM_fnPriceMatrix(`Date`, BranchID, OrglID, ObjectID, x.ItemID, x.ColorID, x.SizeID, x.UMID, x.QtyUM) AS Unit,
                    IF(x.OrglAmt = 0, 1, x.BaseAmt / x.OrglAmt) AS Rate
               FROM SM_tblOrderTmp x WHERE x.SessionID = SessionID) p ON p.RowID = t.RowID
       SET t.UnitUM = p.Unit, t.OrglAmt = ROUND(t.QtyUM * p.Unit, 2), t.BaseAmt = ROUND(t.QtyUM * p.Unit * p.Rate, 0),
           t.OrglAmtBefVat = ROUND(t.QtyUM * p.Unit, 2) - t.OrglAmtDis, t.BaseAmtBefVat = ROUND(t.QtyUM * p.Unit * p.Rate, 0) - t.BaseAmtDis
     WHERE t.SessionID = SessionID AND p.Unit > 0;
    CALL SM_spOrderItem_Load('', SessionID, TRUE);
END //

CREATE PROCEDURE SM_spQuoteItem_SPM(IN SessionID VARCHAR(20), IN `Date` DATE, IN BranchID VARCHAR(10), IN OrglID VARCHAR(10),
    IN ObjectID VARCHAR(50))
BEGIN
    UPDATE SM_tblQuoteTmp t
       JOIN (SELECT x.RowID, SM_fnPriceMatrix(`Date`, BranchID, OrglID, ObjectID, x.ItemID, x.ColorID, x.SizeID, x.UMID, x.QtyUM) AS Unit,
                    IF(x.OrglAmt = 0, 1, x.BaseAmt / x.OrglAmt) AS Rate
               FROM SM_tblQuoteTmp x WHERE x.SessionID = SessionID) p ON p.RowID = t.RowID
       SET t.UnitUM = p.Unit, t.OrglAmt = ROUND(t.QtyUM * p.Unit, 2), t.BaseAmt = ROUND(t.QtyUM * p.Unit * p.Rate, 0),
           t.OrglAmtBefVat = ROUND(t.QtyUM * p.Unit, 2) - t.OrglAmtDis, t.BaseAmtBefVat = ROUND(t.QtyUM * p.Unit * p.Rate, 0) - t.BaseAmtDis
     WHERE t.SessionID = SessionID AND p.Unit > 0;
    CALL SM_spQuoteItem_Load('', SessionID, TRUE);
END //

-- An order line's delivery and latest dates.
CREATE PROCEDURE SM_spOrderItem_Date(IN RowID VARCHAR(20), IN DevDate DATETIME, IN LtdDate DATETIME, IN UserID VARCHAR(20))
BEGIN
    UPDATE SM_tblOrderItem d SET d.DevDate = DevDate, d.LtdDate = LtdDate WHERE d.RowID = RowID;
END //

DELIMITER ;

DELIMITER //

-- The header a note takes from the document it is made from (SM_clsDelivery.ListInfo): the sales order SOID, or else the delivery
-- note SIID (a return's) or the issue requisition RSID (a note's IS, which holds no staff, deliverer nor payment: NULL, the note keeps
-- its own), with the customer, debt, staff, payment, currency and delivery fields.
CREATE PROCEDURE SM_spDelivery_Info(IN SOID VARCHAR(50), IN RSID VARCHAR(50), IN SIID VARCHAR(50))
BEGIN
    SELECT o.ObjectID, o.DebtObjID, o.StaffID, o.DeliverID, o.PaymentID, o.OrglID, o.OrglRate, '' AS DevTruckID, o.DevAddrID, o.DevRemark,
           o.DevShipper, o.DevReceiver, o.DevDriver, o.DevAddr, o.DevTel, FALSE AS IsNoneVat, FALSE AS IsVatCost, o.Memo1, o.Memo2
      FROM SM_tblOrder o WHERE IFNULL(SOID, '') <> '' AND o.OrderID = SOID
    UNION ALL
    SELECT e.ObjectID, s.DebtObjID, s.StaffID, s.DeliverID, s.PaymentID, e.OrglID, e.OrglRate, IFNULL(v.DevTruckID, ''), IFNULL(v.DevAddrID, ''),
           IFNULL(v.DevRemark, ''), IFNULL(v.DevShipper, ''), IFNULL(v.DevReceiver, ''), IFNULL(v.DevDriver, ''), IFNULL(v.DevAddr, ''),
           IFNULL(v.DevTel, ''), s.IsNoneVat, s.IsVatCost, e.Memo1, e.Memo2
      FROM GA_tblEntry e JOIN SM_tblDelivery s ON s.MRowID = e.MRowID
      LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = ''
     WHERE IFNULL(SOID, '') = '' AND IFNULL(SIID, '') <> '' AND e.DocumentID = SIID AND e.TransID = 'SI'
    UNION ALL
    SELECT e.ObjectID, e.ObjectID, NULL, NULL, NULL, e.OrglID, e.OrglRate, r.DevTruckID, r.DevAddrID, r.DevRemark, r.DevShipper,
           r.DevReceiver, r.DevDriver, r.DevAddr, '', FALSE, FALSE, e.Memo1, e.Memo2
      FROM GA_tblEntry e JOIN IM_tblRequire r ON r.MRowID = e.MRowID
     WHERE IFNULL(SOID, '') = '' AND IFNULL(SIID, '') = '' AND IFNULL(RSID, '') <> '' AND e.DocumentID = RSID AND e.TransID = 'IS';
END //

DELIMITER ;

DELIMITER //

-- The order lines a note may take (SM_frmDeliveryGSO, SM_clsDelivery.ItemSO_Get), with what is left to deliver of each (its quantity
-- less the saved notes' lines that carry it): IsLoad 0, every line of the orders picked under SessionID (CZ_tblSelectedList); IsLoad
-- 1, the lines ticked under SessionID (CZ_tblItemList mRowID/dRowID), or those left of the order whose number the screen typed and
-- passes as SessionID, as new note lines, priced as on the order. The screen takes the
-- first line's order, requisition and note numbers (SOID, RSID, SIID) into its boxes and reads the lines' flags (IsScale...).
CREATE PROCEDURE SM_spDeliveryItem_GSO(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, o.MRowID AS SOMRowID, o.RowID AS SODRowID, s.OrderID AS SOID,
           s.OrderDate AS SODate, '' AS IRSRowID, '' AS SIMRowID, o.ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           IFNULL(c.ItemName1, '') AS CellHint, IFNULL(c.iItem, 0) AS iItem, o.ColorID, o.SizeID, o.AbcID, '' AS LotID, o.UMID,
           IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3, IFNULL(c.Factor, 1) AS Factor,
           IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.iDecUM, 0) AS iDecUM, IFNULL(c.iDecUM1, 0) AS iDecUM1,
           IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.iDecUM3, 0) AS iDecUM3, o.QtyUM AS SOQtyUM, q.QtyLeft AS QtyUM,
           IF(o.QtyUM = 0, 0, o.QtyUM1 * q.QtyLeft / o.QtyUM) AS QtyUM1, IF(o.QtyUM = 0, 0, o.QtyUM2 * q.QtyLeft / o.QtyUM) AS QtyUM2,
           IF(o.QtyUM = 0, 0, o.QtyUM3 * q.QtyLeft / o.QtyUM) AS QtyUM3, o.UnitUM,
           ROUND(o.UnitUM * q.QtyLeft, 2) AS OrglAmt, ROUND(o.UnitUM * q.QtyLeft * s.OrglRate, 0) AS BaseAmt, o.PercentDis,
           0 AS OrglAmtDis, 0 AS BaseAmtDis, ROUND(o.UnitUM * q.QtyLeft, 2) AS OrglAmtBefVat, ROUND(o.UnitUM * q.QtyLeft * s.OrglRate, 0) AS BaseAmtBefVat,
           o.VatID, 0 AS OrglAmtVat, 0 AS BaseAmtVat, IF(o.StoreID = '', IFNULL(c.StoreID, ''), o.StoreID) AS StoreID, '' AS LocalID,
           IFNULL(c.IvmAcctID, '') AS IvmAcctID, IFNULL(c.OffAcctID, '') AS OffAcctID, IFNULL(c.SaleAcctID, '') AS SaleAcctID,
           '' AS DisAcctID, '' AS ProjID, 0 AS CostUM1, 0 AS CostUM2, 0 AS CostAmt, o.SignalID, '' AS IdentityID, '' AS RdRowID,
           o.Remark1, o.Remark2, o.Label, 0 AS iRow, '' AS RSID, '' AS SIID, 0 AS IsScale, 0 AS IsFixed, 0 AS IsGift,
           ROUND(o.UnitUM * q.QtyLeft, 2) AS OrglAmtAftVat, ROUND(o.UnitUM * q.QtyLeft * s.OrglRate, 0) AS BaseAmtAftVat
      FROM SM_tblOrderItem o JOIN SM_tblOrder s ON s.MRowID = o.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = o.ItemID
      JOIN (SELECT x.RowID, x.QtyUM - IFNULL((SELECT SUM(d.QtyUM) FROM SM_tblDeliverySub b JOIN SM_tblDeliveryItem d ON d.RowID = b.RowID
                                               WHERE b.SODRowID = x.RowID), 0) AS QtyLeft FROM SM_tblOrderItem x) q ON q.RowID = o.RowID
     WHERE IF(IFNULL(IsLoad, 0),
              EXISTS (SELECT 1 FROM CZ_tblItemList t WHERE t.SessionID = SessionID AND t.mRowID = o.MRowID AND t.dRowID = o.RowID)
              OR (s.OrderID = SessionID AND q.QtyLeft > 0),
              EXISTS (SELECT 1 FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID AND l.MRowID = o.MRowID) AND q.QtyLeft > 0)
     ORDER BY s.OrderDate, s.OrderID, o.iRow;
END //

-- The delivery note lines a return may take (SM_frmReturn), with what is left to return of each (its quantity less the saved returns'
-- lines that carry it) at the note's cost (its stock line's, which the costing run sets): IsLoad 0, every line of the notes picked
-- under SessionID; IsLoad 1, the lines ticked under SessionID, or those left of the note whose number the screen typed and passes as
-- SessionID. The return takes the first line's order, requisition and note numbers (SOID, RSID, SIID) into its boxes and reads the
-- lines' flags.
CREATE PROCEDURE SM_spDeliveryItem_GSI(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, IFNULL(b.SOMRowID, '') AS SOMRowID, IFNULL(b.SODRowID, '') AS SODRowID,
           d.MRowID AS SIMRowID, d.RowID AS SIDRowID, e.DocumentID AS SIID, e.DocumentDate AS SIDate, '' AS IRSRowID, d.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemName1, '') AS CellHint, IFNULL(c.iItem, 0) AS iItem, d.ColorID, d.SizeID,
           d.AbcID, d.LotID, d.UMID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3,
           IFNULL(c.Factor, 1) AS Factor, IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.iDecUM, 0) AS iDecUM, IFNULL(c.iDecUM1, 0) AS iDecUM1,
           IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.iDecUM3, 0) AS iDecUM3, d.QtyUM AS SIQtyUM,
           q.QtyLeft AS QtyUM, IF(d.QtyUM = 0, 0, d.QtyUM1 * q.QtyLeft / d.QtyUM) AS QtyUM1, IF(d.QtyUM = 0, 0, d.QtyUM2 * q.QtyLeft / d.QtyUM) AS QtyUM2,
           IF(d.QtyUM = 0, 0, d.QtyUM3 * q.QtyLeft / d.QtyUM) AS QtyUM3, d.UnitUM, ROUND(d.UnitUM * q.QtyLeft, 2) AS OrglAmt,
           ROUND(d.UnitUM * q.QtyLeft * e.OrglRate, 0) AS BaseAmt, d.PercentDis, 0 AS OrglAmtDis, 0 AS BaseAmtDis,
           ROUND(d.UnitUM * q.QtyLeft, 2) AS OrglAmtBefVat, ROUND(d.UnitUM * q.QtyLeft * e.OrglRate, 0) AS BaseAmtBefVat, d.VatID,
           0 AS OrglAmtVat, 0 AS BaseAmtVat, d.StoreID, d.LocalID, d.IvmAcctID, d.OffAcctID, d.SaleAcctID, d.DisAcctID, d.ProjID, d.SignalID,
           IF(d.QtyUM1 = 0, d.CostUM1, IFNULL(k.CostAmt, d.CostAmt) / d.QtyUM1) AS CostUM1, d.CostUM2,
           IF(d.QtyUM = 0, 0, IFNULL(k.CostAmt, d.CostAmt) * q.QtyLeft / d.QtyUM) AS CostAmt, IFNULL(b.Remark1, '') AS Remark1, IFNULL(b.Remark2, '') AS Remark2, 0 AS iRow,
           IFNULL((SELECT so.OrderID FROM SM_tblOrder so WHERE so.MRowID = b.SOMRowID), '') AS SOID, '' AS RSID,
           CAST(d.IsScale AS SIGNED) AS IsScale, CAST(d.IsFixed AS SIGNED) AS IsFixed, CAST(d.IsGift AS SIGNED) AS IsGift,
           ROUND(d.UnitUM * q.QtyLeft, 2) AS OrglAmtAftVat, ROUND(d.UnitUM * q.QtyLeft * e.OrglRate, 0) AS BaseAmtAftVat
      FROM SM_tblDeliveryItem d JOIN GA_tblEntry e ON e.MRowID = d.MRowID AND e.TransID = 'SI'
      LEFT JOIN SM_tblDeliverySub b ON b.RowID = d.RowID LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
      LEFT JOIN IM_tblEntryItem k ON k.RowID = d.RowID
      JOIN (SELECT x.RowID, x.QtyUM - IFNULL((SELECT SUM(r.QtyUM) FROM SM_tblDeliverySub rb JOIN SM_tblDeliveryItem r ON r.RowID = rb.RowID
                                               JOIN GA_tblEntry re ON re.MRowID = r.MRowID AND re.TransID = 'ST'
                                              WHERE rb.SIMRowID = x.MRowID AND rb.SODRowID = IFNULL(xb.SODRowID, '') AND r.ItemID = x.ItemID), 0) AS QtyLeft
              FROM SM_tblDeliveryItem x LEFT JOIN SM_tblDeliverySub xb ON xb.RowID = x.RowID) q ON q.RowID = d.RowID
     WHERE IF(IFNULL(IsLoad, 0),
              EXISTS (SELECT 1 FROM CZ_tblItemList t WHERE t.SessionID = SessionID AND t.mRowID = d.MRowID AND t.dRowID = d.RowID)
              OR (e.DocumentID = SessionID AND q.QtyLeft > 0),
              EXISTS (SELECT 1 FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID AND l.MRowID = d.MRowID) AND q.QtyLeft > 0)
     ORDER BY e.DocumentDate, e.DocumentID, d.iRow;
END //

DELIMITER ;

DELIMITER //

-- An order's or a quotation's delivery address picked from the customer's addresses (DevAddrID: the receiver, address and phone, and on an
-- order the customer's remark, come with it), or else its signer (ObjSignID, one of CL_tblObjectSigner's).
CREATE PROCEDURE SM_spOrder_Set(IN MRowID VARCHAR(20), IN DevAddrID VARCHAR(50), IN ObjSignID VARCHAR(20))
BEGIN
    IF IFNULL(DevAddrID, '') <> '' THEN
        UPDATE SM_tblOrder o LEFT JOIN CL_tblObjectAddr a ON a.MRowID = DevAddrID LEFT JOIN CL_tblObjectList c ON c.ObjectID = a.ObjectID
           SET o.DevAddrID = DevAddrID, o.DevReceiver = IFNULL(a.Name, o.DevReceiver), o.DevAddr = IFNULL(a.Addr, o.DevAddr),
               o.DevTel = IFNULL(a.Tel, o.DevTel), o.DevRemark = IFNULL(c.Remark, o.DevRemark)
         WHERE o.MRowID = MRowID;
    ELSE
        UPDATE SM_tblOrder o SET o.ObjSignID = IFNULL(ObjSignID, '') WHERE o.MRowID = MRowID;
    END IF;
END //

CREATE PROCEDURE SM_spQuote_Set(IN MRowID VARCHAR(20), IN DevAddrID VARCHAR(50), IN ObjSignID VARCHAR(20))
BEGIN
    IF IFNULL(DevAddrID, '') <> '' THEN
        UPDATE SM_tblQuote q LEFT JOIN CL_tblObjectAddr a ON a.MRowID = DevAddrID
           SET q.DevAddrID = DevAddrID, q.DevReceiver = IFNULL(a.Name, q.DevReceiver), q.DevAddr = IFNULL(a.Addr, q.DevAddr),
               q.DevTel = IFNULL(a.Tel, q.DevTel)
         WHERE q.MRowID = MRowID;
    ELSE
        UPDATE SM_tblQuote q SET q.ObjSignID = IFNULL(ObjSignID, '') WHERE q.MRowID = MRowID;
    END IF;
END //

DELIMITER ;

DELIMITER //

-- The quotation lines (GSQ) or order lines (GSO) an order may take (SM_frmOrderGSO): IsLoad 0, every line of the documents picked
-- under SessionID (CZ_tblSelectedList); IsLoad 1, the lines ticked under SessionID (CZ_tblItemList mRowID/dRowID), or those of the
-- document whose number the screen typed and passes as SessionID, as new order lines.
CREATE PROCEDURE SM_spOrderItem_GSQ(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, '' AS SOMRowID, d.MRowID AS SQMRowID, '' AS SODRowID,
           d.RowID AS SQDRowID, q.QuoteID AS SQID, q.QuoteDate AS SQDate, d.DevDate, NULL AS LtdDate, d.StoreID, d.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemName1, '') AS CellHint, IFNULL(c.iItem, 0) AS iItem, d.ColorID, d.SizeID,
           d.AbcID, d.UMID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3,
           IFNULL(c.Factor, 1) AS Factor, IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.iDecUM, 0) AS iDecUM,
           IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.iDecUM3, 0) AS iDecUM3, d.QtyUM, d.QtyUM1, d.QtyUM2,
           d.QtyUM3, d.UnitUM, d.OrglAmt, d.BaseAmt, d.PercentDis, d.OrglAmtDis, d.BaseAmtDis, d.OrglAmtBefVat, d.BaseAmtBefVat, d.VatID,
           d.OrglAmtVat, d.BaseAmtVat, d.OrglAmtBefVat + d.OrglAmtVat AS OrglAmtAftVat, d.BaseAmtBefVat + d.BaseAmtVat AS BaseAmtAftVat,
           d.Margin1, d.Margin2, d.Remark1, d.Remark2, d.SignalID, FALSE AS IsReserve, d.Label, 0 AS iRow
      FROM SM_tblQuoteItem d JOIN SM_tblQuote q ON q.MRowID = d.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
     WHERE IF(IFNULL(IsLoad, 0),
              EXISTS (SELECT 1 FROM CZ_tblItemList t WHERE t.SessionID = SessionID AND t.mRowID = d.MRowID AND t.dRowID = d.RowID) OR q.QuoteID = SessionID,
              EXISTS (SELECT 1 FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID AND l.MRowID = d.MRowID))
     ORDER BY q.QuoteDate, q.QuoteID, d.iRow;
END //

CREATE PROCEDURE SM_spOrderItem_GSO(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, d.MRowID AS SOMRowID, '' AS SQMRowID, d.RowID AS SODRowID,
           '' AS SQDRowID, o.OrderID AS SOID, o.OrderDate AS SODate, d.DevDate, d.LtdDate, d.StoreID, d.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemName1, '') AS CellHint, IFNULL(c.iItem, 0) AS iItem, d.ColorID, d.SizeID,
           d.AbcID, d.UMID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3,
           IFNULL(c.Factor, 1) AS Factor, IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.iDecUM, 0) AS iDecUM,
           IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.iDecUM3, 0) AS iDecUM3, d.QtyUM, d.QtyUM1, d.QtyUM2,
           d.QtyUM3, d.UnitUM, d.OrglAmt, d.BaseAmt, d.PercentDis, d.OrglAmtDis, d.BaseAmtDis, d.OrglAmtBefVat, d.BaseAmtBefVat, d.VatID,
           d.OrglAmtVat, d.BaseAmtVat, d.OrglAmtBefVat + d.OrglAmtVat AS OrglAmtAftVat, d.BaseAmtBefVat + d.BaseAmtVat AS BaseAmtAftVat,
           d.Margin1, d.Margin2, d.Remark1, d.Remark2, d.SignalID, d.IsReserve <> 0 AS IsReserve, d.Label, 0 AS iRow
      FROM SM_tblOrderItem d JOIN SM_tblOrder o ON o.MRowID = d.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
     WHERE IF(IFNULL(IsLoad, 0),
              EXISTS (SELECT 1 FROM CZ_tblItemList t WHERE t.SessionID = SessionID AND t.mRowID = d.MRowID AND t.dRowID = d.RowID) OR o.OrderID = SessionID,
              EXISTS (SELECT 1 FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID AND l.MRowID = d.MRowID))
     ORDER BY o.OrderDate, o.OrderID, d.iRow;
END //

-- The commissions of the quotations (an order's, GSQ) or orders (a note's, GSO; ComType is the screen's commission kind, not kept
-- apart here) or notes (a return's, GSI) picked under SessionID, as the commission grids load them.
CREATE PROCEDURE SM_spOrderCom_GSQ(IN SessionID VARCHAR(20))
BEGIN
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, c.ReceiverID, IFNULL(o.ObjectName1, '') AS ReceiverName, c.ItemID,
           c.QtyUM1, c.QtyUM2, c.UnitCom1, c.UnitCom2, c.PerCom, c.BaseAmt, c.ComAmt
      FROM SM_tblQuoteCom c LEFT JOIN CL_tblObjectList o ON o.ObjectID = c.ReceiverID
     WHERE EXISTS (SELECT 1 FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID AND l.MRowID = c.MRowID);
END //

CREATE PROCEDURE SM_spDeliveryCom_GSO(IN SessionID VARCHAR(20), IN ComType TINYINT)
BEGIN
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, c.ReceiverID, IFNULL(o.ObjectName1, '') AS ReceiverName, c.ItemID,
           c.QtyUM1, c.QtyUM2, c.UnitCom1, c.UnitCom2, c.PerCom, c.BaseAmt, c.ComAmt
      FROM SM_tblOrderCom c LEFT JOIN CL_tblObjectList o ON o.ObjectID = c.ReceiverID
     WHERE EXISTS (SELECT 1 FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID AND l.MRowID = c.MRowID);
END //

CREATE PROCEDURE SM_spDeliveryCom_GSI(IN SessionID VARCHAR(20))
BEGIN
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, c.ReceiverID, IFNULL(o.ObjectName1, '') AS ReceiverName, c.ItemID,
           c.QtyUM1, c.QtyUM2, c.UnitCom1, c.UnitCom2, c.PerCom, c.BaseAmt, c.ComAmt
      FROM SM_tblDeliveryCom c LEFT JOIN CL_tblObjectList o ON o.ObjectID = c.ReceiverID
     WHERE EXISTS (SELECT 1 FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID AND l.MRowID = c.MRowID);
END //

DELIMITER ;

-- The requisition lines a note (IS, SM_frmDeliveryGIS) or a return (IR) may take, with what is left of each in the base unit (its
-- quantity less the notes' lines that carry it), priced as on the order line it came from (the requisition's project, the order line's
-- signal; the other fields of a note's line as SM_spDeliveryItem_GSO gives them): IsLoad 0, every line of the
-- requisitions picked under SessionID; IsLoad 1, the lines ticked under SessionID, or those left of the requisition whose number
-- the screen typed and passes as SessionID. The picker keeps a ticked line by its
-- requisition's row, line and number under the source's prefix (ISMRowID, ISDRowID, ISID or IR...).

DELIMITER //

CREATE PROCEDURE SM_spDeliveryItem_GRS(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, i.SOMRowID, i.SODRowID, IFNULL(s.OrderID, '') AS SOID,
           e.DocumentID AS RSID, e.DocumentDate AS RSDate, i.RowID AS IRSRowID, '' AS SIMRowID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           IFNULL(c.ItemName1, '') AS CellHint, IFNULL(c.iItem, 0) AS iItem, i.ColorID, i.SizeID, i.AbcID, i.LotID,
           IFNULL(c.UMID1, '') AS UMID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3,
           IFNULL(c.Factor, 1) AS Factor, IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.iDecUM, 0) AS iDecUM,
           IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.iDecUM3, 0) AS iDecUM3, q.QtyLeft AS QtyUM,
           q.QtyLeft AS QtyUM1, 0 AS QtyUM2, 0 AS QtyUM3, q.Unit AS UnitUM, ROUND(q.Unit * q.QtyLeft, 2) AS OrglAmt,
           ROUND(q.Unit * q.QtyLeft * IFNULL(s.OrglRate, 1), 0) AS BaseAmt, 0 AS PercentDis, 0 AS OrglAmtDis, 0 AS BaseAmtDis,
           ROUND(q.Unit * q.QtyLeft, 2) AS OrglAmtBefVat, ROUND(q.Unit * q.QtyLeft * IFNULL(s.OrglRate, 1), 0) AS BaseAmtBefVat,
           IFNULL(o.VatID, '') AS VatID, 0 AS OrglAmtVat, 0 AS BaseAmtVat, IF(i.StoreID = '', IFNULL(c.StoreID, ''), i.StoreID) AS StoreID,
           i.LocalID, IFNULL(c.IvmAcctID, '') AS IvmAcctID, IFNULL(c.OffAcctID, '') AS OffAcctID, IFNULL(c.SaleAcctID, '') AS SaleAcctID,
           '' AS DisAcctID, e.ProjID, IFNULL(o.SignalID, '') AS SignalID, 0 AS CostUM1, 0 AS CostUM2, 0 AS CostAmt, '' AS IdentityID,
           '' AS RdRowID, i.Remark1, i.Remark2, '' AS Label, 0 AS iRow, i.MRowID AS ISMRowID, i.RowID AS ISDRowID, e.DocumentID AS ISID, i.MRowID AS IRMRowID,
           i.RowID AS IRDRowID, e.DocumentID AS IRID, '' AS SIID, 0 AS IsScale,
           0 AS IsFixed, 0 AS IsGift, ROUND(q.Unit * q.QtyLeft, 2) AS OrglAmtAftVat,
           ROUND(q.Unit * q.QtyLeft * IFNULL(s.OrglRate, 1), 0) AS BaseAmtAftVat
      FROM IM_tblRequireItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
      LEFT JOIN SM_tblOrderItem o ON o.RowID = i.SODRowID LEFT JOIN SM_tblOrder s ON s.MRowID = i.SOMRowID
      JOIN (SELECT x.RowID, IFNULL((SELECT IF(y.QtyUM1 = 0, y.UnitUM, y.OrglAmt / y.QtyUM1) FROM SM_tblOrderItem y WHERE y.RowID = x.SODRowID), 0) AS Unit,
                   x.QtyUM1 - IFNULL((SELECT SUM(d.QtyUM1) FROM SM_tblDeliverySub b JOIN SM_tblDeliveryItem d ON d.RowID = b.RowID
                                      WHERE b.IRSRowID = x.RowID), 0) AS QtyLeft FROM IM_tblRequireItem x) q ON q.RowID = i.RowID
     WHERE e.TransID = TransID AND IF(IFNULL(IsLoad, 0),
              EXISTS (SELECT 1 FROM CZ_tblItemList t WHERE t.SessionID = SessionID AND t.mRowID = i.MRowID AND t.dRowID = i.RowID)
              OR (e.DocumentID = SessionID AND q.QtyLeft > 0),
              EXISTS (SELECT 1 FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID AND l.MRowID = i.MRowID) AND q.QtyLeft > 0)
     ORDER BY e.DocumentDate, e.DocumentID, i.iRow;
END //

CREATE PROCEDURE SM_spDeliveryItem_GIS(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    CALL SM_spDeliveryItem_GRS(SessionID, 'IS', IsLoad);
END //

CREATE PROCEDURE SM_spDeliveryItem_GIR(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    CALL SM_spDeliveryItem_GRS(SessionID, 'IR', IsLoad);
END //

DELIMITER ;

-- The labels scanned under SessionID (SS_frmIdentityRget: SS_tmpIdentity) as a note's or return's new lines (TransIV SI or ST): a line
-- a label, its item, store, place and weighed quantities in the base unit, priced as on the order line the label was made for.
DELIMITER //

CREATE PROCEDURE SM_spDeliveryItem_GSS(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10))
BEGIN
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, IFNULL(s.MRowID, t.SOmRowID) AS SOMRowID, l.SORowID AS SODRowID,
           IFNULL(s.OrderID, '') AS SOID, '' AS RSID, '' AS IRSRowID, '' AS SIMRowID, l.ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           IFNULL(c.ItemName1, '') AS CellHint, IFNULL(c.iItem, 0) AS iItem, '' AS ColorID, '' AS SizeID, t.AbcID, '' AS LotID,
           IFNULL(c.UMID1, '') AS UMID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3,
           IFNULL(c.Factor, 1) AS Factor, IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, t.QtyUM1 AS QtyUM, t.QtyUM1,
           t.QtyUM2, t.QtyUM3, IFNULL(o.UnitUM, 0) AS UnitUM, ROUND(IFNULL(o.UnitUM, 0) * t.QtyUM1, 2) AS OrglAmt,
           ROUND(IFNULL(o.UnitUM, 0) * t.QtyUM1 * IFNULL(s.OrglRate, 1), 0) AS BaseAmt, 0 AS PercentDis, 0 AS OrglAmtDis, 0 AS BaseAmtDis,
           ROUND(IFNULL(o.UnitUM, 0) * t.QtyUM1, 2) AS OrglAmtBefVat, ROUND(IFNULL(o.UnitUM, 0) * t.QtyUM1 * IFNULL(s.OrglRate, 1), 0) AS BaseAmtBefVat,
           IFNULL(o.VatID, IFNULL(c.VatID2, '')) AS VatID, 0 AS OrglAmtVat, 0 AS BaseAmtVat, IF(t.StoreID = '', IFNULL(c.StoreID, ''), t.StoreID) AS StoreID,
           t.LocalID, IF(t.IvmAcctID = '', IFNULL(c.IvmAcctID, ''), t.IvmAcctID) AS IvmAcctID, IFNULL(c.OffAcctID, '') AS OffAcctID,
           IFNULL(c.SaleAcctID, '') AS SaleAcctID, t.IdentityID, t.RdRowID, 1 AS IsScale, '' AS Remark1, '' AS Remark2,
           ROW_NUMBER() OVER (ORDER BY t.CreatedDate, t.IdentityID) AS iRow
      FROM SS_tmpIdentity t JOIN SS_tblIdentityList l ON l.IdentityID = t.IdentityID LEFT JOIN CL_tblItemList c ON c.ItemID = l.ItemID
      LEFT JOIN SM_tblOrderItem o ON o.RowID = l.SORowID LEFT JOIN SM_tblOrder s ON s.MRowID = IF(t.SOmRowID = '', o.MRowID, t.SOmRowID)
     WHERE t.SessionID = SessionID
     ORDER BY t.CreatedDate, t.IdentityID;
END //

DELIMITER ;

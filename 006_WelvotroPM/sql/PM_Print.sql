-- PM's printed documents: the orders (PM_prtOrder: PO1, PO2), requests (PM_prtRequest: PR1-3), receipts and returns
-- (PM_prtReceive: PI1, PI2, PT1, PT2), price comparisons (PM_prtCompare: PC1, PC2) picked under SessionID (CZ_tblSelectedList,
-- Func.ListPrt) and price lists (PM_prtPriceMatrix: PP), one row a line with its header, kept as z<OutputName>_PM_tmp<Name>, which the
-- templates read (rows/PM_Print.sql).

DELIMITER //

CREATE PROCEDURE PM_spPrintKeep(IN OutputName VARCHAR(100), IN Name VARCHAR(50))
BEGIN
    SET @PM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_', Name), '`', '``'), '`');
    SET @PM_sql = CONCAT('DROP TABLE IF EXISTS ', @PM_tbl);
    PREPARE PM_stmt FROM @PM_sql; EXECUTE PM_stmt; DEALLOCATE PREPARE PM_stmt;
    SET @PM_sql = CONCAT('CREATE TABLE ', @PM_tbl, ' AS SELECT * FROM PM_ttPrint');
    PREPARE PM_stmt FROM @PM_sql; EXECUTE PM_stmt; DEALLOCATE PREPARE PM_stmt;
    DROP TEMPORARY TABLE IF EXISTS PM_ttPrint;
END //

-- SignID: the signer named under the order.
CREATE PROCEDURE PM_prtOrder(IN SessionID VARCHAR(20), IN SignID VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_ttPrint;
    CREATE TEMPORARY TABLE PM_ttPrint AS
    SELECT r.MRowID, r.OrderID, r.OrderDate, r.BranchID, r.Memo1, r.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           IFNULL(o.Address1, '') AS Address1, IFNULL(o.TaxCode, '') AS TaxCode, r.PaymentID, r.QuotationNo, r.ContractNo, r.DevAddr,
           r.OrglID, r.OrglRate, IFNULL(SignID, '') AS SignID, d.iRow, d.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, d.UMID, d.QtyUM,
           d.CostUM, d.OrglAmt, d.OrglAmtDis, d.OrglAmtBefVat, d.VatID, d.OrglAmtVat, d.OrglAmtBefVat + d.OrglAmtVat AS OrglAmtAftVat,
           d.DevDate, d.Remark1, r.CreatorID
      FROM PM_tblOrder r JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = r.MRowID
      JOIN PM_tblOrderItem d ON d.MRowID = r.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.ObjectID LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     WHERE d.ItemID <> ''
     ORDER BY r.OrderDate, r.OrderID, d.iRow;
    CALL PM_spPrintKeep(OutputName, 'PM_tmpOrder');
END //

-- iReport 1: the lines alone; 2: with the item's stock now (QtyStock); 3: with that stock and what the orders still have to receive
-- of it (their lines less the receipts that took them).
CREATE PROCEDURE PM_prtRequest(IN SessionID VARCHAR(20), IN iReport TINYINT, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_ttPrint;
    CREATE TEMPORARY TABLE PM_ttPrint AS
    SELECT r.MRowID, r.RequestID, r.RequestDate, r.BranchID, r.Memo1, r.DepartID, IFNULL(p.ObjectName1, '') AS DepartName,
           r.StaffID, IFNULL(f.ObjectName1, '') AS StaffName, r.DevRequirer, d.iRow, d.ItemID, IFNULL(i.ItemName1, '') AS ItemName1,
           IFNULL(i.UMID1, '') AS UMID1, d.QtyUM1, d.DevDate, d.StoreID, d.Remark1,
           CASE WHEN IFNULL(iReport, 1) < 2 THEN 0 ELSE IM_fnQtyBal(d.ItemID, d.ColorID, d.SizeID, '', '', 1) END
           + CASE WHEN IFNULL(iReport, 1) < 3 THEN 0
                  ELSE IFNULL((SELECT SUM(b.QtyUM1 - IFNULL((SELECT SUM(c.QtyUM1) FROM PM_tblReceiveItem c WHERE c.PODRowID = b.RowID), 0))
                                 FROM PM_tblOrderItem b JOIN PM_tblOrder a ON a.MRowID = b.MRowID
                                WHERE a.iClosed = 0 AND b.ItemID = d.ItemID AND b.ColorID = d.ColorID AND b.SizeID = d.SizeID), 0) END AS QtyStock,
           IFNULL(iReport, 1) AS iReport, r.CreatorID
      FROM PM_tblRequest r JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = r.MRowID
      JOIN PM_tblRequestItem d ON d.MRowID = r.MRowID
      LEFT JOIN CL_tblObjectList p ON p.ObjectID = r.DepartID LEFT JOIN CL_tblObjectList f ON f.ObjectID = r.StaffID
      LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     WHERE d.ItemID <> ''
     ORDER BY r.RequestDate, r.RequestID, d.iRow;
    CALL PM_spPrintKeep(OutputName, 'PM_tmpRequest');
END //

-- The receipts or returns with their lines; IsAmount 0 (the stock receipt or issue) leaves the amounts out.
CREATE PROCEDURE PM_prtReceive(IN IsAmount BOOLEAN, IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_ttPrint;
    CREATE TEMPORARY TABLE PM_ttPrint AS
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.BranchID, e.Memo1, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           IFNULL(o.Address1, '') AS Address1, IFNULL(h.StaffID, '') AS StaffID, IFNULL(f.ObjectName1, '') AS StaffName,
           IFNULL(h.DebtAcctID, '') AS DebtAcctID, e.OrglID, e.OrglRate, d.iRow, d.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, d.UMID,
           d.StoreID, IFNULL(k.StoreName1, '') AS StoreName1, d.IvmAcctID, d.QtyUM,
           IF(IsAmount, d.CostUM, 0) AS CostUM, IF(IsAmount, d.BaseAmt, 0) AS BaseAmt, IF(IsAmount, d.BaseAmtDis, 0) AS BaseAmtDis,
           IF(IsAmount, d.BaseAmtBefVat, 0) AS BaseAmtBefVat, IF(IsAmount, d.BaseAmtVat, 0) AS BaseAmtVat,
           IF(IsAmount, d.BaseAmtBefVat + d.BaseAmtVat, 0) AS BaseAmtAftVat, d.Remark1, e.CreatorID
      FROM GA_tblEntry e JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = e.MRowID
      JOIN PM_tblReceiveItem d ON d.MRowID = e.MRowID LEFT JOIN PM_tblReceive h ON h.MRowID = e.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID LEFT JOIN CL_tblObjectList f ON f.ObjectID = h.StaffID
      LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID LEFT JOIN CL_tblStoreList k ON k.StoreID = d.StoreID
     WHERE d.ItemID <> ''
     ORDER BY e.DocumentDate, e.DocumentID, d.iRow;
    CALL PM_spPrintKeep(OutputName, 'PM_tmpReceive');
END //

-- The comparisons' lines with the three vendors' quotes side by side and the one chosen (PM_tmpCompare); iReport 2 adds the quotes
-- one a row, vendor by vendor (PM_tmpCompareQuote).
CREATE PROCEDURE PM_prtCompare(IN SessionID VARCHAR(20), IN iReport TINYINT, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_ttPrint;
    CREATE TEMPORARY TABLE PM_ttPrint AS
    SELECT p.MRowID, p.EntryID, p.EntryDate, p.BranchID, p.Memo1, p.StaffID, p.OrglID, IFNULL(q.RequestID, '') AS PRID, x.RowID,
           IFNULL(r.ItemID, '') AS ItemID, IFNULL(c.ItemName1, '') AS ItemName1, x.UMID, x.QtyUM, x.iVendorGet,
           x.Vendor1ID, IFNULL(v1.ObjectName1, '') AS Vendor1Name, x.Unit1Cost, x.Vendor2ID, IFNULL(v2.ObjectName1, '') AS Vendor2Name,
           x.Unit2Cost, x.Vendor3ID, IFNULL(v3.ObjectName1, '') AS Vendor3Name, x.Unit3Cost,
           CASE x.iVendorGet WHEN 1 THEN x.Vendor1ID WHEN 2 THEN x.Vendor2ID WHEN 3 THEN x.Vendor3ID ELSE '' END AS VendorID,
           CASE x.iVendorGet WHEN 1 THEN x.Unit1Cost WHEN 2 THEN x.Unit2Cost WHEN 3 THEN x.Unit3Cost ELSE 0 END AS UnitCost,
           x.Remark, p.CreatorID
      FROM PM_tblCompare p JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = p.MRowID
      JOIN PM_tblCompareItem x ON x.MRowID = p.MRowID
      LEFT JOIN (SELECT a.RowID, a.MRowID, a.ItemID, 'PR' AS TransRQ FROM PM_tblRequestItem a
                 UNION ALL SELECT b.RowID, b.MRowID, b.FItemID, 'OR' FROM MM_tblRequireItem b) r
        ON r.RowID = x.PRDRowID AND (r.TransRQ = 'PR') = (IFNULL(p.TransRQ, 'PR') = 'PR')
      LEFT JOIN (SELECT a.MRowID, a.RequestID FROM PM_tblRequest a UNION ALL SELECT b.MRowID, b.RequireID FROM MM_tblRequire b) q
        ON q.MRowID = r.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = r.ItemID
      LEFT JOIN CL_tblObjectList v1 ON v1.ObjectID = x.Vendor1ID LEFT JOIN CL_tblObjectList v2 ON v2.ObjectID = x.Vendor2ID
      LEFT JOIN CL_tblObjectList v3 ON v3.ObjectID = x.Vendor3ID
     ORDER BY p.EntryDate, p.EntryID, x.RowID;
    IF IFNULL(iReport, 1) = 2 THEN
        DROP TEMPORARY TABLE IF EXISTS PM_ttQuote;
        CREATE TEMPORARY TABLE PM_ttQuote AS
        SELECT t.EntryID, t.PRID, t.ItemID, t.ItemName1, t.UMID, t.QtyUM, n.n AS iVendor,
               CASE n.n WHEN 1 THEN t.Vendor1ID WHEN 2 THEN t.Vendor2ID ELSE t.Vendor3ID END AS VendorID,
               CASE n.n WHEN 1 THEN t.Vendor1Name WHEN 2 THEN t.Vendor2Name ELSE t.Vendor3Name END AS VendorName,
               CASE n.n WHEN 1 THEN t.Unit1Cost WHEN 2 THEN t.Unit2Cost ELSE t.Unit3Cost END AS UnitCost, t.iVendorGet = n.n AS IsChosen
          FROM PM_ttPrint t JOIN (SELECT 1 AS n UNION ALL SELECT 2 UNION ALL SELECT 3) n
         WHERE CASE n.n WHEN 1 THEN t.Vendor1ID WHEN 2 THEN t.Vendor2ID ELSE t.Vendor3ID END <> ''
         ORDER BY t.EntryDate, t.EntryID, t.RowID, n.n;
        CALL PM_spPrintKeep(OutputName, 'PM_tmpCompare');
        CREATE TEMPORARY TABLE PM_ttPrint AS SELECT * FROM PM_ttQuote;
        DROP TEMPORARY TABLE PM_ttQuote;
        CALL PM_spPrintKeep(OutputName, 'PM_tmpCompareQuote');
    ELSE
        CALL PM_spPrintKeep(OutputName, 'PM_tmpCompare');
    END IF;
END //

-- The price lists picked under SessionID with their tiers.
CREATE PROCEDURE PM_prtPriceMatrix(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_ttPrint;
    CREATE TEMPORARY TABLE PM_ttPrint AS
    SELECT m.MRowID, m.MatrixID, m.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, m.OrglID, m.Date1, m.Date2, m.Memo1, d.RowID,
           d.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, d.ColorID, d.SizeID, d.UMID, d.QtyUM, d.UnitUM, m.CreatorID
      FROM PM_tblPriceMatrix m JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = m.MRowID
      JOIN PM_tblPriceMatrixItem d ON d.MRowID = m.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = m.ObjectID LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     ORDER BY m.Date1, m.MatrixID, d.ItemID, d.QtyUM;
    CALL PM_spPrintKeep(OutputName, 'PM_tmpPriceMatrix');
END //

-- GA's recalculation of the balances (GA_frmReCalc, "Giá mua gần nhất"): PM keeps no prices by period; the latest and average
-- purchase prices (PM21, PM22) are read from the receipts' lines when the report runs, so there is nothing to write again and the
-- step succeeds.
CREATE PROCEDURE PM_spViewPrice_Calc2(IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10))
BEGIN
END //

DELIMITER ;

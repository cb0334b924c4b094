-- The printed notes and returns (SM_prtDelivery: SI1, SI2, ST) and orders (SM_prtOrder: SO1, SO2, SO3): the documents picked under
-- SessionID (CZ_tblSelectedList, Func.ListPrt) with their lines, one a row with its header, as z<OutputName>_SM_tmpDelivery and
-- z<OutputName>_SM_tmpOrder, which the templates read (rows/SM_Print.sql).

DELIMITER //

CREATE PROCEDURE SM_spPrintKeep(IN OutputName VARCHAR(100), IN Name VARCHAR(50))
BEGIN
    SET @SM_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_', Name, '`');
    SET @SM_sql = CONCAT('DROP TABLE IF EXISTS ', @SM_tbl);
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
    SET @SM_sql = CONCAT('CREATE TABLE ', @SM_tbl, ' AS SELECT * FROM SM_ttPrint');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
    DROP TEMPORARY TABLE IF EXISTS SM_ttPrint;
END //

CREATE PROCEDURE SM_prtDelivery(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_ttPrint;
    CREATE TEMPORARY TABLE SM_ttPrint AS
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.BranchID, e.Memo1, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           IFNULL(o.Address1, '') AS Address1, IFNULL(h.StaffID, '') AS StaffID, IFNULL(f.ObjectName1, '') AS StaffName, IFNULL(h.PaymentID, '') AS PaymentID,
           e.OrglID, e.OrglRate, d.iRow, d.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, d.UMID, d.StoreID, d.QtyUM, d.UnitUM, d.OrglAmt, d.BaseAmt,
           d.OrglAmtDis, d.BaseAmtDis, d.OrglAmtVat, d.BaseAmtVat, d.BaseAmtBefVat + d.BaseAmtVat AS BaseAmtAftVat, e.CreatorID
      FROM GA_tblEntry e JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = e.MRowID
      JOIN SM_tblDeliveryItem d ON d.MRowID = e.MRowID LEFT JOIN SM_tblDelivery h ON h.MRowID = e.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID LEFT JOIN CL_tblObjectList f ON f.ObjectID = h.StaffID
      LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     WHERE d.ItemID <> ''
     ORDER BY e.DocumentDate, e.DocumentID, d.iRow;
    CALL SM_spPrintKeep(OutputName, 'SM_tmpDelivery');
END //

-- SignID: the signer named under the order.
CREATE PROCEDURE SM_prtOrder(IN SessionID VARCHAR(20), IN SignID VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_ttPrint;
    CREATE TEMPORARY TABLE SM_ttPrint AS
    SELECT r.MRowID, r.OrderID, r.OrderDate, r.BranchID, r.Memo1, r.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           IFNULL(o.Address1, '') AS Address1, r.OrglID, r.OrglRate, IFNULL(SignID, '') AS SignID, d.iRow, d.ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, d.UMID, d.QtyUM, d.UnitUM, d.OrglAmt, d.BaseAmt, d.OrglAmtDis, d.OrglAmtVat,
           d.OrglAmtBefVat + d.OrglAmtVat AS OrglAmtAftVat, r.CreatorID
      FROM SM_tblOrder r JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = r.MRowID
      JOIN SM_tblOrderItem d ON d.MRowID = r.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.ObjectID LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     WHERE d.ItemID <> ''
     ORDER BY r.OrderDate, r.OrderID, d.iRow;
    CALL SM_spPrintKeep(OutputName, 'SM_tmpOrder');
END //


-- The quotations picked under SessionID (CZ_tblSelectedList), one row a line, kept for the quotation templates as SM_tmpQuote.
CREATE PROCEDURE SM_prtQuote(IN SessionID VARCHAR(20), IN SignID VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_ttPrint;
    CREATE TEMPORARY TABLE SM_ttPrint AS
    SELECT r.MRowID, r.QuoteID, r.QuoteDate, r.ExpDate, r.BranchID, r.Memo1, r.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           IFNULL(o.Address1, '') AS Address1, r.OrglID, r.OrglRate, IFNULL(SignID, '') AS SignID, d.iRow, d.ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, d.UMID, d.QtyUM, d.UnitUM, d.OrglAmt, d.BaseAmt, d.OrglAmtDis, d.OrglAmtVat,
           d.OrglAmtBefVat + d.OrglAmtVat AS OrglAmtAftVat, r.CreatorID
      FROM SM_tblQuote r JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = r.MRowID
      JOIN SM_tblQuoteItem d ON d.MRowID = r.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.ObjectID LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     WHERE d.ItemID <> ''
     ORDER BY r.QuoteDate, r.QuoteID, d.iRow;
    CALL SM_spPrintKeep(OutputName, 'SM_tmpQuote');
END //

DELIMITER ;

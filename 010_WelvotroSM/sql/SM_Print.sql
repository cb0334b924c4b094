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

-- The price sheets and policies (SM_prtPriceStd: SPS, SM_prtPriceRange: SPR, SM_prtPriceMatrix: SPM), the selling costs (SM_prtResultCom:
-- SRC) and the master plans (SM_prtMaster: SM1, SM2) picked under SessionID, one row a line, in the columns their templates read
-- (DocID, DocDate, ObjectID, ItemID, ItemName1, UMID, Qty, Price, Amount), as z<OutputName>_SM_tmp<Name>.
DELIMITER //

CREATE PROCEDURE SM_prtPriceStd(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_ttPrint;
    CREATE TEMPORARY TABLE SM_ttPrint AS
    SELECT p.MRowID, p.Memo1 AS DocID, p.Date1 AS DocDate, p.Date2, p.OrglID, '' AS ObjectID, d.ItemID, IFNULL(i.ItemName1, '') AS ItemName1,
           d.ColorID, d.SizeID, d.UMID, 1 AS Qty, d.UnitUM AS Price, d.UnitUM AS Amount, d.Remark1
      FROM SM_tblPriceStd p JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = p.MRowID
      JOIN SM_tblPriceStdItem d ON d.MRowID = p.MRowID LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     ORDER BY p.Date1, d.ItemID;
    CALL SM_spPrintKeep(OutputName, 'SM_tmpPriceStd');
END //

-- Qty and Price: the lowest and the highest price of the range.
CREATE PROCEDURE SM_prtPriceRange(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_ttPrint;
    CREATE TEMPORARY TABLE SM_ttPrint AS
    SELECT p.MRowID, p.RangeID AS DocID, p.Date1 AS DocDate, p.Date2, p.OrglID, '' AS ObjectID, d.ItemID, IFNULL(i.ItemName1, '') AS ItemName1,
           d.ColorID, d.SizeID, d.UMID, d.UnitMin AS Qty, d.UnitMax AS Price, d.UnitMax - d.UnitMin AS Amount
      FROM SM_tblPriceRange p JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = p.MRowID
      JOIN SM_tblPriceRangeItem d ON d.MRowID = p.MRowID LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     ORDER BY p.RangeID, d.ItemID;
    CALL SM_spPrintKeep(OutputName, 'SM_tmpPriceRange');
END //

-- One row a line and customer of the policy (a policy with no customer: one row a line).
CREATE PROCEDURE SM_prtPriceMatrix(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_ttPrint;
    CREATE TEMPORARY TABLE SM_ttPrint AS
    SELECT p.MRowID, p.MatrixID AS DocID, p.Date1 AS DocDate, p.Date2, p.OrglID, IFNULL(b.ObjectID, '') AS ObjectID, d.ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, d.ColorID, d.SizeID, d.UMID, d.QtyUM AS Qty, d.UnitUM AS Price, d.QtyUM * d.UnitUM AS Amount
      FROM SM_tblPriceMatrix p JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = p.MRowID
      JOIN SM_tblPriceMatrixItem d ON d.MRowID = p.MRowID LEFT JOIN SM_tblPriceMatrixObj b ON b.MRowID = p.MRowID
      LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     ORDER BY p.MatrixID, b.ObjectID, d.ItemID, d.QtyUM;
    CALL SM_spPrintKeep(OutputName, 'SM_tmpPriceMatrix');
END //

-- ObjectID: the commission's receiver; Qty, Price and Amount: the sales, the rate and the commission.
CREATE PROCEDURE SM_prtResultCom(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_ttPrint;
    CREATE TEMPORARY TABLE SM_ttPrint AS
    SELECT r.MRowID, r.DocumentID AS DocID, r.DocumentDate AS DocDate, r.Memo1, d.ReceiverID AS ObjectID, d.ItemID, IFNULL(i.ItemName1, '') AS ItemName1,
           IFNULL(i.UMID, '') AS UMID, d.SaleAmt AS Qty, d.SaleCom AS Price, d.ComAmt AS Amount, IFNULL(e.DocumentID, '') AS SIID
      FROM SM_tblResultCom r JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = r.MRowID
      JOIN SM_tblResultComDetail d ON d.MRowID = r.MRowID LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
      LEFT JOIN GA_tblEntry e ON e.MRowID = d.SIMRowID
     ORDER BY r.DocumentID, d.ReceiverID, d.RowID;
    CALL SM_spPrintKeep(OutputName, 'SM_tmpResultCom');
END //

-- The discount policies picked (SDM): one row a line and customer (a policy with no customer: one row a line); Qty, Price and
-- Amount: the quantity from, the discount a unit and the percent.
CREATE PROCEDURE SM_prtMatrixDis(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_ttPrint;
    CREATE TEMPORARY TABLE SM_ttPrint AS
    SELECT p.MRowID, p.MatrixID AS DocID, p.Date1 AS DocDate, p.Date2, p.Memo1, IFNULL(b.ObjectID, '') AS ObjectID, d.ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(i.UMID, '') AS UMID, d.QtyUM1 AS Qty, d.UnitDis1 AS Price, d.PerDis AS Amount
      FROM SM_tblMatrixDis p JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = p.MRowID
      JOIN SM_tblMatrixDisItem d ON d.MRowID = p.MRowID LEFT JOIN SM_tblMatrixDisObj b ON b.MRowID = p.MRowID
      LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     ORDER BY p.MatrixID, b.ObjectID, d.ItemID, d.QtyUM1;
    CALL SM_spPrintKeep(OutputName, 'SM_tmpMatrixDis');
END //

-- The commission policies picked (SPC): one row a line; ObjectID the receiver; Qty, Price and Amount: the sales from, the percent
-- and the commission on them.
CREATE PROCEDURE SM_prtMatrixCom(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_ttPrint;
    CREATE TEMPORARY TABLE SM_ttPrint AS
    SELECT p.MRowID, p.MatrixID AS DocID, p.Date1 AS DocDate, p.Date2, p.Memo1, d.ReceiverID AS ObjectID, d.ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(i.UMID, '') AS UMID, d.SaleValue AS Qty, d.SaleCom AS Price,
           ROUND(d.SaleValue * d.SaleCom / 100, 2) AS Amount
      FROM SM_tblMatrixCom p JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = p.MRowID
      JOIN SM_tblMatrixComItem d ON d.MRowID = p.MRowID LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     ORDER BY p.MatrixID, d.ReceiverID, d.RowID;
    CALL SM_spPrintKeep(OutputName, 'SM_tmpMatrixCom');
END //

-- The plan's lines with their orders; iReport 1 (SM1) in the item's first unit, 2 (SM2) in its packing unit (UMID3).
CREATE PROCEDURE SM_prtMaster(IN SessionID VARCHAR(20), IN iReport TINYINT, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_ttPrint;
    CREATE TEMPORARY TABLE SM_ttPrint AS
    SELECT m.MRowID, m.MasterID AS DocID, m.MasterDate AS DocDate, m.Memo1, IFNULL(r.ObjectID, '') AS ObjectID, IFNULL(r.OrderID, '') AS SOID,
           IFNULL(o.ItemID, '') AS ItemID, IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(IF(iReport = 2, i.UMID3, i.UMID1), '') AS UMID,
           IF(iReport = 2, d.QtyUM3, d.QtyUM1) AS Qty, IFNULL(o.UnitUM, 0) AS Price, d.QtyUM1 * IFNULL(o.UnitUM, 0) AS Amount, d.DevDate, d.ContNo
      FROM SM_tblMaster m JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = m.MRowID
      JOIN SM_tblMasterItem d ON d.MRowID = m.MRowID LEFT JOIN SM_tblOrderItem o ON o.RowID = d.SODRowID
      LEFT JOIN SM_tblOrder r ON r.MRowID = d.SOMRowID LEFT JOIN CL_tblItemList i ON i.ItemID = o.ItemID
     ORDER BY m.MasterID, d.iRow;
    CALL SM_spPrintKeep(OutputName, 'SM_tmpMaster');
END //

DELIMITER ;

-- Hoạch định nhu cầu (SO's print menu, template SMMP): the materials the order's lines need by the products' norms (MM_tblNorm, the
-- version in force at the order's date, else the latest): ObjectID the product, Qty its quantity ordered, Price the norm of a unit
-- with its loss, Amount what is needed.
DELIMITER //

CREATE PROCEDURE SM_prtOrderMP(IN MRowID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_ttPrint;
    CREATE TEMPORARY TABLE SM_ttPrint AS
    SELECT r.MRowID, r.OrderID AS DocID, r.OrderDate AS DocDate, d.ItemID AS ObjectID, m.MItemID AS ItemID, IFNULL(i.ItemName1, '') AS ItemName1,
           IFNULL(i.UMID1, '') AS UMID, d.QtyUM1 AS Qty, m.QtyUM1 * (1 + m.LossPer / 100) AS Price, d.QtyUM1 * m.QtyUM1 * (1 + m.LossPer / 100) AS Amount
      FROM SM_tblOrder r JOIN SM_tblOrderItem d ON d.MRowID = r.MRowID
      JOIN MM_tblNorm n ON n.MRowID = (SELECT x.MRowID FROM MM_tblNorm x WHERE x.FItemID = d.ItemID AND x.FColorID = d.ColorID AND x.FSizeID = d.SizeID
                                        ORDER BY x.VerDate1 <= IFNULL(r.OrderDate, NOW()) DESC, x.VerDate1 DESC LIMIT 1)
      JOIN MM_tblNormM m ON m.MRowID = n.MRowID LEFT JOIN CL_tblItemList i ON i.ItemID = m.MItemID
     WHERE r.MRowID = MRowID
     ORDER BY d.iRow, m.iRow;
    CALL SM_spPrintKeep(OutputName, 'SM_tmpOrderMP');
END //

DELIMITER ;

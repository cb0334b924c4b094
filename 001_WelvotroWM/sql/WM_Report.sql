-- WM's reports WM11-WM19 (WM_rptCompareM's screen over each procedure): from the norm lines of the sales orders (WM_tblNormSO)
-- and of the delivery notes and returns (WM_tblNormSI, a return's lines counting against); each fills z<OutputName>_WM_tmp<Name>1
-- (print) and 2 (pivot) and returns its rows for the grid when IsReturn.

DELIMITER //

-- Whether a value passes a picker's filter: '' or '%' takes all, '<Listed>' the codes picked under SessionID for the list, else LIKE.
-- The branch picker (ADB), sent by the session only, takes every branch when none is picked there.
CREATE FUNCTION WM_fnIn(pSessionID VARCHAR(50), pListID VARCHAR(20), pValue VARCHAR(50), pFilter VARCHAR(50)) RETURNS BOOLEAN
    READS SQL DATA
BEGIN
    IF pListID = 'ADB' THEN RETURN CZ_fnBranch(pSessionID, pListID, pValue); END IF;
    IF IFNULL(pFilter, '') IN ('', '%') THEN RETURN TRUE; END IF;
    IF pFilter = '<Listed>' THEN
        RETURN EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = pSessionID AND p.ListID = pListID AND p.PrintID = pValue);
    END IF;
    RETURN IFNULL(pValue, '') LIKE pFilter;
END //

-- Every norm line of the customers that pass ObjectID, of the branches picked, into the session table WM_tmpNorm: Kind O an
-- order's, I an invoice's (ST: a return's, quantities and amounts negative), with the document, its order, the product it is for and
-- the material.
CREATE PROCEDURE WM_spReport_Lines(IN SessionID VARCHAR(20), IN ObjectID VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS WM_tmpNorm;
    CREATE TEMPORARY TABLE WM_tmpNorm AS
    SELECT 'O' AS Kind, 'SO' AS TransID, o.MRowID AS DocMRowID, o.OrderID AS DocumentID, DATE(o.OrderDate) AS DocumentDate, o.BranchID,
           o.ObjectID, o.StaffID, o.MRowID AS SOMRowID, o.OrderID AS SOID, IFNULL(d.ItemID, n.Remark1) AS ProductID,
           IFNULL(d.StoreID, '') AS StoreID, n.ItemID, n.QtyUM1, n.CostUM1, n.CostAmt
      FROM WM_tblNormSO n JOIN SM_tblOrder o ON o.MRowID = n.SOMRowID LEFT JOIN SM_tblOrderItem d ON d.RowID = n.SODRowID
     WHERE WM_fnIn(SessionID, 'CLO', o.ObjectID, ObjectID) AND WM_fnIn(SessionID, 'ADB', o.BranchID, '')
    UNION ALL
    SELECT 'I', e.TransID, e.MRowID, e.DocumentID, e.DocumentDate, e.BranchID, e.ObjectID, IFNULL(s.StaffID, ''), n.SOMRowID,
           IFNULL(o.OrderID, ''), IFNULL(d.ItemID, n.Remark1), IFNULL(d.StoreID, ''), n.ItemID,
           IF(e.TransID = 'ST', -1, 1) * n.QtyUM1, n.CostUM1, IF(e.TransID = 'ST', -1, 1) * n.CostAmt
      FROM WM_tblNormSI n JOIN GA_tblEntry e ON e.MRowID = n.SIMRowID LEFT JOIN SM_tblDelivery s ON s.MRowID = e.MRowID
      LEFT JOIN SM_tblOrder o ON o.MRowID = n.SOMRowID LEFT JOIN SM_tblOrderItem d ON d.RowID = n.SODRowID
     WHERE WM_fnIn(SessionID, 'CLO', e.ObjectID, ObjectID) AND WM_fnIn(SessionID, 'ADB', e.BranchID, '');
END //

-- Writes the session table WM_tmpOut as z<OutputName>_WM_tmp<Name>1 and 2; returns its rows for the grid.
CREATE PROCEDURE WM_spReport_Output(IN OutputName VARCHAR(100), IN Name VARCHAR(50), IN IsReturn BOOLEAN)
BEGIN
    DECLARE i INT DEFAULT 1;
    WHILE i <= 2 DO
        SET @WM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_WM_tmp', Name, i), '`', '``'), '`');
        SET @WM_sql = CONCAT('DROP TABLE IF EXISTS ', @WM_tbl);
        PREPARE WM_stmt FROM @WM_sql; EXECUTE WM_stmt; DEALLOCATE PREPARE WM_stmt;
        SET @WM_sql = CONCAT('CREATE TABLE ', @WM_tbl, ' AS SELECT o.* FROM WM_tmpOut o');
        PREPARE WM_stmt FROM @WM_sql; EXECUTE WM_stmt; DEALLOCATE PREPARE WM_stmt;
        SET i = i + 1;
    END WHILE;
    IF IsReturn THEN SELECT o.* FROM WM_tmpOut o; END IF;
    DROP TEMPORARY TABLE IF EXISTS WM_tmpOut, WM_tmpNorm, WM_tmpOrd;
END //

-- The orders of the period (iReport 2: the order SOID only), each material's norm on the order (O) beside the norm of what was
-- invoiced against it (I), the difference (D = I - O) and what is still to deliver (B = O - I). Mode 1 keeps the rows that
-- differ, 2 those with material still to deliver.
CREATE PROCEDURE WM_spReport_Compare(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN SOID VARCHAR(50),
    IN ItemID VARCHAR(50), IN iReport TINYINT, IN IsBranch BOOLEAN, IN Mode TINYINT)
BEGIN
    CALL WM_spReport_Lines(SessionID, ObjectID);
    DROP TEMPORARY TABLE IF EXISTS WM_tmpOrd;
    CREATE TEMPORARY TABLE WM_tmpOrd AS
    SELECT DISTINCT n.SOMRowID FROM WM_tmpNorm n
     WHERE n.Kind = 'O' AND (Date1 IS NULL OR n.DocumentDate >= Date1) AND (Date2 IS NULL OR n.DocumentDate <= Date2)
       AND (IFNULL(iReport, 1) <> 2 OR n.SOID = SOID);
    DROP TEMPORARY TABLE IF EXISTS WM_tmpOut;
    CREATE TEMPORARY TABLE WM_tmpOut AS
    SELECT g.* FROM (
        SELECT 'SO' AS TransID, MAX(o.OrderID) AS DocumentID, MAX(DATE(o.OrderDate)) AS DocumentDate, IF(IsBranch, MAX(o.BranchID), '') AS BranchID,
               MAX(o.ObjectID) AS ObjectID, MAX(IFNULL(b.ObjectName1, '')) AS ObjectName1, n.ItemID, MAX(IFNULL(c.ItemName1, '')) AS ItemName1,
               MAX(IFNULL(c.UMID1, '')) AS UMID1,
               SUM(IF(n.Kind = 'O', n.QtyUM1, 0)) AS QtyUM1O, SUM(IF(n.Kind = 'I', n.QtyUM1, 0)) AS QtyUM1I,
               SUM(IF(n.Kind = 'I', n.QtyUM1, -n.QtyUM1)) AS QtyUM1D, SUM(IF(n.Kind = 'O', n.QtyUM1, -n.QtyUM1)) AS QtyUM1B,
               SUM(IF(n.Kind = 'O', n.CostAmt, 0)) AS CostAmtO, SUM(IF(n.Kind = 'I', n.CostAmt, 0)) AS CostAmtI,
               SUM(IF(n.Kind = 'I', n.CostAmt, -n.CostAmt)) AS CostAmtD
          FROM WM_tmpNorm n JOIN WM_tmpOrd r ON r.SOMRowID = n.SOMRowID JOIN SM_tblOrder o ON o.MRowID = n.SOMRowID
          LEFT JOIN CL_tblObjectList b ON b.ObjectID = o.ObjectID LEFT JOIN CL_tblItemList c ON c.ItemID = n.ItemID
         WHERE WM_fnIn(SessionID, 'CLIM', n.ItemID, ItemID)
         GROUP BY n.SOMRowID, n.ItemID) g
     WHERE Mode = 0 OR (Mode = 1 AND (g.QtyUM1D <> 0 OR g.CostAmtD <> 0)) OR (Mode = 2 AND g.QtyUM1B > 0)
     ORDER BY g.ObjectID, g.DocumentDate, g.DocumentID, g.ItemID;
END //

CREATE PROCEDURE WM_rptCompareM(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN SOID VARCHAR(50),
    IN ItemID VARCHAR(50), IN iReport TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL WM_spReport_Compare(SessionID, Date1, Date2, ObjectID, SOID, ItemID, iReport, IsBranch, 0);
    CALL WM_spReport_Output(OutputName, 'CompareM', IsReturn);
END //

CREATE PROCEDURE WM_rptCompareF(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN SOID VARCHAR(50),
    IN ItemID VARCHAR(50), IN iReport TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL WM_spReport_Compare(SessionID, Date1, Date2, ObjectID, SOID, ItemID, iReport, IsBranch, 1);
    CALL WM_spReport_Output(OutputName, 'CompareF', IsReturn);
END //

-- The material the customers' orders of the period still wait for: ordered by the norm, less what was invoiced.
CREATE PROCEDURE WM_rptMaterialDebt(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN ItemID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL WM_spReport_Compare(SessionID, Date1, Date2, ObjectID, '', ItemID, 1, IsBranch, 2);
    CALL WM_spReport_Output(OutputName, 'MaterialDebt', IsReturn);
END //

-- The norm lines: of the invoices of the period (iReport 1) or of the order SOID (2), by product and material.
CREATE PROCEDURE WM_rptMaterialTrial(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN SOID VARCHAR(50),
    IN ProductID VARCHAR(50), IN ItemID VARCHAR(50), IN iReport TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL WM_spReport_Lines(SessionID, ObjectID);
    DROP TEMPORARY TABLE IF EXISTS WM_tmpOut;
    CREATE TEMPORARY TABLE WM_tmpOut AS
    SELECT n.TransID, n.DocumentID, n.DocumentDate, IF(IsBranch, n.BranchID, '') AS BranchID, n.ObjectID, IFNULL(b.ObjectName1, '') AS ObjectName1,
           n.SOID, n.ProductID, IFNULL(p.ItemName1, '') AS ProductName, n.ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           IFNULL(c.UMID1, '') AS UMID1, n.QtyUM1, n.CostUM1, n.CostAmt
      FROM WM_tmpNorm n LEFT JOIN CL_tblObjectList b ON b.ObjectID = n.ObjectID
      LEFT JOIN CL_tblItemList p ON p.ItemID = n.ProductID LEFT JOIN CL_tblItemList c ON c.ItemID = n.ItemID
     WHERE IF(IFNULL(iReport, 1) = 2, n.Kind = 'O' AND n.SOID = SOID,
              n.Kind = 'I' AND (Date1 IS NULL OR n.DocumentDate >= Date1) AND (Date2 IS NULL OR n.DocumentDate <= Date2))
       AND WM_fnIn(SessionID, 'CLI', n.ProductID, ProductID) AND WM_fnIn(SessionID, 'CLIM', n.ItemID, ItemID)
     ORDER BY n.DocumentDate, n.DocumentID, n.ProductID, n.ItemID;
    CALL WM_spReport_Output(OutputName, 'MaterialTrial', IsReturn);
END //

-- The materials that went out with the invoices (QtyOut) and came back with the returns (QtyIn) of the period, by store and group.
CREATE PROCEDURE WM_rptMaterialWV(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN StoreID VARCHAR(50),
    IN ItemGrpID VARCHAR(50), IN ItemID VARCHAR(50), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL WM_spReport_Lines(SessionID, ObjectID);
    DROP TEMPORARY TABLE IF EXISTS WM_tmpOut;
    CREATE TEMPORARY TABLE WM_tmpOut AS
    SELECT n.TransID, n.DocumentID, n.DocumentDate, IF(IsBranch, n.BranchID, '') AS BranchID, n.StoreID, IFNULL(c.ItemGrpID, '') AS ItemGrpID,
           n.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1,
           IF(n.QtyUM1 < 0, -n.QtyUM1, 0) AS QtyIn, IF(n.QtyUM1 > 0, n.QtyUM1, 0) AS QtyOut,
           IF(n.CostAmt < 0, -n.CostAmt, 0) AS AmtIn, IF(n.CostAmt > 0, n.CostAmt, 0) AS AmtOut
      FROM WM_tmpNorm n LEFT JOIN CL_tblItemList c ON c.ItemID = n.ItemID
     WHERE n.Kind = 'I' AND (Date1 IS NULL OR n.DocumentDate >= Date1) AND (Date2 IS NULL OR n.DocumentDate <= Date2)
       AND WM_fnIn(SessionID, 'CLS', n.StoreID, StoreID) AND WM_fnIn(SessionID, 'CLIG', IFNULL(c.ItemGrpID, ''), ItemGrpID)
       AND WM_fnIn(SessionID, 'CLIM', n.ItemID, ItemID)
     ORDER BY n.StoreID, n.ItemID, n.DocumentDate, n.DocumentID;
    CALL WM_spReport_Output(OutputName, 'MaterialWV', IsReturn);
END //

-- The materials in what each salesman sold in the period, by product.
CREATE PROCEDURE WM_rptMaterialWS(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN StaffID VARCHAR(50),
    IN ProductID VARCHAR(50), IN ItemID VARCHAR(50), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL WM_spReport_Lines(SessionID, ObjectID);
    DROP TEMPORARY TABLE IF EXISTS WM_tmpOut;
    CREATE TEMPORARY TABLE WM_tmpOut AS
    SELECT IF(IsBranch, n.BranchID, '') AS BranchID, n.StaffID, n.ProductID, MAX(IFNULL(p.ItemName1, '')) AS ProductName, n.ItemID,
           MAX(IFNULL(c.ItemName1, '')) AS ItemName1, MAX(IFNULL(c.UMID1, '')) AS UMID1, SUM(n.QtyUM1) AS QtyUM1, SUM(n.CostAmt) AS CostAmt
      FROM WM_tmpNorm n LEFT JOIN CL_tblItemList p ON p.ItemID = n.ProductID LEFT JOIN CL_tblItemList c ON c.ItemID = n.ItemID
     WHERE n.Kind = 'I' AND (Date1 IS NULL OR n.DocumentDate >= Date1) AND (Date2 IS NULL OR n.DocumentDate <= Date2)
       AND WM_fnIn(SessionID, 'CLOE', n.StaffID, StaffID) AND WM_fnIn(SessionID, 'CLI', n.ProductID, ProductID)
       AND WM_fnIn(SessionID, 'CLIM', n.ItemID, ItemID)
     GROUP BY IF(IsBranch, n.BranchID, ''), n.StaffID, n.ProductID, n.ItemID
     ORDER BY 1, 2, 3, 5;
    CALL WM_spReport_Output(OutputName, 'MaterialWS', IsReturn);
END //

-- What each salesman sold in the period by product (delivery notes less returns), its material cost by the invoices' norms
-- (the lines worked out for the product, Remark1) and the margin.
CREATE PROCEDURE WM_rptProductWS(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN StaffID VARCHAR(50),
    IN ItemGrpID VARCHAR(50), IN ProductID VARCHAR(50), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS WM_tmpOut;
    CREATE TEMPORARY TABLE WM_tmpOut AS
    SELECT IF(IsBranch, x.BranchID, '') AS BranchID, x.StaffID, MAX(x.ItemGrpID) AS ItemGrpID, x.ProductID, MAX(x.ProductName) AS ProductName,
           MAX(x.UMID1) AS UMID1, SUM(x.QtyUM1) AS QtyUM1, SUM(x.BaseAmt) AS BaseAmt, SUM(x.CostAmt) AS CostAmt, SUM(x.BaseAmt - x.CostAmt) AS Margin
      FROM (SELECT e.BranchID, IFNULL(s.StaffID, '') AS StaffID, MAX(IFNULL(c.ItemGrpID, '')) AS ItemGrpID, d.ItemID AS ProductID,
                   MAX(IFNULL(c.ItemName1, '')) AS ProductName, MAX(IFNULL(c.UMID1, '')) AS UMID1,
                   SUM(IF(e.TransID = 'ST', -1, 1) * d.QtyUM1) AS QtyUM1, SUM(IF(e.TransID = 'ST', -1, 1) * d.BaseAmt) AS BaseAmt,
                   MAX(IF(e.TransID = 'ST', -1, 1)) * IFNULL((SELECT SUM(n.CostAmt) FROM WM_tblNormSI n
                     WHERE n.SIMRowID = e.MRowID AND n.Remark1 = d.ItemID), 0) AS CostAmt
              FROM SM_tblDeliveryItem d JOIN GA_tblEntry e ON e.MRowID = d.MRowID LEFT JOIN SM_tblDelivery s ON s.MRowID = e.MRowID
              LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
             WHERE e.TransID IN ('SI', 'ST') AND (Date1 IS NULL OR e.DocumentDate >= Date1) AND (Date2 IS NULL OR e.DocumentDate <= Date2)
               AND WM_fnIn(SessionID, 'CLO', e.ObjectID, ObjectID) AND WM_fnIn(SessionID, 'CLOE', IFNULL(s.StaffID, ''), StaffID)
               AND WM_fnIn(SessionID, 'CLIG', IFNULL(c.ItemGrpID, ''), ItemGrpID) AND WM_fnIn(SessionID, 'CLI', d.ItemID, ProductID)
               AND WM_fnIn(SessionID, 'ADB', e.BranchID, '')
             GROUP BY e.MRowID, e.BranchID, IFNULL(s.StaffID, ''), d.ItemID) x
     GROUP BY IF(IsBranch, x.BranchID, ''), x.StaffID, x.ProductID
     ORDER BY 1, 2, 4;
    CALL WM_spReport_Output(OutputName, 'ProductWS', IsReturn);
END //

DELIMITER ;

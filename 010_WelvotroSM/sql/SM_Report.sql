-- SM's sales reports over the notes (SI) and returns (ST, signed minus) that SI's and ST's screens save (GA_tblEntry, SM_tblDelivery,
-- SM_tblDeliveryItem): SM14 SM_rpt14Pivot (grouped by the levels picked), SM41 SM_rpt41Staff (by salesman), SM42 SM_rpt42Deliver (by
-- deliverer), SM59 SM_rpt59Analysis (revenue, cost and margin). Filters: '' takes all, '<Listed>' the codes picked (CZ_tblPrintListed),
-- else a code or pattern (PM_fnPick). The rows go to z<OutputName>_<Name> for the pivot and print, and back to the grid when IsReturn.

DELIMITER //

-- SM_tmpLine: the lines of the notes and returns dated Date1..Date2 that the filters take, at the cost of their stock lines (which the
-- costing run sets); iObject 2 domestic customers, 3 overseas;
-- IsGift takes the gift lines too; IsDebtObj filters the customer on the note's debtor; the branches picked (ADB, CZ_fnBranch).
CREATE PROCEDURE SM_spReport_Lines(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(250), IN StaffID VARCHAR(250),
    IN DeliverID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250),
    IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsGift BOOLEAN, IN IsDebtObj BOOLEAN, IN IsBranch BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_tmpLine;
    CREATE TEMPORARY TABLE SM_tmpLine AS
    SELECT e.TransID, e.MRowID, e.DocumentID, e.DocumentDate, e.BranchID, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           IFNULL(o.ObjGrpID, '') AS ObjGrpID, IFNULL(o.ZoneID, '') AS ZoneID, IFNULL(o.ProvinceID, '') AS ProvinceID,
           IFNULL(h.DebtObjID, '') AS DebtObjID, IFNULL(h.StaffID, '') AS StaffID, IFNULL(f.ObjectName1, '') AS StaffName,
           IFNULL(h.DeliverID, '') AS DeliverID, IFNULL(g.ObjectName1, '') AS DeliverName, e.Memo1, IFNULL(r.OrderID, '') AS SOID, i.RowID,
           i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemGrpID, '') AS ItemGrpID, IFNULL(c.ItemPlanID, '') AS ItemPlanID,
           i.ColorID, i.SizeID, i.UMID, i.StoreID, i.IsGift, i.UnitUM, IF(e.TransID = 'ST', -1, 1) * i.QtyUM AS QtyUM,
           IF(e.TransID = 'ST', -1, 1) * i.QtyUM1 AS QtyUM1, IF(e.TransID = 'ST', -1, 1) * i.BaseAmt AS BaseAmt,
           IF(e.TransID = 'ST', -1, 1) * i.BaseAmtDis AS BaseAmtDis, IF(e.TransID = 'ST', -1, 1) * i.BaseAmtBefVat AS BaseAmtBefVat,
           IF(e.TransID = 'ST', -1, 1) * i.BaseAmtVat AS BaseAmtVat, IF(e.TransID = 'ST', -1, 1) * (i.BaseAmtBefVat + i.BaseAmtVat) AS BaseAmtAftVat,
           IF(e.TransID = 'ST', -1, 1) * IFNULL(k.CostAmt, i.CostAmt) AS CostAmt
      FROM GA_tblEntry e JOIN SM_tblDeliveryItem i ON i.MRowID = e.MRowID LEFT JOIN SM_tblDelivery h ON h.MRowID = e.MRowID
      LEFT JOIN IM_tblEntryItem k ON k.RowID = i.RowID
      LEFT JOIN SM_tblDeliverySub s ON s.RowID = i.RowID LEFT JOIN SM_tblOrder r ON r.MRowID = s.SOMRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID LEFT JOIN CL_tblObjectList f ON f.ObjectID = h.StaffID
      LEFT JOIN CL_tblObjectList g ON g.ObjectID = h.DeliverID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE e.TransID IN ('SI', 'ST') AND e.DocumentDate BETWEEN Date1 AND Date2 AND i.ItemID <> '' AND e.iData IN (1, IFNULL(iData, e.iData))
       AND (IFNULL(iObject, 1) NOT IN (2, 3) OR IFNULL(o.IsOversea, 0) = (iObject = 3)) AND (IFNULL(IsGift, 0) OR i.IsGift = 0)
       AND CZ_fnBranch(SessionID, 'ADB', e.BranchID)
       AND PM_fnPick(SessionID, 'CLO', ObjectID, IF(IFNULL(IsDebtObj, 0), IFNULL(h.DebtObjID, ''), e.ObjectID))
       AND PM_fnPick(SessionID, 'CLOE', StaffID, IFNULL(h.StaffID, '')) AND PM_fnPick(SessionID, 'CLOE', DeliverID, IFNULL(h.DeliverID, ''))
       AND PM_fnPick(SessionID, 'CLS', StoreID, i.StoreID) AND PM_fnPick(SessionID, 'CLIG', ItemGrpID, IFNULL(c.ItemGrpID, ''))
       AND PM_fnPick(SessionID, 'CLI', ItemID, i.ItemID) AND PM_fnPick(SessionID, 'CLIC', ColorID, i.ColorID)
       AND PM_fnPick(SessionID, 'CLIZ', SizeID, i.SizeID);
END //

-- Writes SM_tmpOut as z<OutputName>_<Name> for each name of Names (comma separated); returns its rows when IsReturn.
CREATE PROCEDURE SM_spReport_Output(IN OutputName VARCHAR(100), IN Names VARCHAR(250), IN IsReturn BOOLEAN)
BEGIN
    DECLARE n INT DEFAULT 1;
    WHILE n <= 1 + LENGTH(Names) - LENGTH(REPLACE(Names, ',', '')) DO
        SET @SM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_', SUBSTRING_INDEX(SUBSTRING_INDEX(Names, ',', n), ',', -1)), '`', '``'), '`');
        SET @SM_sql = CONCAT('DROP TABLE IF EXISTS ', @SM_tbl);
        PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
        SET @SM_sql = CONCAT('CREATE TABLE ', @SM_tbl, ' AS SELECT o.* FROM SM_tmpOut o');
        PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
        SET n = n + 1;
    END WHILE;
    IF IsReturn THEN SELECT o.* FROM SM_tmpOut o; END IF;
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    DROP TEMPORARY TABLE IF EXISTS SM_tmpLine;
END //

-- A line's value for a grouping level of SM14's options (G1 zone .. G16 year; G0 none).
CREATE FUNCTION SM_fnGroup(Code VARCHAR(10), ZoneID VARCHAR(50), ProvinceID VARCHAR(50), ObjGrpID VARCHAR(50), ObjectID VARCHAR(50),
    DebtObjID VARCHAR(50), StaffID VARCHAR(50), ItemGrpID VARCHAR(50), ItemPlanID VARCHAR(50), ItemID VARCHAR(50), SOID VARCHAR(50),
    DocumentDate DATE, DocumentID VARCHAR(50)) RETURNS VARCHAR(50)
    DETERMINISTIC
BEGIN
    RETURN CASE Code WHEN 'G1' THEN ZoneID WHEN 'G2' THEN ProvinceID WHEN 'G3' THEN ObjGrpID WHEN 'G4' THEN ObjectID WHEN 'G5' THEN DebtObjID
        WHEN 'G6' THEN StaffID WHEN 'G7' THEN ItemGrpID WHEN 'G8' THEN ItemPlanID WHEN 'G9' THEN ItemID WHEN 'G10' THEN SOID
        WHEN 'G11' THEN DATE_FORMAT(DocumentDate, '%Y/%m/%d') WHEN 'G12' THEN DocumentID WHEN 'G13' THEN DATE_FORMAT(DocumentDate, '%Y/%m')
        WHEN 'G14' THEN CONCAT(YEAR(DocumentDate), '/Q', QUARTER(DocumentDate)) WHEN 'G15' THEN CONCAT(YEAR(DocumentDate), '/H', IF(MONTH(DocumentDate) <= 6, 1, 2))
        WHEN 'G16' THEN CONCAT(YEAR(DocumentDate), '') ELSE '' END;
END //

-- Bán hàng đa chiều: the lines summed by the two levels (Option1ID, Option2ID) and the detail (Option3ID) picked, each level's codes
-- filtered by its list (G1, G2, G3).
CREATE PROCEDURE SM_rpt14Pivot(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN Option1ID VARCHAR(10), IN Option2ID VARCHAR(10),
    IN Option3ID VARCHAR(10), IN Group1ID VARCHAR(250), IN Group2ID VARCHAR(250), IN Group3ID VARCHAR(250), IN iObject TINYINT, IN iData TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Lines(SessionID, Date1, Date2, '', '', '', '', '', '', '', '', iData, iObject, 1, 0, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT x.Group1ID, x.Group2ID, x.DetailID, SUM(x.QtyUM1) AS QtyUM1, SUM(x.BaseAmt) AS BaseAmt, SUM(x.BaseAmtDis) AS BaseAmtDis,
           SUM(x.BaseAmtBefVat) AS BaseAmtBefVat, SUM(x.BaseAmtVat) AS BaseAmtVat, SUM(x.BaseAmtAftVat) AS BaseAmtAftVat
      FROM (SELECT SM_fnGroup(Option1ID, l.ZoneID, l.ProvinceID, l.ObjGrpID, l.ObjectID, l.DebtObjID, l.StaffID, l.ItemGrpID, l.ItemPlanID, l.ItemID, l.SOID, l.DocumentDate, l.DocumentID) AS Group1ID,
                   SM_fnGroup(Option2ID, l.ZoneID, l.ProvinceID, l.ObjGrpID, l.ObjectID, l.DebtObjID, l.StaffID, l.ItemGrpID, l.ItemPlanID, l.ItemID, l.SOID, l.DocumentDate, l.DocumentID) AS Group2ID,
                   SM_fnGroup(Option3ID, l.ZoneID, l.ProvinceID, l.ObjGrpID, l.ObjectID, l.DebtObjID, l.StaffID, l.ItemGrpID, l.ItemPlanID, l.ItemID, l.SOID, l.DocumentDate, l.DocumentID) AS DetailID,
                   l.QtyUM1, l.BaseAmt, l.BaseAmtDis, l.BaseAmtBefVat, l.BaseAmtVat, l.BaseAmtAftVat
              FROM SM_tmpLine l) x
     WHERE PM_fnPick(SessionID, 'G1', Group1ID, x.Group1ID) AND PM_fnPick(SessionID, 'G2', Group2ID, x.Group2ID)
       AND PM_fnPick(SessionID, 'G3', Group3ID, x.DetailID)
     GROUP BY x.Group1ID, x.Group2ID, x.DetailID ORDER BY x.Group1ID, x.Group2ID, x.DetailID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp14Pivot', IsReturn);
END //

-- Bán hàng theo nhân viên: each salesman's sales by customer and item.
CREATE PROCEDURE SM_rpt41Staff(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(250), IN StaffID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsGift BOOLEAN, IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Lines(SessionID, Date1, Date2, ObjectID, StaffID, '', '', ItemGrpID, ItemID, '', '', iData, iObject, IsGift, 0, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.TransID, l.DocumentID, l.StaffID, MAX(l.StaffName) AS StaffName, l.ObjectID, MAX(l.ObjectName1) AS ObjectName1, l.ItemID,
           MAX(l.ItemName1) AS ItemName1,
           MAX(l.ItemGrpID) AS ItemGrpID, SUM(l.QtyUM1) AS QtyUM1, SUM(l.BaseAmt) AS BaseAmt, SUM(l.BaseAmtDis) AS BaseAmtDis,
           SUM(l.BaseAmtBefVat) AS BaseAmtBefVat, SUM(l.BaseAmtVat) AS BaseAmtVat, SUM(l.BaseAmtAftVat) AS BaseAmtAftVat
      FROM SM_tmpLine l GROUP BY l.StaffID, l.ObjectID, l.ItemID, l.TransID, l.DocumentID ORDER BY l.StaffID, l.ObjectID, l.ItemID, l.DocumentID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp41Staff,SM_tmp11Journal2', IsReturn);
END //

-- Bán hàng theo người giao hàng: each deliverer's notes and returns, line by line.
CREATE PROCEDURE SM_rpt42Deliver(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(250), IN DeliverID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsGift BOOLEAN, IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Lines(SessionID, Date1, Date2, ObjectID, '', DeliverID, '', ItemGrpID, ItemID, '', '', iData, iObject, IsGift, 0, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.DeliverID, l.DeliverName, l.TransID, l.MRowID, l.DocumentID, l.DocumentDate, l.ObjectID, l.ObjectName1, l.Memo1, l.ItemID, l.ItemName1,
           l.UMID, l.QtyUM, l.QtyUM1, l.UnitUM, l.BaseAmt, l.BaseAmtDis, l.BaseAmtBefVat, l.BaseAmtVat, l.BaseAmtAftVat
      FROM SM_tmpLine l ORDER BY l.DeliverID, l.DocumentDate, l.DocumentID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp42Deliver', IsReturn);
END //

-- Phân tích bán hàng: each customer's and item's revenue, cost of goods and margin, a row a document (TransID, DocumentID: the one a row
-- opens).
CREATE PROCEDURE SM_rpt59Analysis(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(250), IN StaffID VARCHAR(250),
    IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250),
    IN iData TINYINT, IN iObject TINYINT, IN IsDebtObj BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN,
    IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Lines(SessionID, Date1, Date2, ObjectID, StaffID, '', StoreID, ItemGrpID, ItemID, ColorID, SizeID, iData, iObject, 1, IsDebtObj, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.TransID, l.DocumentID, l.ObjectID, MAX(l.ObjectName1) AS ObjectName1, l.ItemID, MAX(l.ItemName1) AS ItemName1,
           MAX(l.ItemGrpID) AS ItemGrpID, SUM(l.QtyUM1) AS QtyUM1, SUM(l.BaseAmtBefVat) AS BaseAmtBefVat, SUM(l.CostAmt) AS CostAmt, SUM(l.BaseAmtBefVat - l.CostAmt) AS ProfitAmt
      FROM SM_tmpLine l GROUP BY l.ObjectID, l.ItemID, l.TransID, l.DocumentID ORDER BY l.ObjectID, l.ItemID, l.DocumentID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp59Analysis1,SM_tmp59Analysis2', IsReturn);
END //

DELIMITER ;

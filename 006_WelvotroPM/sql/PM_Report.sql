-- Purchase reports on the receipts (PI) and returns (PT): PM11 PM_rptJournal, PM12 PM_rptItemDetail, PM13 PM_rptItemSum, PM15
-- PM_rptReturn, PM21 PM_rptPriceNearest, PM22 PM_rptPriceAvg. Each takes the lines of the period through PM_spReport_Lines, fills z<OutputName>_PM_tmp<report>1 (print) and 2
-- (pivot) and returns its rows for the grid when IsReturn. A filter ('' or '%': all; '<Listed>': the codes picked under SessionID in
-- CZ_tblPrintListed for its list; else that code) is tested by PM_fnPick.

DELIMITER //

CREATE FUNCTION PM_fnPick(SessionID VARCHAR(50), ListID VARCHAR(20), Filter VARCHAR(250), Value VARCHAR(250)) RETURNS BOOLEAN
    READS SQL DATA
BEGIN
    IF IFNULL(Filter, '') IN ('', '%') THEN RETURN TRUE; END IF;
    IF Filter = '<Listed>' THEN
        RETURN EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = ListID AND p.PrintID = Value);
    END IF;
    RETURN Value LIKE REPLACE(Filter, '*', '%');
END //

-- Adds to the session table Tbl a column a day from Date1 to Date2, named yyyyMMdd as the screens' day columns
-- (JS_BandLayout.DateColAdd) read them: each row's AmtCol under its day DateCol, Date1's column also taking the rows dated before it.
CREATE PROCEDURE PM_spReport_Days(IN Tbl VARCHAR(64), IN DateCol VARCHAR(64), IN AmtCol VARCHAR(64), IN Date1 DATE, IN Date2 DATE)
BEGIN
    DECLARE d DATE DEFAULT Date1;
    DECLARE vAdd TEXT DEFAULT '';
    DECLARE vSet TEXT DEFAULT '';
    WHILE d <= Date2 AND DATEDIFF(d, Date1) < 400 DO
        SET vAdd = CONCAT(vAdd, ', ADD `', DATE_FORMAT(d, '%Y%m%d'), '` DECIMAL(18,4) NOT NULL DEFAULT 0');
        SET vSet = CONCAT(vSet, ', t.`', DATE_FORMAT(d, '%Y%m%d'), '` = IF(DATE(t.', DateCol, IF(d = Date1, ') <= ''', ') = '''), d, ''', t.', AmtCol, ', 0)');
        SET d = d + INTERVAL 1 DAY;
    END WHILE;
    IF vAdd <> '' THEN
        SET @PM_sql = CONCAT('ALTER TABLE ', Tbl, SUBSTRING(vAdd, 2));
        PREPARE PM_stmt FROM @PM_sql; EXECUTE PM_stmt; DEALLOCATE PREPARE PM_stmt;
        SET @PM_sql = CONCAT('UPDATE ', Tbl, ' t SET', SUBSTRING(vSet, 2));
        PREPARE PM_stmt FROM @PM_sql; EXECUTE PM_stmt; DEALLOCATE PREPARE PM_stmt;
    END IF;
END //

-- PM_tmpLine: the lines of the receipts and returns of TransIDs ('PI', 'PT' or 'PI,PT') dated Date1..Date2 that the filters take;
-- iObject 2 takes domestic vendors' documents only, 3 imports only; the branches picked (ADB, CZ_fnBranch).
CREATE PROCEDURE PM_spReport_Lines(IN SessionID VARCHAR(50), IN TransIDs VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN IvmAcctID VARCHAR(250),
    IN ObjectID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250),
    IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsBranch BOOLEAN, IN CreatorID VARCHAR(250))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpLine;
    CREATE TEMPORARY TABLE PM_tmpLine AS
    SELECT e.TransID, e.MRowID, e.DocumentID, e.DocumentDate, e.BranchID, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, e.Memo1,
           e.OrglID, e.CreatorID, r.DebtAcctID, r.IsImport, IFNULL(v.InvSeri, '') AS InvSeri, IFNULL(v.InvNo, '') AS InvNo, v.InvDate,
           i.RowID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemGrpID, '') AS ItemGrpID, i.ColorID, i.SizeID, i.AbcID,
           i.UMID, IFNULL(u.UMName1, i.UMID) AS UMName, i.QtyUM, IFNULL(c.UMID1, '') AS UMID1, IFNULL(u1.UMName1, IFNULL(c.UMID1, '')) AS UM1Name,
           i.QtyUM1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(u2.UMName1, IFNULL(c.UMID2, '')) AS UM2Name, i.QtyUM2, i.CostUM, i.OrglAmt,
           i.BaseAmt, i.BaseAmtDis, i.BaseAmtTax, i.BaseAmtEcs, i.OrglAmtBefVat, i.BaseAmtBefVat, i.VatID, i.OrglAmtVat, i.BaseAmtVat,
           i.BaseAmtBefVat + i.BaseAmtVat AS BaseAmtAftVat, i.StoreID, i.LocalID, i.IvmAcctID, i.Remark1, IFNULL(p.OrderID, '') AS POID
      FROM GA_tblEntry e JOIN PM_tblReceive r ON r.MRowID = e.MRowID JOIN PM_tblReceiveItem i ON i.MRowID = e.MRowID
      LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = ''
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
      LEFT JOIN CL_tblItemUM u ON u.UMID = i.UMID LEFT JOIN CL_tblItemUM u1 ON u1.UMID = c.UMID1 LEFT JOIN CL_tblItemUM u2 ON u2.UMID = c.UMID2
      LEFT JOIN PM_tblOrder p ON p.MRowID = i.POMRowID
     WHERE FIND_IN_SET(e.TransID, TransIDs) AND e.DocumentDate BETWEEN Date1 AND Date2 AND e.iData IN (1, IFNULL(iData, e.iData))
       AND (IFNULL(iObject, 1) NOT IN (2, 3) OR r.IsImport = (iObject = 3))
       AND CZ_fnBranch(SessionID, 'ADB', e.BranchID)
       AND PM_fnPick(SessionID, 'CLA', IvmAcctID, i.IvmAcctID) AND PM_fnPick(SessionID, 'CLO', ObjectID, e.ObjectID)
       AND PM_fnPick(SessionID, 'CLS', StoreID, i.StoreID) AND PM_fnPick(SessionID, 'CLIG', ItemGrpID, IFNULL(c.ItemGrpID, ''))
       AND PM_fnPick(SessionID, 'CLI', ItemID, i.ItemID) AND PM_fnPick(SessionID, 'CLIC', ColorID, i.ColorID)
       AND PM_fnPick(SessionID, 'CLIZ', SizeID, i.SizeID) AND PM_fnPick(SessionID, 'ADU', CreatorID, e.CreatorID);
END //

-- Writes PM_tmpOut as z<OutputName>_<Name>1 and 2; returns its rows when IsReturn.
CREATE PROCEDURE PM_spReport_Output(IN OutputName VARCHAR(100), IN Name VARCHAR(50), IN IsReturn BOOLEAN)
BEGIN
    DECLARE n INT DEFAULT 1;
    WHILE n <= 2 DO
        SET @PM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_', Name, n), '`', '``'), '`');
        SET @PM_sql = CONCAT('DROP TABLE IF EXISTS ', @PM_tbl);
        PREPARE PM_stmt FROM @PM_sql; EXECUTE PM_stmt; DEALLOCATE PREPARE PM_stmt;
        SET @PM_sql = CONCAT('CREATE TABLE ', @PM_tbl, ' AS SELECT o.* FROM PM_tmpOut o');
        PREPARE PM_stmt FROM @PM_sql; EXECUTE PM_stmt; DEALLOCATE PREPARE PM_stmt;
        SET n = n + 1;
    END WHILE;
    IF IsReturn THEN SELECT o.* FROM PM_tmpOut o; END IF;
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    DROP TEMPORARY TABLE IF EXISTS PM_tmpLine;
END //

-- Nhật ký mua hàng: each receipt of the period with its invoice and its totals.
CREATE PROCEDURE PM_rptJournal(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250),
    IN iData TINYINT, IN iObject TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(250), IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spReport_Lines(SessionID, 'PI', Date1, Date2, IvmAcctID, ObjectID, StoreID, ItemGrpID, ItemID, ColorID, SizeID, iData, iObject,
                           IsBranch, CreatorID);
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS
    SELECT l.TransID, l.MRowID, l.DocumentID, l.DocumentDate, l.BranchID, l.ObjectID, l.ObjectName1, l.Memo1, l.OrglID, l.DebtAcctID, l.InvSeri,
           l.InvNo, l.InvDate, l.CreatorID, SUM(l.OrglAmtBefVat) AS OrglAmtBefVat, SUM(l.BaseAmtBefVat) AS BaseAmtBefVat,
           SUM(l.BaseAmtVat) AS BaseAmtVat, SUM(l.BaseAmtAftVat) AS BaseAmtAftVat
      FROM PM_tmpLine l
     GROUP BY l.TransID, l.MRowID, l.DocumentID, l.DocumentDate, l.BranchID, l.ObjectID, l.ObjectName1, l.Memo1, l.OrglID, l.DebtAcctID, l.InvSeri,
              l.InvNo, l.InvDate, l.CreatorID
     ORDER BY l.DocumentDate, l.DocumentID;
    CALL PM_spReport_Output(OutputName, 'PM_tmpJournal', IsReturn);
END //

-- Bảng kê mua hàng (chi tiết): each line received in the period.
CREATE PROCEDURE PM_rptItemDetail(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250),
    IN iData TINYINT, IN iObject TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spReport_Lines(SessionID, 'PI', Date1, Date2, IvmAcctID, ObjectID, StoreID, ItemGrpID, ItemID, ColorID, SizeID, iData, iObject,
                           IsBranch, '');
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS SELECT l.* FROM PM_tmpLine l ORDER BY l.DocumentDate, l.DocumentID, l.RowID;
    CALL PM_spReport_Output(OutputName, 'PM_tmpItemDetail', IsReturn);
END //

-- Bảng kê mua hàng (tổng hợp): each item's quantities and amounts received, returned and net in the period.
CREATE PROCEDURE PM_rptItemSum(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250),
    IN iData TINYINT, IN iObject TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spReport_Lines(SessionID, 'PI,PT', Date1, Date2, IvmAcctID, ObjectID, StoreID, ItemGrpID, ItemID, ColorID, SizeID, iData, iObject,
                           IsBranch, '');
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS
    SELECT l.ItemID, l.ItemName1, l.ItemGrpID, l.ColorID, l.SizeID, l.UMID1, l.UM1Name,
           SUM(IF(l.TransID = 'PI', l.QtyUM1, 0)) AS QtyIn, SUM(IF(l.TransID = 'PT', l.QtyUM1, 0)) AS QtyOut,
           SUM(IF(l.TransID = 'PT', -1, 1) * l.QtyUM1) AS QtyUM1, SUM(IF(l.TransID = 'PI', l.BaseAmtBefVat, 0)) AS AmtIn,
           SUM(IF(l.TransID = 'PT', l.BaseAmtBefVat, 0)) AS AmtOut, SUM(IF(l.TransID = 'PT', -1, 1) * l.BaseAmtBefVat) AS BaseAmtBefVat,
           SUM(IF(l.TransID = 'PT', -1, 1) * l.BaseAmtVat) AS BaseAmtVat, SUM(IF(l.TransID = 'PT', -1, 1) * l.BaseAmtAftVat) AS BaseAmtAftVat
      FROM PM_tmpLine l
     GROUP BY l.ItemID, l.ItemName1, l.ItemGrpID, l.ColorID, l.SizeID, l.UMID1, l.UM1Name
     ORDER BY l.ItemID, l.ColorID, l.SizeID;
    CALL PM_spReport_Output(OutputName, 'PM_tmpItemSum', IsReturn);
END //

-- Bảng kê trả lại hàng mua: each line returned to the vendors in the period.
CREATE PROCEDURE PM_rptReturn(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250),
    IN iData TINYINT, IN iObject TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spReport_Lines(SessionID, 'PT', Date1, Date2, IvmAcctID, ObjectID, StoreID, ItemGrpID, ItemID, ColorID, SizeID, iData, iObject,
                           IsBranch, '');
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS SELECT l.* FROM PM_tmpLine l ORDER BY l.DocumentDate, l.DocumentID, l.RowID;
    CALL PM_spReport_Output(OutputName, 'PM_tmpReturn', IsReturn);
END //

-- Bảng giá mua bình quân: each item's quantity received in the period (in unit 1), its amount before VAT and its average, lowest and
-- highest cost a unit 1.
CREATE PROCEDURE PM_rptPriceAvg(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spReport_Lines(SessionID, 'PI', Date1, Date2, '', ObjectID, '', ItemGrpID, ItemID, ColorID, SizeID, iData, iObject, IsBranch, '');
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS
    SELECT l.ItemID, l.ItemName1, l.ItemGrpID, l.ColorID, l.SizeID, l.UMID1, l.UM1Name, SUM(l.QtyUM1) AS QtyUM1,
           SUM(l.BaseAmtBefVat) AS BaseAmtBefVat, IF(SUM(l.QtyUM1) = 0, 0, SUM(l.BaseAmtBefVat) / SUM(l.QtyUM1)) AS CostAvg,
           MIN(IF(l.QtyUM1 = 0, 0, l.BaseAmtBefVat / l.QtyUM1)) AS CostMin, MAX(IF(l.QtyUM1 = 0, 0, l.BaseAmtBefVat / l.QtyUM1)) AS CostMax
      FROM PM_tmpLine l
     GROUP BY l.ItemID, l.ItemName1, l.ItemGrpID, l.ColorID, l.SizeID, l.UMID1, l.UM1Name
     ORDER BY l.ItemID, l.ColorID, l.SizeID;
    CALL PM_spReport_Output(OutputName, 'PM_tmpPriceAvg', IsReturn);
END //

-- Bảng giá mua gần nhất: each item's last receipt line of the period (latest date, then number) with its vendor and cost.
CREATE PROCEDURE PM_rptPriceNearest(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spReport_Lines(SessionID, 'PI', Date1, Date2, '', ObjectID, '', ItemGrpID, ItemID, ColorID, SizeID, iData, iObject, IsBranch, '');
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS
    SELECT q.TransID, q.MRowID, q.DocumentID, q.DocumentDate, q.ObjectID, q.ObjectName1, q.ItemID, q.ItemName1, q.ItemGrpID, q.ColorID,
           q.SizeID, q.UMID, q.UMName, q.QtyUM, q.CostUM, q.OrglID, q.UMID1, q.UM1Name, q.QtyUM1,
           IF(q.QtyUM1 = 0, 0, q.BaseAmtBefVat / q.QtyUM1) AS Cost1, q.BaseAmtBefVat
      FROM (SELECT l.*, ROW_NUMBER() OVER (PARTITION BY l.ItemID, l.ColorID, l.SizeID ORDER BY l.DocumentDate DESC, l.DocumentID DESC, l.RowID DESC) AS n
              FROM PM_tmpLine l) q
     WHERE q.n = 1
     ORDER BY q.ItemID, q.ColorID, q.SizeID;
    CALL PM_spReport_Output(OutputName, 'PM_tmpPriceNearest', IsReturn);
END //

DELIMITER ;

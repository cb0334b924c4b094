-- Outsourcing reports (OM43 OM_rptProduct through MM_rptProduct in 027_WelvotroMM/sql/MM_Report.sql, OM45 OM_rptCompareF, OM48 OM_rptCosting, OM49 OM_rptAnalysis,
-- OM59 OM_rptAssessment), from the outsourcing orders (MM_tblOrder, OO), the products received (OF) and returned (OT) against them
-- (GA_tblEntry with MM_tblProductF, MOMRowID the order) and the invoices billing those (OM_tblInvoiceItem). Each fills
-- z<OutputName>_<table>1 (print) and 2 (pivot) and returns its rows for the grid when IsReturn.

DELIMITER //

-- Writes the session table OM_tmpOut as z<OutputName>_<Name>1 and 2; returns its rows when IsReturn.
CREATE PROCEDURE OM_spReport_Output(IN OutputName VARCHAR(100), IN Name VARCHAR(50), IN IsReturn BOOLEAN)
BEGIN
    DECLARE i INT DEFAULT 1;
    WHILE i <= 2 DO
        SET @OM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_', Name, i), '`', '``'), '`');
        SET @OM_sql = CONCAT('DROP TABLE IF EXISTS ', @OM_tbl);
        PREPARE OM_stmt FROM @OM_sql; EXECUTE OM_stmt; DEALLOCATE PREPARE OM_stmt;
        SET @OM_sql = CONCAT('CREATE TABLE ', @OM_tbl, ' AS SELECT o.* FROM OM_tmpOut o');
        PREPARE OM_stmt FROM @OM_sql; EXECUTE OM_stmt; DEALLOCATE PREPARE OM_stmt;
        SET i = i + 1;
    END WHILE;
    IF IsReturn THEN SELECT o.* FROM OM_tmpOut o; END IF;
    DROP TEMPORARY TABLE IF EXISTS OM_tmpOut;
END //

-- OM_tmpLine: the product lines of the outsourcing orders (OO) dated up to Date2 and of the receipts (OF) and returns (OT) dated
-- Date1..Date2, of the branches picked under SessionID (ListID ADB; none takes all); ObjectID, MOID (the order's number or key),
-- ItemID and StageID: '' or '%' all, '<Listed>' the codes picked under SessionID (CLO, MO, ItemList, CLXMS), else that code. Qty is
-- the quantity in unit 1 (unit 2 when iUM is 2), signed: ordered on OO lines, received on OF lines, returned (negative) on OT lines.
CREATE PROCEDURE OM_spReport_Lines(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN MOID VARCHAR(50),
    IN ItemID VARCHAR(50), IN StageID VARCHAR(50), IN iUM TINYINT, IN ItemList VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS OM_tmpPick;
    CREATE TEMPORARY TABLE OM_tmpPick AS
    SELECT p.ListID, p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = IFNULL(SessionID, '') AND p.PrintID <> '';
    DROP TEMPORARY TABLE IF EXISTS OM_tmpLine;
    CREATE TEMPORARY TABLE OM_tmpLine AS
    SELECT q.*, o.OrderID AS MOID, o.OrderDate AS MODate, o.StageID, IFNULL(c.ObjectName1, '') AS ObjectName1,
           IFNULL(t.ItemName1, '') AS ItemName1, IFNULL(t.ItemGrpID, '') AS ItemGrpID, IFNULL(IF(iUM = 2, t.UMID2, t.UMID1), '') AS UMID1
      FROM (SELECT 'OO' AS TransID, o.MRowID, o.OrderID AS DocumentID, o.OrderDate AS DocumentDate, o.BranchID, o.ObjectID,
                   o.MRowID AS MOMRowID, f.RowID, f.FItemID, f.FColorID, f.FSizeID, IF(iUM = 2, f.QtyUM2, f.QtyUM1) AS Qty, f.UMID, f.QtyUM,
                   f.CostOM, f.AmtBefVat, f.AmtOfVat, f.DateTime2 AS DevDate, 0 AS AmtInv, f.SOMRowID, f.MPMRowID, f.SODRowID, o.CreatorID
              FROM MM_tblOrder o JOIN MM_tblOrderF f ON f.MRowID = o.MRowID
             WHERE o.TransID = 'OO' AND f.IsScrap = 0 AND o.OrderDate <= Date2
            UNION ALL
            SELECT e.TransID, e.MRowID, e.DocumentID, e.DocumentDate, e.BranchID, e.ObjectID, f.MOMRowID, f.RowID, f.FItemID, f.FColorID,
                   f.FSizeID, IF(e.TransID = 'OT', -1, 1) * IF(iUM = 2, f.QtyUM2, f.QtyUM1), f.UMID, IF(e.TransID = 'OT', -1, 1) * f.QtyUM,
                   f.CostOM, IF(e.TransID = 'OT', -1, 1) * f.AmtBefVat, IF(e.TransID = 'OT', -1, 1) * f.AmtOfVat, NULL,
                   IFNULL((SELECT IF(i.IsOT, -1, 1) * i.AmtBefVat FROM OM_tblInvoiceItem i WHERE i.RowID = f.RowID), 0), f.SOMRowID,
                   f.MPMRowID, f.SODRowID, e.CreatorID
              FROM GA_tblEntry e JOIN MM_tblProductF f ON f.MRowID = e.MRowID
             WHERE e.TransID IN ('OF', 'OT') AND f.IsScrap = 0 AND e.DocumentDate BETWEEN Date1 AND Date2) q
      JOIN MM_tblOrder o ON o.MRowID = q.MOMRowID
      LEFT JOIN CL_tblObjectList c ON c.ObjectID = q.ObjectID LEFT JOIN CL_tblItemList t ON t.ItemID = q.FItemID
     WHERE (CZ_fnBranch(SessionID, 'ADB', q.BranchID))
       AND (IFNULL(ObjectID, '') IN ('', '%') OR q.ObjectID = ObjectID
            OR (ObjectID = '<Listed>' AND q.ObjectID IN (SELECT k.PrintID FROM OM_tmpPick k WHERE k.ListID = 'CLO')))
       AND (IFNULL(MOID, '') IN ('', '%') OR o.OrderID = MOID OR o.MRowID = MOID
            OR (MOID = '<Listed>' AND (o.OrderID IN (SELECT k.PrintID FROM OM_tmpPick k WHERE k.ListID = 'MO')
                                       OR o.MRowID IN (SELECT k.PrintID FROM OM_tmpPick k WHERE k.ListID = 'MO'))))
       AND WM_fnIn(SessionID, ItemList, q.FItemID, ItemID) AND WM_fnIn(SessionID, 'CLXMS', o.StageID, StageID);
    DROP TEMPORARY TABLE IF EXISTS OM_tmpPick;
END //

-- Keeps in OM_tmpLine the lines whose sales order (SO), plan (MP), sales order's item (CLIR) and creator (ADU: the order's, on
-- order lines, else the voucher's) pass the pickers (WM_fnIn).
CREATE PROCEDURE OM_spReport_Keep(IN SessionID VARCHAR(50), IN SOID VARCHAR(50), IN MPID VARCHAR(50), IN RItemID VARCHAR(50),
    IN CreatorID VARCHAR(50))
BEGIN
    DELETE l FROM OM_tmpLine l LEFT JOIN SM_tblOrder s ON s.MRowID = l.SOMRowID LEFT JOIN MM_tblMaster p ON p.MRowID = l.MPMRowID
      LEFT JOIN SM_tblOrderItem d ON d.RowID = l.SODRowID
     WHERE NOT (WM_fnIn(SessionID, 'SO', IFNULL(s.OrderID, ''), SOID) AND WM_fnIn(SessionID, 'MP', IFNULL(p.MasterID, ''), MPID)
                AND WM_fnIn(SessionID, 'CLIR', IFNULL(d.ItemID, l.FItemID), RItemID) AND WM_fnIn(SessionID, 'ADU', l.CreatorID, CreatorID));
END //

-- Đối chiếu gia công: each order line of the vendors with what was received and returned against it in the period and what is
-- left to deliver (ordered - received + returned).
CREATE PROCEDURE OM_rptCompareF(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN MOID VARCHAR(50),
    IN StoreID VARCHAR(50), IN iStore TINYINT, IN iReport TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN SignID VARCHAR(50),
    IN OutputName VARCHAR(100))
BEGIN
    CALL OM_spReport_Lines(SessionID, Date1, Date2, ObjectID, MOID, '', '', 1, 'CLI');
    -- A receipt's or return's line counts where the materials it used lay in the store picked (CLS) and of the kind iStore (1 the
    -- outsourcing stores, 2 the consignment ones, else both); one that used none counts.
    DELETE l FROM OM_tmpLine l
     WHERE l.TransID <> 'OO' AND EXISTS (SELECT 1 FROM MM_tblProductM m WHERE m.MRowID = l.MRowID)
       AND NOT EXISTS (SELECT 1 FROM MM_tblProductM m JOIN CL_tblStoreList s ON s.StoreID = m.StoreID
                        WHERE m.MRowID = l.MRowID AND WM_fnIn(SessionID, 'CLS', m.StoreID, StoreID)
                          AND (IFNULL(iStore, 3) NOT IN (1, 2) OR s.iStore = iStore));
    DROP TEMPORARY TABLE IF EXISTS OM_tmpOut;
    CREATE TEMPORARY TABLE OM_tmpOut AS
    SELECT 'OO' AS TransID, l.MOMRowID, l.MOID, l.MODate, l.ObjectID, l.ObjectName1, l.StageID, l.FItemID, l.ItemName1, l.FColorID,
           l.FSizeID, l.UMID1, SUM(IF(l.TransID = 'OO', l.Qty, 0)) AS QtyOO, SUM(IF(l.TransID = 'OF', l.Qty, 0)) AS QtyOF,
           -SUM(IF(l.TransID = 'OT', l.Qty, 0)) AS QtyOT, SUM(IF(l.TransID = 'OO', l.Qty, -l.Qty)) AS QtyBal,
           SUM(IF(l.TransID = 'OO', 0, l.AmtBefVat)) AS AmtBefVat, SUM(IF(l.TransID = 'OO', 0, l.AmtOfVat)) AS AmtOfVat,
           SUM(l.AmtInv) AS AmtInv
      FROM OM_tmpLine l
     GROUP BY l.MOMRowID, l.MOID, l.MODate, l.ObjectID, l.ObjectName1, l.StageID, l.FItemID, l.ItemName1, l.FColorID, l.FSizeID, l.UMID1
    HAVING SUM(IF(l.TransID = 'OO', 0, 1)) > 0 OR SUM(IF(l.TransID = 'OO', l.Qty, -l.Qty)) <> 0
     ORDER BY l.ObjectID, l.MODate, l.MOID, l.FItemID;
    DROP TEMPORARY TABLE IF EXISTS OM_tmpLine;
    CALL OM_spReport_Output(OutputName, 'MM_tmpCompareF', IsReturn);
END //

-- Tổng hợp chi phí gia công: each order's outsourcing cost in the period (received less returned) and what of it was billed.
CREATE PROCEDURE OM_rptCosting(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL OM_spReport_Lines(SessionID, Date1, Date2, ObjectID, MOID, '', StageID, 1, 'CLI');
    CALL OM_spReport_Keep(SessionID, SOID, MPID, '', '');
    DROP TEMPORARY TABLE IF EXISTS OM_tmpOut;
    CREATE TEMPORARY TABLE OM_tmpOut AS
    SELECT 'OO' AS TransID, l.MOMRowID, l.MOID AS DocumentID, l.MODate, IF(IsBranch, l.BranchID, '') AS BranchID, l.ObjectID,
           l.ObjectName1, l.StageID, SUM(l.Qty) AS QtyUM1, SUM(l.AmtBefVat) AS AmtBefVat, SUM(l.AmtOfVat) AS AmtOfVat,
           SUM(l.AmtBefVat + l.AmtOfVat) AS AmtAftVat, SUM(l.AmtInv) AS AmtInv, SUM(l.AmtBefVat) - SUM(l.AmtInv) AS AmtNotInv
      FROM OM_tmpLine l
     WHERE l.TransID <> 'OO'
     GROUP BY l.MOMRowID, l.MOID, l.MODate, IF(IsBranch, l.BranchID, ''), l.ObjectID, l.ObjectName1, l.StageID
     ORDER BY l.ObjectID, l.MODate, l.MOID;
    DROP TEMPORARY TABLE IF EXISTS OM_tmpLine;
    CALL OM_spReport_Output(OutputName, 'OM_tmpCosting', IsReturn);
END //

-- Phân tích gia công: every order, receipt and return line of the period (items picked under CLIF, colours CLIC, sizes CLIZ), for
-- the pivot; iFilter 1 leaves out the receipts' adjustments (lines of OF that receive no quantity or take some off), 2 prints all.
CREATE PROCEDURE OM_rptAnalysis(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN ItemGrpID VARCHAR(50),
    IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN iFilter TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL OM_spReport_Lines(SessionID, Date1, Date2, ObjectID, '', ItemID, '', 1, 'CLIF');
    DROP TEMPORARY TABLE IF EXISTS OM_tmpOut;
    CREATE TEMPORARY TABLE OM_tmpOut AS
    SELECT l.TransID, l.MRowID, l.DocumentID, l.DocumentDate, DATE_FORMAT(l.DocumentDate, '%Y/%m') AS PeriodID,
           IF(IsBranch, l.BranchID, '') AS BranchID, l.ObjectID, l.ObjectName1, l.MOID, l.StageID, l.ItemGrpID, l.FItemID, l.ItemName1,
           l.FColorID, l.FSizeID, l.UMID1, IF(l.TransID = 'OO', l.Qty, 0) AS QtyOO, IF(l.TransID = 'OF', l.Qty, 0) AS QtyOF,
           IF(l.TransID = 'OT', -l.Qty, 0) AS QtyOT, IF(l.TransID = 'OO', 0, l.AmtBefVat) AS AmtBefVat, l.AmtInv
      FROM OM_tmpLine l
     WHERE (l.TransID <> 'OO' OR l.DocumentDate >= Date1)
       AND (IFNULL(ItemGrpID, '') IN ('', '%') OR l.ItemGrpID = ItemGrpID
            OR (ItemGrpID = '<Listed>' AND l.ItemGrpID IN (SELECT p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = 'CLIG')))
       AND WM_fnIn(SessionID, 'CLIC', l.FColorID, ColorID) AND WM_fnIn(SessionID, 'CLIZ', l.FSizeID, SizeID)
       AND (IFNULL(iFilter, 1) <> 1 OR l.TransID <> 'OF' OR l.Qty > 0)
     ORDER BY l.DocumentDate, l.DocumentID, l.RowID;
    DROP TEMPORARY TABLE IF EXISTS OM_tmpLine;
    CALL OM_spReport_Output(OutputName, 'OM_tmpAnalysis', IsReturn);
END //

-- Theo dõi năng lực nhà gia công: each order line due by Date2 (or received in the period) of the vendors, with what was received
-- (less returned) by its deadline and in all, its progress in percent (ProgPer) and its deadline (DevDate).
CREATE PROCEDURE OM_rptAssessment(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN ItemGrpID VARCHAR(50),
    IN ItemID VARCHAR(50), IN iUM TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL OM_spReport_Lines(SessionID, Date1, Date2, ObjectID, '', ItemID, '', iUM, 'CLI');
    DROP TEMPORARY TABLE IF EXISTS OM_tmpOrd;
    CREATE TEMPORARY TABLE OM_tmpOrd AS SELECT l.* FROM OM_tmpLine l WHERE l.TransID = 'OO';
    DROP TEMPORARY TABLE IF EXISTS OM_tmpRec;
    CREATE TEMPORARY TABLE OM_tmpRec AS
    SELECT l.MOMRowID, l.FItemID, l.FColorID, l.FSizeID, SUM(l.Qty) AS Qty, MAX(l.DocumentDate) AS LastDate,
           SUM(IF(l.DocumentDate <= IFNULL(o.DevDate, l.DocumentDate), l.Qty, 0)) AS QtyOnTime
      FROM OM_tmpLine l LEFT JOIN OM_tmpOrd o ON o.MOMRowID = l.MOMRowID AND o.FItemID = l.FItemID AND o.FColorID = l.FColorID AND o.FSizeID = l.FSizeID
     WHERE l.TransID <> 'OO' GROUP BY l.MOMRowID, l.FItemID, l.FColorID, l.FSizeID;
    DROP TEMPORARY TABLE IF EXISTS OM_tmpOut;
    CREATE TEMPORARY TABLE OM_tmpOut AS
    SELECT 'OO' AS TransID, d.MRowID, d.DocumentID, d.DocumentDate, IF(IsBranch, d.BranchID, '') AS BranchID, d.ObjectID, d.ObjectName1,
           d.StageID, d.ItemGrpID, d.FItemID, d.ItemName1, d.FColorID, d.FSizeID, d.UMID1, d.Qty AS QtyOO,
           IFNULL(r.Qty, 0) AS QtyOF, IFNULL(r.QtyOnTime, 0) AS QtyOnTime, d.Qty - IFNULL(r.Qty, 0) AS QtyBal,
           IF(d.Qty = 0, 0, ROUND(IFNULL(r.Qty, 0) * 100 / d.Qty, 2)) AS ProgPer, IFNULL(d.DevDate, d.DocumentDate) AS DevDate,
           r.LastDate
      FROM OM_tmpOrd d
      LEFT JOIN OM_tmpRec r ON r.MOMRowID = d.MOMRowID AND r.FItemID = d.FItemID AND r.FColorID = d.FColorID AND r.FSizeID = d.FSizeID
     WHERE (IFNULL(d.DevDate, d.DocumentDate) BETWEEN Date1 AND Date2 OR r.MOMRowID IS NOT NULL)
       AND (IFNULL(ItemGrpID, '') IN ('', '%') OR d.ItemGrpID = ItemGrpID
            OR (ItemGrpID = '<Listed>' AND d.ItemGrpID IN (SELECT p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = 'CLIG')))
     ORDER BY d.ObjectID, IFNULL(d.DevDate, d.DocumentDate), d.DocumentID;
    DROP TEMPORARY TABLE IF EXISTS OM_tmpOrd;
    DROP TEMPORARY TABLE IF EXISTS OM_tmpRec;
    DROP TEMPORARY TABLE IF EXISTS OM_tmpLine;
    CALL OM_spReport_Output(OutputName, 'OM_tmpAssessment', IsReturn);
END //

DELIMITER ;

-- Bảng kê sản phẩm (OM_rptProduct, OM43): the product lines received, on OM's report lines (OM_spReport_Lines in
-- 004_WelvotroOM/sql/OM_Report.sql); it fills z<OutputName>_MM_tmpProduct, which the screen's pivot reads.

DELIMITER //

-- OM_tmpLine for MM41/MM42 (iTrans 2): the product lines of the receipts from production orders (MF) dated Date1..Date2, in the
-- shape and with the filters of OM's lines (OM_spReport_Lines; orders picked under ListID MO, products under CLIF, stages CLXMS).
CREATE PROCEDURE MM_spReport_LinesMF(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN MOID VARCHAR(50),
    IN ItemID VARCHAR(50), IN StageID VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpPick;
    CREATE TEMPORARY TABLE MM_tmpPick AS
    SELECT p.ListID, p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = IFNULL(SessionID, '') AND p.PrintID <> '';
    DROP TEMPORARY TABLE IF EXISTS OM_tmpLine;
    CREATE TEMPORARY TABLE OM_tmpLine AS
    SELECT e.TransID, e.MRowID, e.DocumentID, e.DocumentDate, e.BranchID, e.ObjectID, f.MOMRowID, f.RowID, f.FItemID, f.FColorID, f.FSizeID,
           f.QtyUM1 AS Qty, f.UMID, f.QtyUM, f.CostOM, f.AmtBefVat, f.AmtOfVat, NULL AS DevDate, 0 AS AmtInv, o.OrderID AS MOID,
           o.OrderDate AS MODate, o.StageID, IFNULL(c.ObjectName1, '') AS ObjectName1, IFNULL(t.ItemName1, '') AS ItemName1,
           IFNULL(t.ItemGrpID, '') AS ItemGrpID, IFNULL(t.UMID1, '') AS UMID1, f.SOMRowID, f.MPMRowID, f.SODRowID, e.CreatorID
      FROM GA_tblEntry e JOIN MM_tblProductF f ON f.MRowID = e.MRowID JOIN MM_tblOrder o ON o.MRowID = f.MOMRowID
      LEFT JOIN CL_tblObjectList c ON c.ObjectID = e.ObjectID LEFT JOIN CL_tblItemList t ON t.ItemID = f.FItemID
     WHERE e.TransID = 'MF' AND f.IsScrap = 0 AND e.DocumentDate BETWEEN Date1 AND Date2
       AND CZ_fnBranch(SessionID, 'ADB', e.BranchID)
       AND (IFNULL(ObjectID, '') IN ('', '%') OR e.ObjectID = ObjectID
            OR (ObjectID = '<Listed>' AND e.ObjectID IN (SELECT k.PrintID FROM MM_tmpPick k WHERE k.ListID = 'CLO')))
       AND (IFNULL(MOID, '') IN ('', '%') OR o.OrderID = MOID OR o.MRowID = MOID
            OR (MOID = '<Listed>' AND (o.OrderID IN (SELECT k.PrintID FROM MM_tmpPick k WHERE k.ListID = 'MO')
                                       OR o.MRowID IN (SELECT k.PrintID FROM MM_tmpPick k WHERE k.ListID = 'MO'))))
       AND WM_fnIn(SessionID, 'CLIF', f.FItemID, ItemID) AND WM_fnIn(SessionID, 'CLXMS', o.StageID, StageID);
    DROP TEMPORARY TABLE IF EXISTS MM_tmpPick;
END //

-- Bảng kê sản phẩm gia công (iTrans 3): each line received or returned against an outsourcing order, with what it was billed;
-- iTrans 2 (MM41, MM42): each line received from a production order (MM_spReport_LinesMF).
CREATE PROCEDURE MM_rptProduct(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN FItemID VARCHAR(50), IN iTrans TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    IF IFNULL(iTrans, 3) = 2 THEN
        CALL MM_spReport_LinesMF(SessionID, Date1, Date2, ObjectID, MOID, FItemID, StageID);
    ELSE
        CALL OM_spReport_Lines(SessionID, Date1, Date2, ObjectID, MOID, FItemID, StageID, 1, 'CLIF');
    END IF;
    CALL OM_spReport_Keep(SessionID, SOID, MPID, RItemID, CreatorID);
    SET @MM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_MM_tmpProduct'), '`', '``'), '`');
    SET @MM_sql = CONCAT('DROP TABLE IF EXISTS ', @MM_tbl);
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    SET @MM_sql = CONCAT('CREATE TABLE ', @MM_tbl, ' AS SELECT l.TransID, l.MRowID, l.DocumentID, l.DocumentDate, ',
        'DATE_FORMAT(l.DocumentDate, ''%Y/%m'') AS PeriodID, l.BranchID, l.ObjectID, l.ObjectName1, l.MOID, l.StageID, l.FItemID, ',
        'l.ItemName1, l.ItemGrpID, l.FColorID, l.FSizeID, l.UMID1, l.Qty AS QtyUM1, l.UMID, l.QtyUM, l.CostOM, l.AmtBefVat, l.AmtOfVat, ',
        'l.AmtBefVat + l.AmtOfVat AS AmtAftVat, l.AmtInv FROM OM_tmpLine l WHERE l.TransID <> ''OO'' ',
        'ORDER BY l.DocumentDate, l.DocumentID, l.RowID');
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    IF IsReturn THEN
        SET @MM_sql = CONCAT('SELECT p.* FROM ', @MM_tbl, ' p');
        PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    END IF;
    DROP TEMPORARY TABLE IF EXISTS OM_tmpLine;
END //

DELIMITER ;

DELIMITER //

-- Bảng kê nguyên liệu đã cấp (MM43 detail, MM44 summary): the stock lines issued to production (iTrans 2) or outsourcing (3) orders,
-- or both (1), less those taken back, dated Date1..Date2 (as MM82: neither the clearings, the IE vouchers of SysID MOC, nor the
-- orders' products received); MOID, ObjectID, StageID, SOID, MPID, RItemID, FItemID, MItemID, CreatorID (the voucher's): '' or '%'
-- all, '<Listed>' the codes picked under SessionID (MO, CLO, CLXMS, SO, MP, CLIR, CLIF, CLIM, ADU), else that code; branches picked
-- under ADB when IsBranch. Fills z<OutputName>_MM_tmpMaterialX.
CREATE PROCEDURE MM_rptMaterialX(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN FItemID VARCHAR(50), IN MItemID VARCHAR(50),
    IN iTrans TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpPick;
    CREATE TEMPORARY TABLE MM_tmpPick AS
    SELECT p.ListID, p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = IFNULL(SessionID, '') AND p.PrintID <> '';
    DROP TEMPORARY TABLE IF EXISTS MM_tmpOut;
    CREATE TEMPORARY TABLE MM_tmpOut AS
    SELECT e.TransID, e.MRowID, e.DocumentID, e.DocumentDate, DATE_FORMAT(e.DocumentDate, '%Y/%m') AS PeriodID, e.BranchID, o.ObjectID,
           IFNULL(b.ObjectName1, '') AS ObjectName1, o.StageID, IFNULL(s.StageName1, '') AS StageName1, o.TransID AS TransMO, o.OrderID AS MOID,
           SUBSTRING_INDEX(i.ViewF3ID, '|', 1) AS FItemID, SUBSTRING_INDEX(SUBSTRING_INDEX(i.ViewF3ID, '|', 2), '|', -1) AS FColorID,
           IF(i.ViewF3ID LIKE '%|%|%', SUBSTRING_INDEX(i.ViewF3ID, '|', -1), '') AS FSizeID, IFNULL(p.MasterID, '') AS MPID,
           IFNULL(so.OrderID, '') AS SOID, IFNULL(d.ItemID, '') AS RItemID, IFNULL(d.ColorID, '') AS RColorID, IFNULL(d.SizeID, '') AS RSizeID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemGrpID, '') AS ItemGrpID,
           i.ColorID, i.SizeID, IFNULL(c.UMID1, '') AS UM1Name, IF(i.IsInput, -1, 1) * i.QtyUM1 AS QtyUM1, IFNULL(c.UMID2, '') AS UM2Name,
           IF(i.IsInput, -1, 1) * i.QtyUM2 AS QtyUM2, IF(i.IsInput, -1, 1) * i.CostAmt AS CostAmt
      FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID JOIN MM_tblOrder o ON o.MRowID = i.MOMRowID
      LEFT JOIN MM_tblMaster p ON p.MRowID = i.MPMRowID LEFT JOIN CL_tblObjectList b ON b.ObjectID = o.ObjectID
      LEFT JOIN CL_tblPMStage s ON s.StageID = o.StageID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
      LEFT JOIN SM_tblOrder so ON so.MRowID = i.SOMRowID LEFT JOIN SM_tblOrderItem d ON d.RowID = i.SODRowID
     WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND e.SysID <> 'MOC'
       AND NOT (i.IsInput AND EXISTS (SELECT 1 FROM MM_tblOrderF f WHERE f.MRowID = i.MOMRowID AND f.FItemID = i.ItemID))
       AND (IFNULL(iTrans, 1) NOT IN (2, 3) OR o.TransID = IF(iTrans = 2, 'MO', 'OO'))
       AND (NOT IFNULL(IsBranch, 0) OR CZ_fnBranch(SessionID, 'ADB', e.BranchID))
       AND (IFNULL(MOID, '') IN ('', '%') OR o.OrderID = MOID
            OR (MOID = '<Listed>' AND (o.OrderID IN (SELECT k.PrintID FROM MM_tmpPick k WHERE k.ListID = 'MO')
                                       OR o.MRowID IN (SELECT k.PrintID FROM MM_tmpPick k WHERE k.ListID = 'MO'))))
       AND (IFNULL(ObjectID, '') IN ('', '%') OR o.ObjectID = ObjectID
            OR (ObjectID = '<Listed>' AND o.ObjectID IN (SELECT k.PrintID FROM MM_tmpPick k WHERE k.ListID = 'CLO')))
       AND WM_fnIn(SessionID, 'CLXMS', o.StageID, StageID) AND WM_fnIn(SessionID, 'SO', IFNULL(so.OrderID, ''), SOID)
       AND WM_fnIn(SessionID, 'MP', IFNULL(p.MasterID, ''), MPID) AND WM_fnIn(SessionID, 'CLIR', IFNULL(d.ItemID, ''), RItemID)
       AND WM_fnIn(SessionID, 'CLIF', SUBSTRING_INDEX(i.ViewF3ID, '|', 1), FItemID) AND WM_fnIn(SessionID, 'CLIM', i.ItemID, MItemID)
       AND WM_fnIn(SessionID, 'ADU', e.CreatorID, CreatorID)
     ORDER BY e.DocumentDate, e.DocumentID, i.iRow;
    SET @MM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_MM_tmpMaterialX'), '`', '``'), '`');
    SET @MM_sql = CONCAT('DROP TABLE IF EXISTS ', @MM_tbl);
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    SET @MM_sql = CONCAT('CREATE TABLE ', @MM_tbl, ' AS SELECT t.* FROM MM_tmpOut t');
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    IF IsReturn THEN SELECT t.* FROM MM_tmpOut t; END IF;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpOut;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpPick;
END //

DELIMITER ;

DELIMITER //

-- Bảng kê nguyên liệu sử dụng (MM45 detail, MM46 summary): the materials that the receipts of products (MF; OF, OT outsourcing) used
-- against their orders, dated Date1..Date2, on MM_rptMaterialX's filters. Fills z<OutputName>_MM_tmpMaterialU2, which the screen's pivot and prints read.
CREATE PROCEDURE MM_rptMaterialU(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN FItemID VARCHAR(50), IN MItemID VARCHAR(50),
    IN iTrans TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpPick;
    CREATE TEMPORARY TABLE MM_tmpPick AS
    SELECT p.ListID, p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = IFNULL(SessionID, '') AND p.PrintID <> '';
    DROP TEMPORARY TABLE IF EXISTS MM_tmpOut;
    CREATE TEMPORARY TABLE MM_tmpOut AS
    SELECT e.TransID, e.MRowID, e.DocumentID, e.DocumentDate, DATE_FORMAT(e.DocumentDate, '%Y/%m') AS PeriodID, e.BranchID, o.ObjectID,
           IFNULL(b.ObjectName1, '') AS ObjectName1, o.StageID, IFNULL(s.StageName1, '') AS StageName1, o.TransID AS TransMO, o.OrderID AS MOID,
           SUBSTRING_INDEX(m.ViewF3ID, '|', 1) AS FItemID, SUBSTRING_INDEX(SUBSTRING_INDEX(m.ViewF3ID, '|', 2), '|', -1) AS FColorID,
           IF(m.ViewF3ID LIKE '%|%|%', SUBSTRING_INDEX(m.ViewF3ID, '|', -1), '') AS FSizeID, IFNULL(p.MasterID, '') AS MPID,
           IFNULL(so.OrderID, '') AS SOID, IFNULL(d.ItemID, '') AS RItemID, IFNULL(d.ColorID, '') AS RColorID, IFNULL(d.SizeID, '') AS RSizeID,
           m.MItemID AS ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           IFNULL(c.ItemGrpID, '') AS ItemGrpID, m.MColorID AS ColorID, m.MSizeID AS SizeID, IFNULL(c.UMID1, '') AS UM1Name,
           IF(e.TransID = 'OT', -1, 1) * m.QtyUM1 AS QtyUM1, IFNULL(c.UMID2, '') AS UM2Name, IF(e.TransID = 'OT', -1, 1) * m.QtyUM2 AS QtyUM2,
           IF(e.TransID = 'OT', -1, 1) * m.CostAmt AS CostAmt
      FROM MM_tblProductM m JOIN GA_tblEntry e ON e.MRowID = m.MRowID JOIN MM_tblOrder o ON o.MRowID = m.MOMRowID
      LEFT JOIN MM_tblMaster p ON p.MRowID = m.MPMRowID LEFT JOIN CL_tblObjectList b ON b.ObjectID = o.ObjectID
      LEFT JOIN CL_tblPMStage s ON s.StageID = o.StageID LEFT JOIN CL_tblItemList c ON c.ItemID = m.MItemID
      LEFT JOIN SM_tblOrder so ON so.MRowID = m.SOMRowID LEFT JOIN SM_tblOrderItem d ON d.RowID = m.SODRowID
     WHERE e.DocumentDate BETWEEN Date1 AND Date2
       AND (IFNULL(iTrans, 1) NOT IN (2, 3) OR o.TransID = IF(iTrans = 2, 'MO', 'OO'))
       AND (NOT IFNULL(IsBranch, 0) OR CZ_fnBranch(SessionID, 'ADB', e.BranchID))
       AND (IFNULL(MOID, '') IN ('', '%') OR o.OrderID = MOID
            OR (MOID = '<Listed>' AND (o.OrderID IN (SELECT k.PrintID FROM MM_tmpPick k WHERE k.ListID = 'MO')
                                       OR o.MRowID IN (SELECT k.PrintID FROM MM_tmpPick k WHERE k.ListID = 'MO'))))
       AND (IFNULL(ObjectID, '') IN ('', '%') OR o.ObjectID = ObjectID
            OR (ObjectID = '<Listed>' AND o.ObjectID IN (SELECT k.PrintID FROM MM_tmpPick k WHERE k.ListID = 'CLO')))
       AND WM_fnIn(SessionID, 'CLXMS', o.StageID, StageID) AND WM_fnIn(SessionID, 'SO', IFNULL(so.OrderID, ''), SOID)
       AND WM_fnIn(SessionID, 'MP', IFNULL(p.MasterID, ''), MPID) AND WM_fnIn(SessionID, 'CLIR', IFNULL(d.ItemID, ''), RItemID)
       AND WM_fnIn(SessionID, 'CLIF', SUBSTRING_INDEX(m.ViewF3ID, '|', 1), FItemID) AND WM_fnIn(SessionID, 'CLIM', m.MItemID, MItemID)
       AND WM_fnIn(SessionID, 'ADU', e.CreatorID, CreatorID)
     ORDER BY e.DocumentDate, e.DocumentID, m.iRow;
    SET @MM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_MM_tmpMaterialU2'), '`', '``'), '`');
    SET @MM_sql = CONCAT('DROP TABLE IF EXISTS ', @MM_tbl);
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    SET @MM_sql = CONCAT('CREATE TABLE ', @MM_tbl, ' AS SELECT t.* FROM MM_tmpOut t');
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    IF IsReturn THEN SELECT t.* FROM MM_tmpOut t; END IF;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpOut;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpPick;
END //

DELIMITER ;

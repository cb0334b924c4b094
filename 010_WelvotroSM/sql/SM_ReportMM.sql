-- The orders' production progress, from what MM's screens write against the order lines: the master plans' lines (MM_tblMasterR by
-- SODRowID), the production orders' product lines (MM_tblOrderF by SODRowID, scrap left out; the order's StageID is the stage) and the
-- products received from those orders (MM_tblProductF by MOMRowID and item, colour, size). SM62 SM_rpt62Implm: each order line, its plans
-- and its production orders; SM67 SM_rpt67Implm: each order line with what went into production and was received, a column pair a stage.
-- SM68 SM_rpt68Logs: the orders with lines in the approval log (AP_tblApprovedLog, written by the entry bar's approval steps) or in the
-- audit and action logs (AP_tblAuditLog, YY_tblAction) under SO and the order's MRowID.

DELIMITER //

-- SM_tmpMO: the production orders' product lines of the order lines in SM_tmpLine, each with what was received of it.
CREATE PROCEDURE SM_spReport_MO(IN SessionID VARCHAR(50), IN StageID VARCHAR(250))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_tmpMO;
    CREATE TEMPORARY TABLE SM_tmpMO AS
    SELECT l.RowID AS SODRowID, l.SOID, o.MRowID AS MOMRowID, o.OrderID AS MOID, o.OrderDate AS MODate, f.MPMRowID, o.StageID,
           IFNULL(g.StageName1, '') AS StageName1, f.FItemID, IFNULL(c.ItemName1, '') AS FItemName1, f.FColorID, f.FSizeID, f.QtyUM1,
           (SELECT IFNULL(SUM(p.QtyUM1), 0) FROM MM_tblProductF p WHERE p.MOMRowID = f.MRowID AND p.FItemID = f.FItemID
               AND p.FColorID = f.FColorID AND p.FSizeID = f.FSizeID AND p.IsScrap = 0) AS QtyMF,
           COALESCE(f.DateTime2, l.DevDate, o.OrderDate, CURRENT_DATE) AS DevDate
      FROM SM_tmpLine l JOIN MM_tblOrderF f ON f.SODRowID = l.RowID AND f.IsScrap = 0 JOIN MM_tblOrder o ON o.MRowID = f.MRowID
      LEFT JOIN CL_tblPMStage g ON g.StageID = o.StageID LEFT JOIN CL_tblItemList c ON c.ItemID = f.FItemID
     WHERE PM_fnPick(SessionID, 'CLXMS', StageID, o.StageID);
END //

-- Tiến độ triển khai (chi tiết): the order lines (returned, and SM_tmp62Implm) with what the plans, the production orders and the receipts
-- took of the line's own item; the plans' lines (SM_tmp62ImplmP) and the production orders' lines (SM_tmp62ImplmW). ProgPer/ProgPer2: put
-- into production / received, percent of the quantity.
CREATE PROCEDURE SM_rpt62Implm(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(250), IN CreatorID VARCHAR(250),
    IN ObjectID VARCHAR(250), IN RItemID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iSO TINYINT, IN iObject TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Orders(SessionID, Date1, Date2, SOID, CreatorID, ObjectID, '', '', ItemGrpID, ItemID, '', '', iSO, iObject, IsBranch);
    DELETE l FROM SM_tmpLine l WHERE NOT PM_fnPick(SessionID, 'CLIR', RItemID, l.ItemID);
    CALL SM_spReport_MO(SessionID, '');
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT r.MRowID AS MPMRowID, r.MasterID AS MPID, r.MasterDate, l.SOID AS OrderID, x.SODRowID, x.ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           x.QtyUM1, COALESCE(x.DevDate, l.DevDate, r.MasterDate, CURRENT_DATE) AS DevDate,
           (SELECT IFNULL(SUM(m.QtyUM1), 0) FROM SM_tmpMO m WHERE m.MPMRowID = r.MRowID AND m.SODRowID = x.SODRowID AND m.FItemID = x.ItemID) AS QtyMO,
           (SELECT IFNULL(SUM(m.QtyMF), 0) FROM SM_tmpMO m WHERE m.MPMRowID = r.MRowID AND m.SODRowID = x.SODRowID AND m.FItemID = x.ItemID) AS QtyMF,
           CAST(0 AS DECIMAL(18,2)) AS ProgPer2
      FROM SM_tmpLine l JOIN MM_tblMasterR x ON x.SODRowID = l.RowID JOIN MM_tblMaster r ON r.MRowID = x.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = x.ItemID
     ORDER BY l.SOID, r.MasterDate, r.MasterID;
    UPDATE SM_tmpOut o SET o.ProgPer2 = IF(o.QtyUM1 = 0, 0, ROUND(100 * o.QtyMF / o.QtyUM1, 2));
    CALL SM_spReport_OutputKeep(OutputName, 'SM_tmp62ImplmP');
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT m.SOID, m.MOID, m.MODate, m.StageID, m.StageName1, m.FItemID, m.FItemName1, m.FColorID, m.FSizeID, m.QtyUM1, m.QtyMF,
           IF(m.QtyUM1 = 0, 0, ROUND(100 * m.QtyMF / m.QtyUM1, 2)) AS ProgPer, m.DevDate
      FROM SM_tmpMO m ORDER BY m.SOID, m.MODate, m.MOID;
    CALL SM_spReport_OutputKeep(OutputName, 'SM_tmp62ImplmW');
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.MRowID, l.SOID AS OrderID, l.OrderDate, l.ObjectID, l.ObjectName1, l.RowID, l.ItemID, l.ItemName1, l.UMID, l.QtyUM1,
           COALESCE(l.DevDate, l.OrderDate, CURRENT_DATE) AS DevDate,
           (SELECT IFNULL(SUM(x.QtyUM1), 0) FROM MM_tblMasterR x WHERE x.SODRowID = l.RowID) AS QtyMP,
           (SELECT IFNULL(SUM(m.QtyUM1), 0) FROM SM_tmpMO m WHERE m.SODRowID = l.RowID AND m.FItemID = l.ItemID) AS QtyMO,
           (SELECT IFNULL(SUM(m.QtyMF), 0) FROM SM_tmpMO m WHERE m.SODRowID = l.RowID AND m.FItemID = l.ItemID) AS QtyMF,
           CAST(0 AS DECIMAL(18,2)) AS ProgPer, CAST(0 AS DECIMAL(18,2)) AS ProgPer2
      FROM SM_tmpLine l ORDER BY l.OrderDate, l.SOID, l.RowID;
    UPDATE SM_tmpOut o SET o.ProgPer = IF(o.QtyUM1 = 0, 0, ROUND(100 * o.QtyMO / o.QtyUM1, 2)),
                           o.ProgPer2 = IF(o.QtyUM1 = 0, 0, ROUND(100 * o.QtyMF / o.QtyUM1, 2));
    DROP TEMPORARY TABLE IF EXISTS SM_tmpMO;
    CALL SM_spReport_Output(OutputName, 'SM_tmp62Implm', IsReturn);
END //

-- Writes SM_tmpOut to z<OutputName>_<Name> and drops it, keeping SM_tmpLine.
CREATE PROCEDURE SM_spReport_OutputKeep(IN OutputName VARCHAR(100), IN Name VARCHAR(100))
BEGIN
    SET @SM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_', Name), '`', '``'), '`');
    SET @SM_sql = CONCAT('DROP TABLE IF EXISTS ', @SM_tbl);
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
    SET @SM_sql = CONCAT('CREATE TABLE ', @SM_tbl, ' AS SELECT o.* FROM SM_tmpOut o');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
    DROP TEMPORARY TABLE SM_tmpOut;
END //

-- Tiến độ triển khai (tổng hợp): the production orders' lines of the order lines, a row a line and stage (SM_tmp67Implm2, whose stages
-- make the list's columns), and each order line with, a stage, what went into production (Dyn<StageID>1) and was received (Dyn<StageID>2)
-- (SM_tmp67Implm3).
CREATE PROCEDURE SM_rpt67Implm(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(250), IN CreatorID VARCHAR(250),
    IN ObjectID VARCHAR(250), IN RItemID VARCHAR(250), IN ItemID VARCHAR(250), IN StageID VARCHAR(250), IN iSO TINYINT, IN iObject TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Orders(SessionID, Date1, Date2, SOID, CreatorID, ObjectID, '', '', '', '', '', '', iSO, iObject, IsBranch);
    DELETE l FROM SM_tmpLine l WHERE NOT (PM_fnPick(SessionID, 'CLIR', RItemID, l.ItemID) AND PM_fnPick(SessionID, 'CLI', ItemID, l.ItemID));
    CALL SM_spReport_MO(SessionID, StageID);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.SOID, l.OrderDate, l.ObjectID, l.ObjectName1, l.ItemID AS RItemID, l.ItemName1 AS RItemName1, m.MOID, m.MODate, m.StageID,
           m.StageName1, m.FItemID AS ItemID, m.FItemName1 AS ItemName1, m.FColorID, m.FSizeID, m.QtyUM1, m.QtyMF,
           IF(m.QtyUM1 = 0, 0, ROUND(100 * m.QtyMF / m.QtyUM1, 2)) AS ProgPer, m.DevDate, m.FItemName1 AS CellHint
      FROM SM_tmpMO m JOIN SM_tmpLine l ON l.RowID = m.SODRowID ORDER BY m.StageID, l.SOID, m.MOID;
    CALL SM_spReport_OutputKeep(OutputName, 'SM_tmp67Implm2');
    DROP TEMPORARY TABLE IF EXISTS SM_tmpStage;
    CREATE TEMPORARY TABLE SM_tmpStage AS
    SELECT m.StageID, ROW_NUMBER() OVER (ORDER BY m.StageID) AS n FROM (SELECT DISTINCT s.StageID FROM SM_tmpMO s) m;
    SET @SM_cols = (SELECT GROUP_CONCAT(CONCAT(', SUM(IF(s.n = ', t.n, ', m.QtyUM1, 0)) AS `Dyn', REPLACE(t.StageID, '`', '``'), '1`',
                                               ', SUM(IF(s.n = ', t.n, ', m.QtyMF, 0)) AS `Dyn', REPLACE(t.StageID, '`', '``'), '2`') ORDER BY t.n SEPARATOR '')
                      FROM SM_tmpStage t);
    SET @SM_sql = CONCAT('CREATE TEMPORARY TABLE SM_tmpOut AS SELECT l.MRowID, l.SOID, l.OrderDate, l.ObjectID, l.ObjectName1, l.RowID, ',
        'l.ItemID AS RItemID, l.ItemName1 AS RItemName1, l.ItemName1 AS CellHint, l.UMID, l.QtyUM1, ',
        'COALESCE(l.DevDate, l.OrderDate, CURRENT_DATE) AS DevDate', IFNULL(@SM_cols, ''),
        ' FROM SM_tmpLine l LEFT JOIN SM_tmpMO m ON m.SODRowID = l.RowID LEFT JOIN SM_tmpStage s ON s.StageID = m.StageID ',
        'GROUP BY l.MRowID, l.SOID, l.OrderDate, l.ObjectID, l.ObjectName1, l.RowID, l.ItemID, l.ItemName1, l.UMID, l.QtyUM1, l.DevDate ',
        'ORDER BY l.OrderDate, l.SOID, l.RowID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
    DROP TEMPORARY TABLE IF EXISTS SM_tmpMO;
    DROP TEMPORARY TABLE IF EXISTS SM_tmpStage;
    CALL SM_spReport_Output(OutputName, 'SM_tmp67Implm3', IsReturn);
END //

-- Báo cáo thay đổi đơn hàng: the orders of the branches picked with log lines dated Date1..Date2 (iSO 2: not closed), a row an order
-- (returned, and SM_tmp68Logs1), and their log lines (SM_tmp68Logs2: GroupText the action, ProperID what it touched) by the order's iRowID.
CREATE PROCEDURE SM_rpt68Logs(IN SessionID VARCHAR(50), IN Date1 DATETIME, IN Date2 DATETIME, IN ObjectID VARCHAR(250), IN EntrySO VARCHAR(250),
    IN ItemID VARCHAR(250), IN iSO TINYINT, IN iObject TINYINT, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_tmpLog;
    CREATE TEMPORARY TABLE SM_tmpLog AS
    SELECT g.MRowID, g.UserID, g.ActionID, g.EntryID, g.EntryValue, g.Notes, g.CreatedDate
      FROM (SELECT a.MRowID, a.UserID, a.ActionID, a.EntryID, a.EntryValue, a.Notes, a.CreatedDate FROM AP_tblAuditLog a WHERE a.MenuID = 'SO'
            UNION ALL
            SELECT y.MRowID, y.LoginID, y.`Action`, y.EntryID, 0, y.Notes, y.CreatedDate FROM YY_tblAction y WHERE y.MenuID = 'SO'
            UNION ALL
            SELECT p.MRowID, p.CreatorID, 'Approved', 'iApp', p.iApp, p.TaskText, p.CreatedDate FROM AP_tblApprovedLog p WHERE p.TransID = 'SO') g
      JOIN SM_tblOrder r ON r.MRowID = g.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.ObjectID
     WHERE g.CreatedDate BETWEEN Date1 AND Date2 AND (IFNULL(iSO, 1) <> 2 OR r.iClosed = 0) AND CZ_fnBranch(SessionID, 'ADB', r.BranchID)
       AND (IFNULL(iObject, 1) NOT IN (2, 3) OR IFNULL(o.IsOversea, 0) = (iObject = 3))
       AND PM_fnPick(SessionID, 'CLO', ObjectID, r.ObjectID) AND PM_fnPick(SessionID, 'SO', EntrySO, r.OrderID)
       AND (IFNULL(ItemID, '') IN ('', '%') OR EXISTS (SELECT 1 FROM SM_tblOrderItem d WHERE d.MRowID = r.MRowID AND PM_fnPick(SessionID, 'CLI', ItemID, d.ItemID)));
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT ROW_NUMBER() OVER (ORDER BY r.OrderDate, r.OrderID) AS iRowID, r.MRowID, r.OrderID, r.OrderDate, r.ObjectID,
           IFNULL(o.ObjectName1, '') AS ObjectName1, r.Memo1, r.iApp, r.iClosed, IF(r.iClosed <> 0, 9, 0) AS iColor, k.LogCount, k.LastDate
      FROM (SELECT t.MRowID, COUNT(*) AS LogCount, MAX(t.CreatedDate) AS LastDate FROM SM_tmpLog t GROUP BY t.MRowID) k
      JOIN SM_tblOrder r ON r.MRowID = k.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.ObjectID;
    SET @SM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_SM_tmp68Logs2'), '`', '``'), '`');
    SET @SM_sql = CONCAT('DROP TABLE IF EXISTS ', @SM_tbl);
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
    SET @SM_sql = CONCAT('CREATE TABLE ', @SM_tbl, ' AS SELECT o.iRowID, o.OrderID, t.ActionID AS GroupText, t.EntryID AS ProperID, ',
        't.EntryValue, t.Notes, t.UserID, IFNULL(u.UserName, '''') AS UserName, t.CreatedDate ',
        'FROM SM_tmpLog t JOIN SM_tmpOut o ON o.MRowID = t.MRowID LEFT JOIN AD_tblUserList u ON u.UserID = t.UserID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
    DROP TEMPORARY TABLE IF EXISTS SM_tmpLog;
    CALL SM_spReport_Output(OutputName, 'SM_tmp68Logs1', IsReturn);
END //

DELIMITER ;

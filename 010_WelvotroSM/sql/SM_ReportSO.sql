-- SM's order reports over the orders that SO's screen saves (SM_tblOrder, SM_tblOrderItem) and the notes that deliver them (SM_tblDeliverySub
-- by SODRowID; a return's lines count minus): SM61/SM69 SM_rpt61Trial (each line ordered, delivered, left), SM63 SM_rpt63Logs (the notes of
-- the orders), SM64 SM_rpt64Schd (what is left by delivery date), SM65 SM_rpt65Parent (parent orders and their child orders' lines), SM66
-- SM_rpt66Closed (the closed orders), SM72 SM_rpt72Lists (the orders), SM73 SM_rpt73Implm (the master plans' lines and their orders' production by stage), SM71 SM_rpt71Trial (what production's plans took of them). Filters and output
-- as SM_Report.sql's.

DELIMITER //

-- SM_tmpLine: the order lines the filters take; iSO 1 not closed and dated up to Date2, 2 dated Date1..Date2, 3 not closed, 0 (one
-- order typed) any; iObject 2 domestic customers, 3 overseas.
CREATE PROCEDURE SM_spReport_Orders(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(250), IN CreatorID VARCHAR(250),
    IN ObjectID VARCHAR(250), IN StaffID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250),
    IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iSO TINYINT, IN iObject TINYINT, IN IsBranch BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_tmpLine;
    CREATE TEMPORARY TABLE SM_tmpLine AS
    SELECT r.MRowID, r.OrderID AS SOID, r.OrderDate, r.BranchID, r.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, r.StaffID, r.Memo1,
           r.ContractNo, r.IsParent, r.iApp, r.iClosed, r.CreatorID, d.RowID, d.SOMRowID, d.SODRowID, d.DevDate, d.LtdDate, d.StoreID, d.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemGrpID, '') AS ItemGrpID, d.ColorID, d.SizeID, d.UMID, d.QtyUM, d.QtyUM1, d.UnitUM,
           d.BaseAmt, d.BaseAmtBefVat, d.BaseAmtVat, d.IsReserve, IFNULL(k.QtyDev, 0) AS QtyDev, d.QtyUM1 - IFNULL(k.QtyDev, 0) AS QtyLeft
      FROM SM_tblOrder r JOIN SM_tblOrderItem d ON d.MRowID = r.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.ObjectID LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
      LEFT JOIN (SELECT b.SODRowID, SUM(IF(e.TransID = 'ST', -1, 1) * i.QtyUM1) AS QtyDev
                   FROM SM_tblDeliverySub b JOIN SM_tblDeliveryItem i ON i.RowID = b.RowID JOIN GA_tblEntry e ON e.MRowID = i.MRowID
                  WHERE b.SODRowID <> '' GROUP BY b.SODRowID) k ON k.SODRowID = d.RowID
     WHERE d.ItemID <> '' AND CASE IFNULL(iSO, 1) WHEN 0 THEN TRUE WHEN 2 THEN r.OrderDate BETWEEN Date1 AND Date2 WHEN 3 THEN r.iClosed = 0
                                                  ELSE r.OrderDate <= Date2 AND r.iClosed = 0 END
       AND (IFNULL(iObject, 1) NOT IN (2, 3) OR IFNULL(o.IsOversea, 0) = (iObject = 3))
       AND CZ_fnBranch(SessionID, 'ADB', r.BranchID)
       AND PM_fnPick(SessionID, 'SO', SOID, r.OrderID) AND PM_fnPick(SessionID, 'ADU', CreatorID, r.CreatorID)
       AND PM_fnPick(SessionID, 'CLO', ObjectID, r.ObjectID) AND PM_fnPick(SessionID, 'CLOS', StaffID, r.StaffID)
       AND PM_fnPick(SessionID, 'CLS', StoreID, d.StoreID) AND PM_fnPick(SessionID, 'CLIG', ItemGrpID, IFNULL(c.ItemGrpID, ''))
       AND PM_fnPick(SessionID, 'CLI', ItemID, d.ItemID) AND PM_fnPick(SessionID, 'CLIC', ColorID, d.ColorID)
       AND PM_fnPick(SessionID, 'CLIZ', SizeID, d.SizeID);
END //

-- Đơn hàng: tình trạng giao hàng (and SM69's order sales): each order line, what the notes delivered of it and what is left, in quantity,
-- percent delivered (ProgrSO) and amount before VAT (ordered SO, delivered SI, left RM); OrderID is the number the row opens.
CREATE PROCEDURE SM_rpt61Trial(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(250), IN CreatorID VARCHAR(250),
    IN ObjectID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iSO TINYINT,
    IN iObject TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Orders(SessionID, Date1, Date2, SOID, CreatorID, ObjectID, '', '', ItemGrpID, ItemID, ColorID, SizeID, iSO, iObject, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.*, l.SOID AS OrderID, IF(l.QtyUM1 = 0, 100, ROUND(l.QtyDev * 100 / l.QtyUM1, 2)) AS ProgrSO, l.BaseAmtBefVat AS BaseAmtBefVatSO,
           IF(l.QtyUM1 = 0, 0, ROUND(l.BaseAmtBefVat * l.QtyDev / l.QtyUM1, 0)) AS BaseAmtBefVatSI,
           l.BaseAmtBefVat - IF(l.QtyUM1 = 0, 0, ROUND(l.BaseAmtBefVat * l.QtyDev / l.QtyUM1, 0)) AS BaseAmtBefVatRM
      FROM SM_tmpLine l ORDER BY l.OrderDate, l.SOID, l.RowID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp61Trial1,SM_tmp61Trial2', IsReturn);
END //

-- Đơn hàng: phiếu giao hàng: each note or return line that carries an order line; the order's number (OrderID) or the note's (TransID,
-- DocumentID) is what the row opens.
CREATE PROCEDURE SM_rpt63Logs(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(250), IN CreatorID VARCHAR(250),
    IN ObjectID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iSO TINYINT,
    IN iObject TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Orders(SessionID, Date1, Date2, SOID, CreatorID, ObjectID, '', '', ItemGrpID, ItemID, ColorID, SizeID, iSO, iObject, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.SOID AS OrderID, l.OrderDate, l.ObjectID, l.ObjectName1, l.ItemID, l.ItemName1, l.QtyUM1 AS QtySO, e.TransID, e.MRowID AS SIMRowID,
           e.DocumentID, e.DocumentDate, IF(e.TransID = 'ST', -1, 1) * i.QtyUM1 AS QtyUM1,
           IF(e.TransID = 'ST', -1, 1) * i.BaseAmtBefVat AS BaseAmtBefVat
      FROM SM_tmpLine l JOIN SM_tblDeliverySub b ON b.SODRowID = l.RowID JOIN SM_tblDeliveryItem i ON i.RowID = b.RowID
      JOIN GA_tblEntry e ON e.MRowID = i.MRowID
     ORDER BY l.SOID, e.DocumentDate, e.DocumentID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp63Logs1,SM_tmp63Logs2', IsReturn);
END //

-- Đơn hàng: lịch hẹn giao hàng: what is left to deliver of each line by its delivery date; IsReserve the lines held in stock only.
CREATE PROCEDURE SM_rpt64Schd(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(250), IN CreatorID VARCHAR(250),
    IN ObjectID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iSO TINYINT,
    IN iObject TINYINT, IN IsReserve BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50),
    IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Orders(SessionID, Date1, Date2, SOID, CreatorID, ObjectID, '', StoreID, '', ItemID, ColorID, SizeID, iSO, iObject, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.* FROM SM_tmpLine l WHERE l.QtyLeft > 0 AND (NOT IFNULL(IsReserve, 0) OR l.IsReserve) ORDER BY l.DevDate, l.SOID, l.RowID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp64Schd1,SM_tmp64Schd2', IsReturn);
END //

-- Tình trạng đơn hàng tổng: the parent orders' lines (SM_tmp65Parent2) with what their child orders took, and the child orders' lines
-- (SM_tmp61Trial2, delivered and left as SM_rpt61Trial counts them); the parents' rows come back.
CREATE PROCEDURE SM_rpt65Parent(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(250), IN CreatorID VARCHAR(250),
    IN ObjectID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iSO TINYINT,
    IN iObject TINYINT, IN IsBranch BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Orders(SessionID, Date1, Date2, SOID, CreatorID, ObjectID, '', '', ItemGrpID, ItemID, ColorID, SizeID, iSO, iObject, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT c.SOID, c.OrderDate, c.ObjectID, c.ObjectName1, c.ItemID, c.ItemName1, c.DevDate, c.LtdDate, c.UMID, c.QtyUM1, c.QtyDev, c.QtyLeft,
           IF(c.QtyUM1 = 0, 100, ROUND(c.QtyDev * 100 / c.QtyUM1, 2)) AS ProgrSO, c.BaseAmtBefVat AS BaseAmtBefVatSO,
           IF(c.QtyUM1 = 0, 0, ROUND(c.BaseAmtBefVat * c.QtyDev / c.QtyUM1, 0)) AS BaseAmtBefVatSI,
           c.BaseAmtBefVat - IF(c.QtyUM1 = 0, 0, ROUND(c.BaseAmtBefVat * c.QtyDev / c.QtyUM1, 0)) AS BaseAmtBefVatRM,
           IFNULL(p.OrderID, '') AS ParentID, c.SODRowID AS ParentRowID
      FROM SM_tblOrderItem x JOIN SM_tmpLine c ON c.RowID = x.RowID LEFT JOIN SM_tblOrder p ON p.MRowID = c.SOMRowID
     WHERE c.IsParent = 0 AND c.SODRowID <> '';
    CALL SM_spReport_Output(OutputName, 'SM_tmp61Trial2', 0);
    CALL SM_spReport_Orders(SessionID, Date1, Date2, SOID, CreatorID, ObjectID, '', '', ItemGrpID, ItemID, ColorID, SizeID, iSO, iObject, IsBranch);
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.MRowID, l.SOID, l.SOID AS OrderID, l.OrderDate, l.ObjectID, l.ObjectName1, l.RowID, l.ItemID, l.ItemName1, l.UMID, l.QtyUM1 AS QtyUMSOM,
           IFNULL(k.QtyUM1, 0) AS QtyUMSOP, l.QtyUM1 - IFNULL(k.QtyUM1, 0) AS QtyUMSOR
      FROM SM_tmpLine l LEFT JOIN (SELECT d.SODRowID, SUM(d.QtyUM1) AS QtyUM1 FROM SM_tblOrderItem d WHERE d.SODRowID <> '' GROUP BY d.SODRowID) k ON k.SODRowID = l.RowID
     WHERE l.IsParent
     ORDER BY l.OrderDate, l.SOID, l.RowID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp65Parent1,SM_tmp65Parent2', 1);
END //

-- Đơn hàng: kết thúc đơn hàng: the orders of the status option (iSO as SM_spReport_Orders': 1 not closed and dated up to Date2, 2 dated
-- Date1..Date2, 3 not closed, 0 the order typed), each line with what was delivered of it.
CREATE PROCEDURE SM_rpt66Closed(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(250), IN CreatorID VARCHAR(250),
    IN ObjectID VARCHAR(250), IN RItemID VARCHAR(250), IN iSO TINYINT, IN iObject TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Orders(SessionID, Date1, Date2, SOID, CreatorID, ObjectID, '', '', '', '', '', '', iSO, iObject, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.* FROM SM_tmpLine l WHERE PM_fnPick(SessionID, 'CLIR', RItemID, l.ItemID)
     ORDER BY l.OrderDate, l.SOID, l.RowID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp66Closed', IsReturn);
END //

-- Đơn hàng: one row an order with its totals (OrderID the number the row opens, iColor 9 a closed one); iApp 1 all, 2 the approved
-- orders (their iApp 3), 3 those not approved.
CREATE PROCEDURE SM_rpt72Lists(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(250), IN StaffID VARCHAR(250),
    IN SOID VARCHAR(250), IN ItemID VARCHAR(250), IN iSO TINYINT, IN iApp TINYINT, IN iObject TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Orders(SessionID, Date1, Date2, SOID, '', ObjectID, StaffID, '', '', ItemID, '', '', IF(iSO = 4, 3, iSO), iObject, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.MRowID, l.SOID, l.SOID AS OrderID, l.OrderDate, l.BranchID, l.ObjectID, MAX(l.ObjectName1) AS ObjectName1, l.StaffID, l.Memo1,
           l.ContractNo, l.iApp, l.iClosed, IF(l.iClosed <> 0, 9, 0) AS iColor, l.CreatorID, SUM(l.QtyUM1) AS QtyUM1, SUM(l.QtyDev) AS QtyDev, SUM(l.BaseAmtBefVat) AS BaseAmtBefVat,
           SUM(l.BaseAmtVat) AS BaseAmtVat, SUM(l.BaseAmtBefVat + l.BaseAmtVat) AS BaseAmtAftVat
      FROM SM_tmpLine l WHERE IFNULL(iApp, 1) <= 1 OR (iApp = 2) = (l.iApp >= 3)
     GROUP BY l.MRowID, l.SOID, l.OrderDate, l.BranchID, l.ObjectID, l.StaffID, l.Memo1, l.ContractNo, l.iApp, l.iClosed, l.CreatorID
     ORDER BY l.OrderDate, l.SOID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp72Lists', IsReturn);
END //

-- Kế hoạch giao hàng: the master plans dated Date1..Date2 (iSM 2: the open ones) of the branches picked, each line with its order (iObject
-- as SM_spReport_Orders'; StageID: the lines whose order line production orders of those stages make, MM_tblOrderF by SODRowID) and
-- its quantity under its delivery day (PM_spReport_Days); the stages of those production orders (SM_tmp73Implm5, SM_spReport_MO) are
-- the list's column pairs: what of the line's order line went into production at the stage (Dyn<StageID>1) and was received (Dyn<StageID>2).
CREATE PROCEDURE SM_rpt73Implm(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(250), IN SMID VARCHAR(250),
    IN SOID VARCHAR(250), IN StageID VARCHAR(250), IN iSM TINYINT, IN iObject TINYINT, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_tmpPlan;
    CREATE TEMPORARY TABLE SM_tmpPlan AS
    SELECT m.MRowID, m.MasterID AS SMID, m.MasterDate, m.Date1, m.Date2, m.AssigneeID, m.Memo1, m.iClosed, IFNULL(r.OrderID, '') AS SOID,
           IFNULL(r.ObjectID, '') AS ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, IFNULL(d.ItemID, '') AS ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, i.DevDate, i.QtyUM1, i.QtyUM2, i.QtyUM3, i.ContNo, i.SODRowID, i.RowID AS SMDRowID, i.iRow
      FROM SM_tblMaster m JOIN SM_tblMasterItem i ON i.MRowID = m.MRowID LEFT JOIN SM_tblOrder r ON r.MRowID = i.SOMRowID
      LEFT JOIN SM_tblOrderItem d ON d.RowID = i.SODRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.ObjectID
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
     WHERE m.MasterDate BETWEEN Date1 AND Date2 AND (IFNULL(iSM, 1) <> 2 OR m.iClosed = 0) AND CZ_fnBranch(SessionID, 'ADB', m.BranchID)
       AND (IFNULL(iObject, 1) NOT IN (2, 3) OR IFNULL(o.IsOversea, 0) = (iObject = 3))
       AND PM_fnPick(SessionID, 'CLO', ObjectID, IFNULL(r.ObjectID, '')) AND PM_fnPick(SessionID, 'SM', SMID, m.MasterID)
       AND PM_fnPick(SessionID, 'SO', SOID, IFNULL(r.OrderID, ''))
       AND (IFNULL(StageID, '') IN ('', '%') OR EXISTS (SELECT 1 FROM MM_tblOrderF f JOIN MM_tblOrder g ON g.MRowID = f.MRowID
                                                        WHERE f.SODRowID = i.SODRowID AND i.SODRowID <> '' AND PM_fnPick(SessionID, 'CLXMS', StageID, g.StageID)));
    DROP TEMPORARY TABLE IF EXISTS SM_tmpLine;
    CREATE TEMPORARY TABLE SM_tmpLine AS
    SELECT d.RowID, r.OrderID AS SOID, d.DevDate FROM SM_tblOrderItem d JOIN SM_tblOrder r ON r.MRowID = d.MRowID
     WHERE d.RowID IN (SELECT p.SODRowID FROM SM_tmpPlan p);
    CALL SM_spReport_MO(SessionID, StageID);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS SELECT DISTINCT m.StageID, m.StageName1 FROM SM_tmpMO m;
    CALL SM_spReport_OutputKeep(OutputName, 'SM_tmp73Implm5');
    SET @SM_cols = (SELECT GROUP_CONCAT(CONCAT(', (SELECT IFNULL(SUM(m.QtyUM1), 0) FROM SM_tmpMO m WHERE m.SODRowID = p.SODRowID AND m.StageID = ',
                                               QUOTE(t.StageID), ') AS `Dyn', REPLACE(t.StageID, '`', '``'), '1`',
                                               ', (SELECT IFNULL(SUM(m.QtyMF), 0) FROM SM_tmpMO m WHERE m.SODRowID = p.SODRowID AND m.StageID = ',
                                               QUOTE(t.StageID), ') AS `Dyn', REPLACE(t.StageID, '`', '``'), '2`') ORDER BY t.StageID SEPARATOR '')
                      FROM (SELECT DISTINCT s.StageID FROM SM_tmpMO s) t);
    SET @SM_sql = CONCAT('CREATE TEMPORARY TABLE SM_tmpOut AS SELECT p.*', IFNULL(@SM_cols, ''),
                         ' FROM SM_tmpPlan p ORDER BY p.MasterDate, p.SMID, p.iRow');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
    DROP TEMPORARY TABLE IF EXISTS SM_tmpMO;
    DROP TEMPORARY TABLE IF EXISTS SM_tmpPlan;
    CALL PM_spReport_Days('SM_tmpOut', 'DevDate', 'QtyUM1', Date1 - INTERVAL 1 DAY, Date2);
    CALL SM_spReport_Output(OutputName, 'SM_tmp73Implm1,SM_tmp73Implm2', IsReturn);
END //

-- Yêu cầu triển khai SX: tình trạng lập KHTK: each master plan line (iSM 1 not closed and dated up to Date2, 2 dated Date1..Date2, 3 not
-- closed), what production's master plans took of it (MM_tblMasterR by SMMRowID and SODRowID), in percent (ProgrSM), and what is left to
-- plan; MasterID the plan a row opens.
CREATE PROCEDURE SM_rpt71Trial(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SMID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iSM TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT m.MRowID, m.MasterID AS SMID, m.MasterID, m.MasterDate, m.AssigneeID, m.Memo1, IFNULL(r.OrderID, '') AS SOID,
           IFNULL(r.ObjectID, '') AS ObjectID, IFNULL(d.ItemID, '') AS ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemGrpID, '') AS ItemGrpID, IFNULL(d.ColorID, '') AS ColorID,
           IFNULL(d.SizeID, '') AS SizeID, i.DevDate, i.QtyUM1, IFNULL(k.QtyUM1, 0) AS QtyMM, i.QtyUM1 - IFNULL(k.QtyUM1, 0) AS QtyLeft,
           IF(i.QtyUM1 = 0, 100, ROUND(IFNULL(k.QtyUM1, 0) * 100 / i.QtyUM1, 2)) AS ProgrSM
      FROM SM_tblMaster m JOIN SM_tblMasterItem i ON i.MRowID = m.MRowID LEFT JOIN SM_tblOrder r ON r.MRowID = i.SOMRowID
      LEFT JOIN SM_tblOrderItem d ON d.RowID = i.SODRowID LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
      LEFT JOIN (SELECT x.SMMRowID, x.SODRowID, SUM(x.QtyUM1) AS QtyUM1 FROM MM_tblMasterR x GROUP BY x.SMMRowID, x.SODRowID) k
             ON k.SMMRowID = m.MRowID AND k.SODRowID = i.SODRowID
     WHERE CASE IFNULL(iSM, 1) WHEN 2 THEN m.MasterDate BETWEEN Date1 AND Date2 WHEN 3 THEN m.iClosed = 0
                                ELSE m.MasterDate <= Date2 AND m.iClosed = 0 END
       AND CZ_fnBranch(SessionID, 'ADB', m.BranchID)
       AND PM_fnPick(SessionID, 'SM', SMID, m.MasterID) AND PM_fnPick(SessionID, 'CLIG', ItemGrpID, IFNULL(c.ItemGrpID, ''))
       AND PM_fnPick(SessionID, 'CLI', ItemID, IFNULL(d.ItemID, '')) AND PM_fnPick(SessionID, 'CLIC', ColorID, IFNULL(d.ColorID, ''))
       AND PM_fnPick(SessionID, 'CLIZ', SizeID, IFNULL(d.SizeID, ''))
     ORDER BY m.MasterDate, m.MasterID, i.iRow;
    CALL SM_spReport_Output(OutputName, 'SM_tmp71Trial1,SM_tmp71Trial2', IsReturn);
END //

DELIMITER ;

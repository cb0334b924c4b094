-- Outsourcing materials held by the vendors: OM41 OM_rptMaterialTrial (balance over a period), OM42 OM_rptMaterialEnd (balance at a
-- date) and OM44 OM_rptCompareM (reconciliation by vendor or by order), from what OE sends to the vendor's store (IM_tblMoveItem's
-- StoreID2), OI takes back from it (StoreID1), OF's receipts use of it (MM_tblProductM) and OT's returns give back with the product;
-- OM's moves between orders (MM_tblMoveM) take it off the order moved from (MOMRowID1) onto the order moved to (MOMRowID2).
-- Each fills z<OutputName>_<table>1 (print) and 2 (pivot) through OM_spReport_Output and returns its rows for the grid when IsReturn.

DELIMITER //

-- OM_tmpMat: each material line dated up to Date2, signed as the vendor's holding changes (OE +, OI -, OF -, OT +; OM - on the order
-- moved from, + on the order moved to, so a move nets to nothing for the vendor and its store), of the branches
-- picked under SessionID (ADB; none takes all). ObjectID, StoreID, MItemID: '' or '%' all, '<Listed>' the codes picked under
-- SessionID (CLO, CLS, CLIM), else that code or pattern; MOID: '' all, else the order's number or key; iStore 1 or 2 the stores of
-- that kind (CL_tblStoreList.iStore), else both kinds, 0 any store.
CREATE PROCEDURE OM_spReport_Mat(IN SessionID VARCHAR(50), IN Date2 DATE, IN ObjectID VARCHAR(50), IN MOID VARCHAR(50),
    IN StoreID VARCHAR(50), IN MItemID VARCHAR(50), IN iStore TINYINT)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS OM_tmpPick;
    CREATE TEMPORARY TABLE OM_tmpPick AS
    SELECT p.ListID, p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = IFNULL(SessionID, '') AND p.PrintID <> '';
    DROP TEMPORARY TABLE IF EXISTS OM_tmpMat;
    CREATE TEMPORARY TABLE OM_tmpMat AS
    SELECT q.*, IFNULL(o.OrderID, '') AS MOID, o.OrderDate AS MODate, IFNULL(c.ObjectName1, '') AS ObjectName1,
           IFNULL(s.StoreName1, '') AS StoreName1, IFNULL(t.ItemName1, '') AS ItemName1, IFNULL(t.UMID1, '') AS UMID1
      FROM (SELECT e.TransID, e.DocumentDate, e.BranchID, e.ObjectID, m.MOMRowID, IF(e.TransID = 'OE', m.StoreID2, m.StoreID1) AS StoreID,
                   m.ItemID AS MItemID, m.ColorID AS MColorID, m.SizeID AS MSizeID, IF(e.TransID = 'OE', 1, -1) * m.QtyUM1 AS Qty
              FROM GA_tblEntry e JOIN IM_tblMoveItem m ON m.MRowID = e.MRowID
             WHERE e.TransID IN ('OE', 'OI') AND m.ItemID <> '' AND e.DocumentDate <= Date2
            UNION ALL
            SELECT e.TransID, e.DocumentDate, e.BranchID, e.ObjectID, p.MOMRowID, p.StoreID, p.MItemID, p.MColorID, p.MSizeID,
                   IF(e.TransID = 'OT', 1, -1) * p.QtyUM1
              FROM GA_tblEntry e JOIN MM_tblProductM p ON p.MRowID = e.MRowID
             WHERE e.TransID IN ('OF', 'OT') AND p.MItemID <> '' AND e.DocumentDate <= Date2
            UNION ALL
            SELECT v.TransID, v.DocumentDate, v.BranchID, v.ObjectID, IF(k.n = 1, m.MOMRowID1, m.MOMRowID2), m.StoreID, m.MItemID,
                   m.MColorID, m.MSizeID, IF(k.n = 1, -1, 1) * m.QtyUM1
              FROM MM_tblMove v JOIN MM_tblMoveM m ON m.MRowID = v.MRowID CROSS JOIN (SELECT 1 AS n UNION ALL SELECT 2) k
             WHERE v.TransID = 'OM' AND m.MItemID <> '' AND v.DocumentDate <= Date2) q
      LEFT JOIN MM_tblOrder o ON o.MRowID = q.MOMRowID
      LEFT JOIN CL_tblObjectList c ON c.ObjectID = q.ObjectID LEFT JOIN CL_tblStoreList s ON s.StoreID = q.StoreID
      LEFT JOIN CL_tblItemList t ON t.ItemID = q.MItemID
     WHERE (CZ_fnBranch(SessionID, 'ADB', q.BranchID))
       AND (IFNULL(ObjectID, '') IN ('', '%') OR q.ObjectID LIKE ObjectID
            OR (ObjectID = '<Listed>' AND q.ObjectID IN (SELECT k.PrintID FROM OM_tmpPick k WHERE k.ListID = 'CLO')))
       AND (IFNULL(StoreID, '') IN ('', '%') OR q.StoreID LIKE StoreID
            OR (StoreID = '<Listed>' AND q.StoreID IN (SELECT k.PrintID FROM OM_tmpPick k WHERE k.ListID = 'CLS')))
       AND (IFNULL(MItemID, '') IN ('', '%') OR q.MItemID LIKE MItemID
            OR (MItemID = '<Listed>' AND q.MItemID IN (SELECT k.PrintID FROM OM_tmpPick k WHERE k.ListID = 'CLIM')))
       AND (IFNULL(MOID, '') IN ('', '%') OR o.OrderID = MOID OR o.MRowID = MOID)
       AND (IFNULL(iStore, 0) = 0 OR IFNULL(s.iStore, 0) = IF(iStore IN (1, 2), iStore, s.iStore) AND IFNULL(s.iStore, 0) IN (1, 2));
    DROP TEMPORARY TABLE IF EXISTS OM_tmpPick;
END //

-- Bảng cân đối nguyên liệu gửi gia công: each vendor's store and material with what it held before Date1 (QtyBeg), was sent (QtyOE),
-- taken back (QtyOI), used by receipts (QtyOF) and given back with returns (QtyOT) in the period, and holds at Date2 (QtyEnd).
CREATE PROCEDURE OM_rptMaterialTrial(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN StoreID VARCHAR(50),
    IN MItemID VARCHAR(50), IN iStore TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL OM_spReport_Mat(SessionID, Date2, ObjectID, '', StoreID, MItemID, iStore);
    DROP TEMPORARY TABLE IF EXISTS OM_tmpOut;
    CREATE TEMPORARY TABLE OM_tmpOut AS
    SELECT IF(IsBranch, m.BranchID, '') AS BranchID, m.ObjectID, m.ObjectName1, m.StoreID, m.StoreName1, m.MItemID, m.ItemName1,
           m.MColorID, m.MSizeID, m.UMID1, SUM(IF(m.DocumentDate < Date1, m.Qty, 0)) AS QtyBeg,
           SUM(IF(m.DocumentDate >= Date1 AND m.TransID = 'OE', m.Qty, 0)) AS QtyOE,
           -SUM(IF(m.DocumentDate >= Date1 AND m.TransID = 'OI', m.Qty, 0)) AS QtyOI,
           -SUM(IF(m.DocumentDate >= Date1 AND m.TransID = 'OF', m.Qty, 0)) AS QtyOF,
           SUM(IF(m.DocumentDate >= Date1 AND m.TransID = 'OT', m.Qty, 0)) AS QtyOT, SUM(m.Qty) AS QtyEnd
      FROM OM_tmpMat m
     GROUP BY IF(IsBranch, m.BranchID, ''), m.ObjectID, m.ObjectName1, m.StoreID, m.StoreName1, m.MItemID, m.ItemName1, m.MColorID,
           m.MSizeID, m.UMID1
    HAVING SUM(IF(m.DocumentDate < Date1, m.Qty, 0)) <> 0 OR SUM(m.Qty) <> 0 OR SUM(IF(m.DocumentDate >= Date1, 1, 0)) > 0
     ORDER BY m.ObjectID, m.StoreID, m.MItemID;
    DROP TEMPORARY TABLE IF EXISTS OM_tmpMat;
    CALL OM_spReport_Output(OutputName, 'OM_tmpMaterialTrial', IsReturn);
END //

-- Tồn nguyên liệu tại nhà gia công: what each vendor's store holds of each material at Date2 (QtyEnd, none left out when nothing).
CREATE PROCEDURE OM_rptMaterialEnd(IN SessionID VARCHAR(50), IN Date2 DATE, IN ObjectID VARCHAR(50), IN StoreID VARCHAR(50),
    IN MItemID VARCHAR(50), IN iStore TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL OM_spReport_Mat(SessionID, Date2, ObjectID, '', StoreID, MItemID, iStore);
    DROP TEMPORARY TABLE IF EXISTS OM_tmpOut;
    CREATE TEMPORARY TABLE OM_tmpOut AS
    SELECT IF(IsBranch, m.BranchID, '') AS BranchID, m.ObjectID, m.ObjectName1, m.StoreID, m.StoreName1, m.MItemID, m.ItemName1,
           m.MColorID, m.MSizeID, m.UMID1, SUM(m.Qty) AS QtyEnd, MAX(m.DocumentDate) AS LastDate
      FROM OM_tmpMat m
     GROUP BY IF(IsBranch, m.BranchID, ''), m.ObjectID, m.ObjectName1, m.StoreID, m.StoreName1, m.MItemID, m.ItemName1, m.MColorID,
           m.MSizeID, m.UMID1
    HAVING SUM(m.Qty) <> 0
     ORDER BY m.ObjectID, m.StoreID, m.MItemID;
    DROP TEMPORARY TABLE IF EXISTS OM_tmpMat;
    CALL OM_spReport_Output(OutputName, 'OM_tmpMaterialEnd', IsReturn);
END //

-- Đối chiếu công nợ nguyên liệu: iReport 1 each vendor's material (the stores of kind iStore), 2 each material of the order MOID
-- (any store); with what the vendor's orders of the period need of it by their norms (QtyOO), the movements of the period as in
-- OM_rptMaterialTrial and the moves between orders (QtyOM: moved in less moved out; nothing by vendor), what the vendor holds at Date2
-- (QtyEnd) and what is still to send for those orders (QtyLeft = QtyOO - sent net, moved in counted as sent).
-- TransID (OO) is the screen that a row's double-click opens on its order MOID.
CREATE PROCEDURE OM_rptCompareM(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN MOID VARCHAR(50),
    IN StoreID VARCHAR(50), IN iStore TINYINT, IN iReport TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE ByOrder BOOLEAN DEFAULT IFNULL(iReport, 1) = 2;
    CALL OM_spReport_Mat(SessionID, Date2, ObjectID, IF(ByOrder, IFNULL(MOID, ''), ''), StoreID, '', IF(ByOrder, 0, iStore));
    INSERT INTO OM_tmpMat (TransID, DocumentDate, BranchID, ObjectID, MOMRowID, StoreID, MItemID, MColorID, MSizeID, Qty, MOID, MODate,
           ObjectName1, StoreName1, ItemName1, UMID1)
    SELECT 'OO', o.OrderDate, o.BranchID, o.ObjectID, o.MRowID, '', m.MItemID, m.MColorID, m.MSizeID, m.QtyUM1, o.OrderID, o.OrderDate,
           IFNULL(c.ObjectName1, ''), '', IFNULL(t.ItemName1, ''), IFNULL(t.UMID1, '')
      FROM MM_tblOrder o JOIN MM_tblOrderM m ON m.MRowID = o.MRowID
      LEFT JOIN CL_tblObjectList c ON c.ObjectID = o.ObjectID LEFT JOIN CL_tblItemList t ON t.ItemID = m.MItemID
     WHERE o.TransID = 'OO' AND m.MItemID <> ''
       AND IF(ByOrder, o.OrderID = MOID OR o.MRowID = MOID, o.OrderDate BETWEEN Date1 AND Date2
              AND (IFNULL(ObjectID, '') IN ('', '%') OR o.ObjectID LIKE ObjectID
                   OR (ObjectID = '<Listed>' AND o.ObjectID IN (SELECT p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = 'CLO'))));
    DROP TEMPORARY TABLE IF EXISTS OM_tmpOut;
    CREATE TEMPORARY TABLE OM_tmpOut AS
    SELECT 'OO' AS TransID, IF(IsBranch, m.BranchID, '') AS BranchID, m.ObjectID, m.ObjectName1, IF(ByOrder, m.MOID, '') AS MOID, m.MItemID, m.ItemName1,
           m.MColorID, m.MSizeID, m.UMID1, SUM(IF(m.TransID = 'OO', m.Qty, 0)) AS QtyOO,
           SUM(IF(m.TransID <> 'OO' AND m.DocumentDate < Date1, m.Qty, 0)) AS QtyBeg,
           SUM(IF(m.DocumentDate >= Date1 AND m.TransID = 'OE', m.Qty, 0)) AS QtyOE,
           -SUM(IF(m.DocumentDate >= Date1 AND m.TransID = 'OI', m.Qty, 0)) AS QtyOI,
           -SUM(IF(m.DocumentDate >= Date1 AND m.TransID = 'OF', m.Qty, 0)) AS QtyOF,
           SUM(IF(m.DocumentDate >= Date1 AND m.TransID = 'OT', m.Qty, 0)) AS QtyOT,
           SUM(IF(m.DocumentDate >= Date1 AND m.TransID = 'OM', m.Qty, 0)) AS QtyOM, SUM(IF(m.TransID = 'OO', 0, m.Qty)) AS QtyEnd,
           SUM(IF(m.TransID = 'OO', m.Qty, 0)) - SUM(IF(m.TransID IN ('OE', 'OI', 'OM') AND (ByOrder OR m.DocumentDate >= Date1), m.Qty, 0)) AS QtyLeft
      FROM OM_tmpMat m
     GROUP BY IF(IsBranch, m.BranchID, ''), m.ObjectID, m.ObjectName1, IF(ByOrder, m.MOID, ''), m.MItemID, m.ItemName1, m.MColorID,
           m.MSizeID, m.UMID1
    HAVING SUM(IF(m.TransID = 'OO' OR m.DocumentDate >= Date1, 1, 0)) > 0 OR SUM(IF(m.TransID = 'OO', 0, m.Qty)) <> 0
     ORDER BY m.ObjectID, IF(ByOrder, m.MOID, ''), m.MItemID;
    DROP TEMPORARY TABLE IF EXISTS OM_tmpMat;
    CALL OM_spReport_Output(OutputName, 'OM_tmpCompareM', IsReturn);
END //

DELIMITER ;

-- The reports on requests and plans and the materials' use (MM47-49, MM63-64, MM71, MM76), over the filters of MM_Report_MO.sql
-- (MM_fnRptIn, MM_spRpt_Orders, MM_spRpt_Out): requests (MM_tblRequire/Item) and plans (MM_tblMaster/R) dated Date1..Date2 (iMR /
-- iMP 1: those not closed by Date2 instead), with what the orders (MRMRowID, MPMRowID) and receipts took of them.

DELIMITER //

-- The request lines (MM_tmpRptR) that the filters take: iTrans 2 production (MR), 3 outsourcing (OR), else both.
CREATE PROCEDURE MM_spRpt_Requests(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MRID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN ItemID VARCHAR(50), IN iMR TINYINT,
    IN iTrans TINYINT, IN IsBranch BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptPick;
    CREATE TEMPORARY TABLE MM_tmpRptPick AS
    SELECT p.ListID, p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = IFNULL(SessionID, '') AND p.PrintID <> '';
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptR;
    CREATE TEMPORARY TABLE MM_tmpRptR AS
    SELECT h.MRowID AS MRMRowID, h.RequireID AS MRID, h.RequireDate, h.RequireDate AS MRDate, h.TransID, h.ObjectID,
           IFNULL(b.ObjectName1, '') AS ObjectName1, h.StageID, IFNULL(g.StageName1, '') AS StageName1, h.CreatorID, h.CreatedDate,
           IFNULL(s.OrderID, '') AS SOID, IFNULL(p.MasterID, '') AS MPID, i.FItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.FColorID, i.FSizeID,
           IFNULL(d.ItemID, i.FItemID) AS RItemID, IFNULL(d.ColorID, i.FColorID) AS RColorID, IFNULL(d.SizeID, i.FSizeID) AS RSizeID,
           IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, i.QtyUM1, i.QtyUM2
      FROM MM_tblRequireItem i JOIN MM_tblRequire h ON h.MRowID = i.MRowID
      LEFT JOIN CL_tblObjectList b ON b.ObjectID = h.ObjectID LEFT JOIN CL_tblPMStage g ON g.StageID = h.StageID
      LEFT JOIN CL_tblItemList c ON c.ItemID = i.FItemID LEFT JOIN SM_tblOrder s ON s.MRowID = i.SOMRowID
      LEFT JOIN SM_tblOrderItem d ON d.RowID = i.SODRowID LEFT JOIN MM_tblMaster p ON p.MRowID = i.MPMRowID
     WHERE (IFNULL(iTrans, 1) NOT IN (2, 3) OR h.TransID = IF(iTrans = 2, 'MR', 'OR'))
       AND IF(IFNULL(iMR, 0) = 1, h.iClosed = 0 AND h.RequireDate <= Date2, h.RequireDate BETWEEN Date1 AND Date2)
       AND (NOT IFNULL(IsBranch, 0) OR CZ_fnBranch(SessionID, 'ADB', h.BranchID))
       AND MM_fnRptIn(h.RequireID, MRID, 'MR') AND MM_fnRptIn(h.ObjectID, ObjectID, 'CLO') AND MM_fnRptIn(h.StageID, StageID, 'CLXMS')
       AND MM_fnRptIn(IFNULL(s.OrderID, ''), SOID, 'SO') AND MM_fnRptIn(IFNULL(p.MasterID, ''), MPID, 'MP')
       AND MM_fnRptIn(IFNULL(d.ItemID, i.FItemID), RItemID, 'CLIR') AND MM_fnRptIn(i.FItemID, ItemID, 'CLI')
       AND MM_fnRptIn(h.CreatorID, CreatorID, 'ADU');
END //

-- MM71: each request line, requested (MR), ordered (MO: the orders' lines on it) and still to order (RM); IsBal: those with some left.
CREATE PROCEDURE MM_rptMRTrial(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MRID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN ItemID VARCHAR(50), IN iMR TINYINT,
    IN iTrans TINYINT, IN IsBal BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Requests(SessionID, Date1, Date2, SOID, MPID, MRID, ObjectID, StageID, RItemID, ItemID, iMR, iTrans, IsBranch, CreatorID);
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT q.TransID, q.MRID, q.MRDate, q.SOID, q.MPID, q.ObjectID, q.ObjectName1, q.StageName1, q.RItemID, q.RColorID, q.RSizeID, q.FItemID,
           q.ItemName1, q.FColorID, q.FSizeID, q.UMID1, q.QtyUM1MR, q.QtyUM1MO, q.QtyUM1MR - q.QtyUM1MO AS QtyUM1RM, q.UMID2, q.QtyUM2MR,
           q.QtyUM2MO, q.QtyUM2MR - q.QtyUM2MO AS QtyUM2RM
      FROM (SELECT r.TransID, r.MRID, r.MRDate, r.SOID, r.MPID, r.ObjectID, r.ObjectName1, r.StageName1, r.RItemID, r.RColorID, r.RSizeID,
                   r.FItemID, r.ItemName1, r.FColorID, r.FSizeID, r.UMID1, r.UMID2, SUM(r.QtyUM1) AS QtyUM1MR, SUM(r.QtyUM2) AS QtyUM2MR,
                   (SELECT IFNULL(SUM(f.QtyUM1), 0) FROM MM_tblOrderF f WHERE f.MRMRowID = r.MRMRowID AND f.FItemID = r.FItemID
                       AND f.FColorID = r.FColorID AND f.FSizeID = r.FSizeID AND f.IsScrap = 0) AS QtyUM1MO,
                   (SELECT IFNULL(SUM(f.QtyUM2), 0) FROM MM_tblOrderF f WHERE f.MRMRowID = r.MRMRowID AND f.FItemID = r.FItemID
                       AND f.FColorID = r.FColorID AND f.FSizeID = r.FSizeID AND f.IsScrap = 0) AS QtyUM2MO
              FROM MM_tmpRptR r
             GROUP BY r.MRMRowID, r.TransID, r.MRID, r.MRDate, r.SOID, r.MPID, r.ObjectID, r.ObjectName1, r.StageName1, r.RItemID, r.RColorID,
                   r.RSizeID, r.FItemID, r.ItemName1, r.FColorID, r.FSizeID, r.UMID1, r.UMID2) q
     WHERE NOT IFNULL(IsBal, 0) OR q.QtyUM1MR > q.QtyUM1MO
     ORDER BY q.MRDate, q.MRID, q.FItemID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptR;
    CALL MM_spRpt_Out('MM_tmpMRTrial2', OutputName, IsReturn);
END //

-- MM76: the orders made on the requests: each order line with its request, ordered (MO), received (MF) and still to receive (RM).
CREATE PROCEDURE MM_rptMRlogs(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MRID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN ItemID VARCHAR(50), IN iMR TINYINT,
    IN iTrans TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Requests(SessionID, Date1, Date2, SOID, MPID, MRID, ObjectID, StageID, RItemID, ItemID, iMR, iTrans, IsBranch, CreatorID);
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT q.*, q.QtyUM1MO - q.QtyUM1MF AS QtyUM1RM, q.QtyUM2MO - q.QtyUM2MF AS QtyUM2RM
      FROM (SELECT r.TransID, r.MRID, r.RequireDate, r.SOID, r.MPID, r.ObjectID, r.ObjectName1, r.RItemID, r.RColorID, r.RSizeID, o.OrderID AS MOID,
                   o.OrderDate AS MODate, o.CreatorID, o.CreatedDate, f.FItemID, r.ItemName1, f.FColorID, f.FSizeID, r.UMID1 AS UM1Name,
                   r.UMID2 AS UM2Name, f.QtyUM1 AS QtyUM1MO, f.QtyUM2 AS QtyUM2MO,
                   (SELECT IFNULL(SUM(p.QtyUM1), 0) FROM MM_tblProductF p WHERE p.MOMRowID = o.MRowID AND p.FItemID = f.FItemID
                       AND p.FColorID = f.FColorID AND p.FSizeID = f.FSizeID AND p.IsScrap = 0) AS QtyUM1MF,
                   (SELECT IFNULL(SUM(p.QtyUM2), 0) FROM MM_tblProductF p WHERE p.MOMRowID = o.MRowID AND p.FItemID = f.FItemID
                       AND p.FColorID = f.FColorID AND p.FSizeID = f.FSizeID AND p.IsScrap = 0) AS QtyUM2MF
              FROM (SELECT DISTINCT x.MRMRowID, x.TransID, x.MRID, x.RequireDate, x.SOID, x.MPID, x.ObjectID, x.ObjectName1, x.RItemID, x.RColorID,
                           x.RSizeID, x.FItemID, x.ItemName1, x.FColorID, x.FSizeID, x.UMID1, x.UMID2 FROM MM_tmpRptR x) r
              JOIN MM_tblOrderF f ON f.MRMRowID = r.MRMRowID AND f.FItemID = r.FItemID AND f.FColorID = r.FColorID AND f.FSizeID = r.FSizeID
                   AND f.IsScrap = 0
              JOIN MM_tblOrder o ON o.MRowID = f.MRowID) q
     ORDER BY q.RequireDate, q.MRID, q.MODate, q.MOID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptR;
    CALL MM_spRpt_Out('MM_tmpMRlogs2', OutputName, IsReturn);
END //

-- The plans' product lines (MM_tmpRptP) that the filters take (iMP 1: plans not closed by Date2, else dated Date1..Date2).
CREATE PROCEDURE MM_spRpt_Plans(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN RItemID VARCHAR(50), IN ItemID VARCHAR(50), IN iMP TINYINT, IN IsBranch BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptPick;
    CREATE TEMPORARY TABLE MM_tmpRptPick AS
    SELECT p.ListID, p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = IFNULL(SessionID, '') AND p.PrintID <> '';
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptP;
    CREATE TEMPORARY TABLE MM_tmpRptP AS
    SELECT h.MRowID AS MPMRowID, h.MasterID AS MPID, h.MasterDate AS MPDate, IFNULL(s.OrderID, '') AS SOID, s.OrderDate AS SODate,
           r.SODRowID, r.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, r.ColorID, r.SizeID, IFNULL(d.ItemID, r.ItemID) AS RItemID,
           IFNULL(d.ColorID, r.ColorID) AS RColorID, IFNULL(d.SizeID, r.SizeID) AS RSizeID, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL(c.UMID2, '') AS UMID2, r.QtyUM1, r.QtyUM2, r.DevDate AS DevDateMP, d.DevDate AS DevDateSO
      FROM MM_tblMasterR r JOIN MM_tblMaster h ON h.MRowID = r.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = r.ItemID LEFT JOIN SM_tblOrder s ON s.MRowID = r.SOMRowID
      LEFT JOIN SM_tblOrderItem d ON d.RowID = r.SODRowID
     WHERE IF(IFNULL(iMP, 0) = 1, h.iClosed = 0 AND h.MasterDate <= Date2, h.MasterDate BETWEEN Date1 AND Date2)
       AND (NOT IFNULL(IsBranch, 0) OR CZ_fnBranch(SessionID, 'ADB', h.BranchID))
       AND MM_fnRptIn(h.MasterID, MPID, 'MP') AND MM_fnRptIn(IFNULL(s.OrderID, ''), SOID, 'SO')
       AND MM_fnRptIn(IFNULL(d.ItemID, r.ItemID), RItemID, 'CLIR') AND MM_fnRptIn(r.ItemID, ItemID, 'CLI')
       AND MM_fnRptIn(h.CreatorID, CreatorID, 'ADU');
END //

-- MM63: the plans' lines given to requests: each request line made on a plan line; IsBal: only the plan lines not yet requested in full.
CREATE PROCEDURE MM_rptMPallocatedR(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN RItemID VARCHAR(50), IN ItemID VARCHAR(50), IN iMP TINYINT, IN IsBal BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Plans(SessionID, Date1, Date2, SOID, MPID, RItemID, ItemID, iMP, IsBranch, CreatorID);
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT h.TransID, h.RequireID AS MRID, h.RequireDate, h.ObjectID, IFNULL(b.ObjectName1, '') AS ObjectName1, p.MPID, p.SOID, p.RItemID,
           p.RColorID, p.RSizeID, p.ItemID, p.ItemName1, p.ColorID, p.SizeID, p.UMID1 AS UM1Name, SUM(i.QtyUM1) AS QtyUM1, p.UMID2 AS UM2Name,
           SUM(i.QtyUM2) AS QtyUM2
      FROM (SELECT x.MPMRowID, x.MPID, x.SOID, x.SODRowID, x.RItemID, x.RColorID, x.RSizeID, x.ItemID, x.ItemName1, x.ColorID, x.SizeID,
                   x.UMID1, x.UMID2, SUM(x.QtyUM1) AS QtyMP FROM MM_tmpRptP x
             GROUP BY x.MPMRowID, x.MPID, x.SOID, x.SODRowID, x.RItemID, x.RColorID, x.RSizeID, x.ItemID, x.ItemName1, x.ColorID, x.SizeID,
                   x.UMID1, x.UMID2) p
      JOIN MM_tblRequireItem i ON i.MPMRowID = p.MPMRowID AND i.SODRowID = p.SODRowID AND i.FItemID = p.ItemID AND i.FColorID = p.ColorID
           AND i.FSizeID = p.SizeID
      JOIN MM_tblRequire h ON h.MRowID = i.MRowID LEFT JOIN CL_tblObjectList b ON b.ObjectID = h.ObjectID
     WHERE NOT IFNULL(IsBal, 0) OR p.QtyMP > (SELECT IFNULL(SUM(r.QtyUM1), 0) FROM MM_tblRequireItem r WHERE r.MPMRowID = p.MPMRowID
               AND r.SODRowID = p.SODRowID AND r.FItemID = p.ItemID AND r.FColorID = p.ColorID AND r.FSizeID = p.SizeID)
     GROUP BY h.TransID, h.RequireID, h.RequireDate, h.ObjectID, b.ObjectName1, p.MPID, p.SOID, p.RItemID, p.RColorID, p.RSizeID, p.ItemID,
           p.ItemName1, p.ColorID, p.SizeID, p.UMID1, p.UMID2
     ORDER BY p.MPID, h.RequireDate, h.RequireID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptP;
    CALL MM_spRpt_Out('MM_tmpMPallocatedR2', OutputName, IsReturn);
END //

-- MM64: the plans' lines given to orders: each order line made on a plan line; IsBal: only the plan lines not yet ordered in full.
CREATE PROCEDURE MM_rptMPallocatedO(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN RItemID VARCHAR(50), IN ItemID VARCHAR(50), IN iMP TINYINT, IN IsBal BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Plans(SessionID, Date1, Date2, SOID, MPID, RItemID, ItemID, iMP, IsBranch, CreatorID);
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT o.TransID, o.OrderID AS MOID, o.OrderDate AS MODate, o.ObjectID, IFNULL(b.ObjectName1, '') AS ObjectName1, p.MPID, p.SOID, p.RItemID,
           p.RColorID, p.RSizeID, p.ItemID, p.ItemName1, p.ColorID, p.SizeID, p.UMID1 AS UM1Name, SUM(f.QtyUM1) AS QtyUM1, p.UMID2 AS UM2Name,
           SUM(f.QtyUM2) AS QtyUM2
      FROM (SELECT x.MPMRowID, x.MPID, x.SOID, x.SODRowID, x.RItemID, x.RColorID, x.RSizeID, x.ItemID, x.ItemName1, x.ColorID, x.SizeID,
                   x.UMID1, x.UMID2, SUM(x.QtyUM1) AS QtyMP FROM MM_tmpRptP x
             GROUP BY x.MPMRowID, x.MPID, x.SOID, x.SODRowID, x.RItemID, x.RColorID, x.RSizeID, x.ItemID, x.ItemName1, x.ColorID, x.SizeID,
                   x.UMID1, x.UMID2) p
      JOIN MM_tblOrderF f ON f.MPMRowID = p.MPMRowID AND f.SODRowID = p.SODRowID AND f.FItemID = p.ItemID AND f.FColorID = p.ColorID
           AND f.FSizeID = p.SizeID AND f.IsScrap = 0
      JOIN MM_tblOrder o ON o.MRowID = f.MRowID LEFT JOIN CL_tblObjectList b ON b.ObjectID = o.ObjectID
     WHERE NOT IFNULL(IsBal, 0) OR p.QtyMP > (SELECT IFNULL(SUM(r.QtyUM1), 0) FROM MM_tblOrderF r WHERE r.MPMRowID = p.MPMRowID
               AND r.SODRowID = p.SODRowID AND r.FItemID = p.ItemID AND r.FColorID = p.ColorID AND r.FSizeID = p.SizeID AND r.IsScrap = 0)
     GROUP BY o.TransID, o.OrderID, o.OrderDate, o.ObjectID, b.ObjectName1, p.MPID, p.SOID, p.RItemID, p.RColorID, p.RSizeID, p.ItemID,
           p.ItemName1, p.ColorID, p.SizeID, p.UMID1, p.UMID2
     ORDER BY p.MPID, o.OrderDate, o.OrderID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptP;
    CALL MM_spRpt_Out('MM_tmpMPallocatedO2', OutputName, IsReturn);
END //

-- MM47: the materials moved between orders dated Date1..Date2 (the giving order 1, the taking order 2); materials picked under CLIM,
-- the moves' creators under ADU.
CREATE PROCEDURE MM_rptMaterialM(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN FItemID VARCHAR(50), IN MItemID VARCHAR(50),
    IN iTrans TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Orders(SessionID, Date1, Date2, SOID, MPID, MOID, ObjectID, StageID, RItemID, FItemID, 0, iTrans, IsBranch, '');
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT d.TransID, d.DocumentID, d.DocumentDate, d.ObjectID, IFNULL(b.ObjectName1, '') AS ObjectName1, d.StageID,
           IFNULL(g.StageName1, '') AS StageName1, IFNULL(o1.OrderID, '') AS MOID1, SUBSTRING_INDEX(v.ViewF3ID1, '|', 1) AS F1ItemID,
           SUBSTRING_INDEX(SUBSTRING_INDEX(v.ViewF3ID1, '|', 2), '|', -1) AS F1ColorID,
           IF(v.ViewF3ID1 LIKE '%|%|%', SUBSTRING_INDEX(v.ViewF3ID1, '|', -1), '') AS F1SizeID, IFNULL(s1.OrderID, '') AS SOID1,
           IFNULL(p1.MasterID, '') AS MPID1, '' AS R1ItemID, '' AS R1ColorID, '' AS R1SizeID, IFNULL(o2.OrderID, '') AS MOID2,
           SUBSTRING_INDEX(v.ViewF3ID2, '|', 1) AS F2ItemID, SUBSTRING_INDEX(SUBSTRING_INDEX(v.ViewF3ID2, '|', 2), '|', -1) AS F2ColorID,
           IF(v.ViewF3ID2 LIKE '%|%|%', SUBSTRING_INDEX(v.ViewF3ID2, '|', -1), '') AS F2SizeID, IFNULL(s2.OrderID, '') AS SOID2,
           IFNULL(p2.MasterID, '') AS MPID2, '' AS R2ItemID, '' AS R2ColorID, '' AS R2SizeID, v.MItemID AS ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           v.MColorID AS ColorID, v.MSizeID AS SizeID, IFNULL(c.UMID1, '') AS UM1Name, v.QtyUM1, IFNULL(c.UMID2, '') AS UM2Name, v.QtyUM2,
           CAST(0 AS DECIMAL(18,4)) AS CostAmt
      FROM MM_tblMoveM v JOIN MM_tblMove d ON d.MRowID = v.MRowID
      LEFT JOIN MM_tblOrder o1 ON o1.MRowID = v.MOMRowID1 LEFT JOIN MM_tblOrder o2 ON o2.MRowID = v.MOMRowID2
      LEFT JOIN SM_tblOrder s1 ON s1.MRowID = v.SOMRowID1 LEFT JOIN SM_tblOrder s2 ON s2.MRowID = v.SOMRowID2
      LEFT JOIN MM_tblMaster p1 ON p1.MRowID = v.MPMRowID1 LEFT JOIN MM_tblMaster p2 ON p2.MRowID = v.MPMRowID2
      LEFT JOIN CL_tblObjectList b ON b.ObjectID = d.ObjectID LEFT JOIN CL_tblPMStage g ON g.StageID = d.StageID
      LEFT JOIN CL_tblItemList c ON c.ItemID = v.MItemID
     WHERE d.DocumentDate BETWEEN Date1 AND Date2 AND MM_fnRptIn(v.MItemID, MItemID, 'CLIM') AND MM_fnRptIn(d.CreatorID, CreatorID, 'ADU')
       AND (v.MOMRowID1 IN (SELECT f.MOMRowID FROM MM_tmpRptF f) OR v.MOMRowID2 IN (SELECT f.MOMRowID FROM MM_tmpRptF f))
     ORDER BY d.DocumentDate, d.DocumentID, v.iRow;
    CALL MM_spRpt_Out('MM_tmpMaterialM', OutputName, IsReturn);
END //

-- The materials the receipts dated Date1..Date2 used on the orders, against their norm for the products received (each receipt's
-- product lines times their norm's materials with the loss), in MM_tmpRptE.
CREATE PROCEDURE MM_spRpt_Usage(IN Date1 DATE, IN Date2 DATE)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptE;
    CREATE TEMPORARY TABLE MM_tmpRptE AS
    SELECT x.MRowID, x.MOMRowID, x.ItemID, x.ColorID, x.SizeID, SUM(x.QtyN) AS QtyN, SUM(x.QtyR) AS QtyR
      FROM (SELECT p.MRowID, p.MOMRowID, m.MItemID AS ItemID, m.MColorID AS ColorID, m.MSizeID AS SizeID,
                   CAST(p.QtyUM1 * m.QtyUM1 * (1 + m.LossPer / 100) AS DECIMAL(18,4)) AS QtyN, CAST(0 AS DECIMAL(18,4)) AS QtyR
              FROM MM_tblProductF p JOIN MM_tblNormM m ON m.MRowID = MM_fnNormID(p.FItemID, p.FColorID, p.FSizeID, '')
             WHERE p.IsScrap = 0 AND p.MOMRowID IN (SELECT f.MOMRowID FROM MM_tmpRptF f)
            UNION ALL
            SELECT u.MRowID, u.MOMRowID, u.MItemID, u.MColorID, u.MSizeID, 0, u.QtyUM1
              FROM MM_tblProductM u WHERE u.MOMRowID IN (SELECT f.MOMRowID FROM MM_tmpRptF f)) x
      JOIN GA_tblEntry e ON e.MRowID = x.MRowID
     WHERE e.DocumentDate BETWEEN Date1 AND Date2
     GROUP BY x.MRowID, x.MOMRowID, x.ItemID, x.ColorID, x.SizeID;
END //

-- MM48: each material of each receipt: the norm (MN), used (MR), the difference (MD = MR - MN) and its share of the norm (PerDiff %).
CREATE PROCEDURE MM_rptEvaluation(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN FItemID VARCHAR(50), IN iTrans TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Orders(SessionID, Date1, Date2, SOID, MPID, MOID, ObjectID, StageID, RItemID, FItemID, 0, iTrans, IsBranch, '');
    CALL MM_spRpt_Usage(Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT e.TransID, e.DocumentID, e.DocumentDate, o.MOID, o.SOID, o.MPID, u.ItemID AS MItemID, IFNULL(c.ItemName1, '') AS MItemName1,
           u.ColorID AS MColorID, u.SizeID AS MSizeID, IFNULL(c.UMID1, '') AS MUMName1, u.QtyN AS QtyUM1MN, u.QtyR AS QtyUM1MR,
           u.QtyR - u.QtyN AS QtyUM1MD, CAST(IF(u.QtyN = 0, 0, (u.QtyR - u.QtyN) * 100 / u.QtyN) AS DECIMAL(18,2)) AS PerDiff
      FROM MM_tmpRptE u JOIN GA_tblEntry e ON e.MRowID = u.MRowID
      JOIN (SELECT f.MOMRowID, MAX(f.MOID) AS MOID, MAX(f.SOID) AS SOID, MAX(f.MPID) AS MPID FROM MM_tmpRptF f GROUP BY f.MOMRowID) o
        ON o.MOMRowID = u.MOMRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = u.ItemID
     WHERE MM_fnRptIn(e.CreatorID, CreatorID, 'ADU')
     ORDER BY e.DocumentDate, e.DocumentID, u.ItemID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptE;
    CALL MM_spRpt_Out('MM_tmpEvaluation', OutputName, IsReturn);
END //

-- MM49: the production's balance by sales order, plan and requested item: the materials used (M), products (F) and scrap (S) received,
-- what was lost (D = M - F - S) and the shares of the materials (ProPer, ScrapPer, LostPer %), in the unit UMID (MM_fnQtyUM).
CREATE PROCEDURE MM_rptManuTrial(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN FItemID VARCHAR(50), IN UMID VARCHAR(50),
    IN iTrans TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Orders(SessionID, Date1, Date2, SOID, MPID, MOID, ObjectID, StageID, RItemID, FItemID, 0, iTrans, IsBranch, '');
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT q.*, q.QtyUMM - q.QtyUMF - q.QtyUMS AS QtyUMD, CAST(IF(q.QtyUMM = 0, 0, q.QtyUMF * 100 / q.QtyUMM) AS DECIMAL(18,2)) AS ProPer,
           CAST(IF(q.QtyUMM = 0, 0, q.QtyUMS * 100 / q.QtyUMM) AS DECIMAL(18,2)) AS ScrapPer,
           CAST(IF(q.QtyUMM = 0, 0, (q.QtyUMM - q.QtyUMF - q.QtyUMS) * 100 / q.QtyUMM) AS DECIMAL(18,2)) AS LostPer
      FROM (SELECT o.SOID, o.MPID, o.RItemID, o.RColorID, o.RSizeID, SUM(x.QtyM) AS QtyUMM, SUM(x.QtyF) AS QtyUMF, SUM(x.QtyS) AS QtyUMS
              FROM (SELECT u.MOMRowID, u.MRowID, MM_fnQtyUM(u.MItemID, u.QtyUM1, UMID) AS QtyM, 0 AS QtyF, 0 AS QtyS FROM MM_tblProductM u
                    UNION ALL
                    SELECT p.MOMRowID, p.MRowID, 0, IF(p.IsScrap, 0, MM_fnQtyUM(p.FItemID, p.QtyUM1, UMID)),
                           IF(p.IsScrap, MM_fnQtyUM(p.FItemID, p.QtyUM1, UMID), 0) FROM MM_tblProductF p) x
              JOIN GA_tblEntry e ON e.MRowID = x.MRowID
              JOIN (SELECT f.MOMRowID, MAX(f.SOID) AS SOID, MAX(f.MPID) AS MPID, MAX(f.RItemID) AS RItemID, MAX(f.RColorID) AS RColorID,
                           MAX(f.RSizeID) AS RSizeID FROM MM_tmpRptF f GROUP BY f.MOMRowID) o ON o.MOMRowID = x.MOMRowID
             WHERE e.DocumentDate BETWEEN Date1 AND Date2
             GROUP BY o.SOID, o.MPID, o.RItemID, o.RColorID, o.RSizeID) q
     ORDER BY q.SOID, q.MPID, q.RItemID;
    CALL MM_spRpt_Out('MM_tmpManuTrial', OutputName, IsReturn);
END //

DELIMITER ;

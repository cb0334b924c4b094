-- The plan reports (MM61, MM62, MM68, MM69) over the plans' product lines that MM_spRpt_Plans takes (MM_Report_MR.sql): each line's
-- planned quantity (RQ) against the stock of its item (BA, IM_fnQtyBal), what purchase requests and orders (PM_tblRequestItem,
-- PM_tblOrderItem), production and outsourcing requests (MM_tblRequireItem) and orders (MM_tblOrderF) took of it (by MPMRowID and
-- item), and what the orders received (MM_tblProductF).

DELIMITER //

-- The figures of each plan line in MM_tmpRptP, in MM_tmpRptQ.
CREATE PROCEDURE MM_spRpt_PlanQty(IN Date2 DATE)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptQ;
    CREATE TEMPORARY TABLE MM_tmpRptQ AS
    SELECT p.*, IM_fnQtyBal(p.ItemID, p.ColorID, p.SizeID, '', '', 1) AS QtyBA,
           (SELECT IFNULL(SUM(x.QtyUM1), 0) FROM PM_tblRequestItem x WHERE x.MPMRowID = p.MPMRowID AND x.ItemID = p.ItemID
               AND x.ColorID = p.ColorID AND x.SizeID = p.SizeID) AS QtyPR,
           (SELECT IFNULL(SUM(x.QtyUM1), 0) FROM PM_tblOrderItem x WHERE x.MPMRowID = p.MPMRowID AND x.ItemID = p.ItemID
               AND x.ColorID = p.ColorID AND x.SizeID = p.SizeID) AS QtyPO,
           (SELECT IFNULL(SUM(i.QtyUM1), 0) FROM MM_tblRequireItem i JOIN MM_tblRequire h ON h.MRowID = i.MRowID
             WHERE i.MPMRowID = p.MPMRowID AND i.FItemID = p.ItemID AND i.FColorID = p.ColorID AND i.FSizeID = p.SizeID AND h.TransID = 'MR') AS QtyMR,
           (SELECT IFNULL(SUM(i.QtyUM1), 0) FROM MM_tblRequireItem i JOIN MM_tblRequire h ON h.MRowID = i.MRowID
             WHERE i.MPMRowID = p.MPMRowID AND i.FItemID = p.ItemID AND i.FColorID = p.ColorID AND i.FSizeID = p.SizeID AND h.TransID = 'OR') AS QtyOR,
           (SELECT IFNULL(SUM(f.QtyUM1), 0) FROM MM_tblOrderF f JOIN MM_tblOrder o ON o.MRowID = f.MRowID
             WHERE f.MPMRowID = p.MPMRowID AND f.FItemID = p.ItemID AND f.FColorID = p.ColorID AND f.FSizeID = p.SizeID AND f.IsScrap = 0
               AND o.TransID = 'MO') AS QtyMO,
           (SELECT IFNULL(SUM(f.QtyUM1), 0) FROM MM_tblOrderF f JOIN MM_tblOrder o ON o.MRowID = f.MRowID
             WHERE f.MPMRowID = p.MPMRowID AND f.FItemID = p.ItemID AND f.FColorID = p.ColorID AND f.FSizeID = p.SizeID AND f.IsScrap = 0
               AND o.TransID = 'OO') AS QtyOO,
           (SELECT IFNULL(SUM(r.QtyUM1), 0) FROM MM_tblProductF r JOIN MM_tblOrderF f ON f.MRowID = r.MOMRowID AND f.FItemID = r.FItemID
                   AND f.FColorID = r.FColorID AND f.FSizeID = r.FSizeID AND f.IsScrap = 0 JOIN GA_tblEntry e ON e.MRowID = r.MRowID
             WHERE f.MPMRowID = p.MPMRowID AND r.FItemID = p.ItemID AND r.FColorID = p.ColorID AND r.FSizeID = p.SizeID AND r.IsScrap = 0
               AND e.DocumentDate <= Date2) AS QtyMF
      FROM MM_tmpRptP p;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptP;
END //

-- MM61: each plan line, planned (RQ), in stock (BA), purchase requested (PR), ordered (PO) and left to request (PRM = RQ - PR),
-- production requested (MR), ordered (MO) and left (MRM = RQ - MO), outsourcing requested (OR), ordered (OO) and left (ORM = RQ - OO).
CREATE PROCEDURE MM_rptMPtrial(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN RItemID VARCHAR(50), IN ItemID VARCHAR(50), IN iMP TINYINT, IN IsBal BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Plans(SessionID, Date1, Date2, SOID, MPID, RItemID, ItemID, iMP, IsBranch, CreatorID);
    CALL MM_spRpt_PlanQty(Date2);
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT q.MPID, q.MPDate, q.SOID, q.SODate, q.DevDateSO, q.DevDateMP, q.SODRowID, q.RItemID, q.RColorID, q.RSizeID, q.ItemID, q.ItemName1,
           q.ColorID, q.SizeID, q.UMID1, q.QtyUM1 AS QtyRQUM1, q.QtyBA AS QtyBAUM1, q.QtyPR AS QtyPRUM1, q.QtyPO AS QtyPOUM1, q.QtyUM1 - q.QtyPR AS QtyUM1PRM,
           q.QtyMR AS QtyMRUM1, q.QtyMO AS QtyMOUM1, q.QtyUM1 - q.QtyMO AS QtyUM1MRM, q.QtyOR AS QtyORUM1, q.QtyOO AS QtyOOUM1,
           q.QtyUM1 - q.QtyOO AS QtyUM1ORM, q.UMID2, q.QtyUM2 AS QtyRQUM2, q.QtyBA * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyBAUM2,
           q.QtyPR * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyPRUM2, q.QtyPO * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyPOUM2,
           (q.QtyUM1 - q.QtyPR) * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyUM2PRM, q.QtyMR * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyMRUM2,
           q.QtyMO * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyMOUM2, (q.QtyUM1 - q.QtyMO) * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyUM2MRM,
           q.QtyOR * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyORUM2, q.QtyOO * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyOOUM2,
           (q.QtyUM1 - q.QtyOO) * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyUM2ORM
      FROM MM_tmpRptQ q
     WHERE NOT IFNULL(IsBal, 0) OR q.QtyUM1 > q.QtyPO + q.QtyMO + q.QtyOO
     ORDER BY q.MPDate, q.MPID, q.ItemID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptQ;
    CALL MM_spRpt_Out('MM_tmpMPtrial2', OutputName, IsReturn);
END //

-- MM62: each plan line (GroupID), planned (RQ), in stock (BA), requested (MP), ordered (OD), received (WD) and still to receive
-- (WR = RQ - WD); its orders' lines in z<OutputName>_MM_tmpMPProgr3 (by GroupID). ItemGrpID: '' or '%' all, '<Listed>' the groups
-- picked (CLIG), else that group.
CREATE PROCEDURE MM_rptMPprogr(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN RItemID VARCHAR(50), IN ItemGrpID VARCHAR(50), IN ItemID VARCHAR(50), IN iMP TINYINT, IN IsBal BOOLEAN, IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Plans(SessionID, Date1, Date2, SOID, MPID, RItemID, ItemID, iMP, IsBranch, CreatorID);
    DELETE p FROM MM_tmpRptP p
     WHERE NOT EXISTS (SELECT 1 FROM CL_tblItemList c WHERE c.ItemID = p.ItemID AND WM_fnIn(SessionID, 'CLIG', c.ItemGrpID, ItemGrpID))
       AND IFNULL(ItemGrpID, '') NOT IN ('', '%');
    CALL MM_spRpt_PlanQty(Date2);
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT CONCAT(q.MPMRowID, '|', q.SODRowID, '|', q.ItemID, '|', q.ColorID, '|', q.SizeID) AS GroupID, q.MPMRowID, q.MPID, q.SOID, q.RItemID,
           q.RColorID, q.RSizeID, q.ItemID, q.ItemName1, q.ColorID, q.SizeID, q.UMID1, q.QtyUM1 AS QtyUM1RQ, q.QtyBA AS QtyUM1BA,
           q.QtyMR + q.QtyOR AS QtyUM1MP, q.QtyMO + q.QtyOO AS QtyUM1OD, q.QtyMF AS QtyUM1WD, q.QtyUM1 - q.QtyMF AS QtyUM1WR, q.UMID2,
           q.QtyUM2 AS QtyUM2RQ, q.QtyBA * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyUM2BA, (q.QtyMR + q.QtyOR) * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyUM2MP,
           (q.QtyMO + q.QtyOO) * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyUM2OD, q.QtyMF * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyUM2WD,
           (q.QtyUM1 - q.QtyMF) * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyUM2WR
      FROM MM_tmpRptQ q
     WHERE NOT IFNULL(IsBal, 0) OR q.QtyUM1 > q.QtyMF
     ORDER BY q.MPID, q.ItemID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptQ;
    SET @MM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_MM_tmpMPProgr3'), '`', '``'), '`');
    SET @MM_sql = CONCAT('DROP TABLE IF EXISTS ', @MM_tbl);
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    SET @MM_sql = CONCAT('CREATE TABLE ', @MM_tbl, ' AS SELECT g.GroupID, o.TransID, o.OrderID AS MOID, o.OrderDate AS MODate, o.ObjectID, ',
        'f.FItemID AS ItemID, f.FColorID AS ColorID, f.FSizeID AS SizeID, g.UMID1, f.QtyUM1 AS QtyUM1OD, ',
        '(SELECT IFNULL(SUM(r.QtyUM1), 0) FROM MM_tblProductF r WHERE r.MOMRowID = f.MRowID AND r.FItemID = f.FItemID AND r.FColorID = f.FColorID ',
        'AND r.FSizeID = f.FSizeID AND r.IsScrap = 0) AS QtyUM1WD ',
        'FROM MM_tmpRptOut g JOIN MM_tblOrderF f ON f.MPMRowID = g.MPMRowID AND f.FItemID = g.ItemID AND f.FColorID = g.ColorID ',
        'AND f.FSizeID = g.SizeID AND f.IsScrap = 0 JOIN MM_tblOrder o ON o.MRowID = f.MRowID ORDER BY g.GroupID, o.OrderDate, o.OrderID');
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    CALL MM_spRpt_Out('MM_tmpMPprogr2', OutputName, IsReturn);
END //

-- MM68: the plans' close: each line planned (RQ), in stock (BA), bought (PM: purchase ordered), received from production (MF),
-- ordered (MM), still open (RD = RQ - PM - MF) and done (ImplPer = (PM + MF) / RQ %).
CREATE PROCEDURE MM_rptMPclosed(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN RItemID VARCHAR(50), IN iMP TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Plans(SessionID, Date1, Date2, SOID, MPID, RItemID, '', iMP, IsBranch, CreatorID);
    CALL MM_spRpt_PlanQty(Date2);
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT q.MPID, q.MPDate, q.SOID, q.RItemID, q.RColorID, q.RSizeID, q.ItemID, q.ItemName1, q.ColorID, q.SizeID, q.UMID1 AS UM1Name,
           q.QtyUM1 AS QtyUM1RQ, q.QtyBA AS QtyUM1BA, q.QtyPO AS QtyUM1PM, q.QtyMF AS QtyUM1MF, q.QtyMO + q.QtyOO AS QtyUM1MM,
           q.QtyUM1 - q.QtyPO - q.QtyMF AS QtyUM1RD, CAST(IF(q.QtyUM1 = 0, 0, (q.QtyPO + q.QtyMF) * 100 / q.QtyUM1) AS DECIMAL(18,2)) AS ImplPer,
           q.UMID2 AS UM2Name, q.QtyUM2 AS QtyUM2RQ, q.QtyBA * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyUM2BA, q.QtyPO * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyUM2PM,
           q.QtyMF * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyUM2MF, (q.QtyMO + q.QtyOO) * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyUM2MM,
           (q.QtyUM1 - q.QtyPO - q.QtyMF) * q.QtyUM2 / NULLIF(q.QtyUM1, 0) AS QtyUM2RD
      FROM MM_tmpRptQ q ORDER BY q.MPDate, q.MPID, q.ItemID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptQ;
    CALL MM_spRpt_Out('MM_tmpMPclosed', OutputName, IsReturn);
END //

-- MM69: the plan lines by delivery date: planned (RQ), received (BA) and still to make (MP = RQ - BA), that under each day from Date1
-- to Date2 (PM_spReport_Days, the first column the day before Date1 with what is overdue); IsBal: those with some left.
CREATE PROCEDURE MM_rptMPschd(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN RItemID VARCHAR(50), IN ItemID VARCHAR(50), IN iMP TINYINT, IN IsBal BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Plans(SessionID, Date1, Date2, SOID, MPID, RItemID, ItemID, iMP, IsBranch, CreatorID);
    CALL MM_spRpt_PlanQty(Date2);
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT IFNULL(q.DevDateMP, q.DevDateSO) AS DevDate, q.MPID, q.SOID, q.RItemID, q.RColorID, q.RSizeID, q.ItemID, q.ItemName1, q.ColorID,
           q.SizeID, q.UMID1, q.QtyUM1 AS QtyRQUM1, q.QtyMF AS QtyBAUM1, q.QtyUM1 - q.QtyMF AS QtyMPUM1
      FROM MM_tmpRptQ q
     WHERE NOT IFNULL(IsBal, 0) OR q.QtyUM1 > q.QtyMF
     ORDER BY DevDate, q.MPID, q.ItemID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptQ;
    CALL PM_spReport_Days('MM_tmpRptOut', 'DevDate', 'QtyMPUM1', Date1 - INTERVAL 1 DAY, Date2);
    CALL MM_spRpt_Out('MM_tmpMPschd2', OutputName, IsReturn);
END //

DELIMITER ;

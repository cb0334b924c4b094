-- The production/outsourcing order reports (MM81-MM89): the orders' product lines (MM_tblOrderF) and material lines (MM_tblOrderM)
-- against what was issued to the orders (IM_tblEntryItem lines out with MOMRowID the order, less lines in and clearings), moved between them
-- (MM_tblMoveM) and received from them with the materials used (MM_tblProductF, MM_tblProductM), dated up to Date2 (lists: Date1..Date2).
-- The orders: iTrans 2 production (MO), 3 outsourcing (OO), else both; iMO 1 not closed by Date2, 2 made Date1..Date2, 3 not closed,
-- else made by Date2; SOID, MPID, MOID, ObjectID, StageID, RItemID, FItemID, MItemID, CreatorID (the order's): '' or '%' all, '<Listed>'
-- the codes picked under SessionID (SO, MP, MO, CLO, CLXMS, CLIR, CLIF, CLIM, ADU), else that code; the branches picked (ADB) when
-- IsBranch. Each fills z<OutputName>_MM_tmp… for its pivot and returns its rows when IsReturn.

DELIMITER //

-- Whether Code passes the filter Value (see above) over the codes of ListID picked (MM_tmpRptPick).
CREATE FUNCTION MM_fnRptIn(Code VARCHAR(50), `Value` VARCHAR(50), ListID VARCHAR(20)) RETURNS BOOLEAN
    READS SQL DATA
BEGIN
    RETURN IFNULL(`Value`, '') IN ('', '%') OR Code = `Value`
        OR (`Value` = '<Listed>' AND EXISTS (SELECT 1 FROM MM_tmpRptPick k WHERE k.ListID = ListID AND k.PrintID = Code));
END //

-- A quantity Qty in unit 1 of the item in the unit UMID: its unit 2 by Factor1, its unit 3 by Factor3; in unit 1 where UMID is blank
-- or none of the item's units.
CREATE FUNCTION MM_fnQtyUM(pItemID VARCHAR(50), pQty DECIMAL(18,4), pUMID VARCHAR(50)) RETURNS DECIMAL(18,4)
    READS SQL DATA
BEGIN
    RETURN pQty * IFNULL((SELECT CASE WHEN IFNULL(pUMID, '') IN ('', c.UMID1) THEN 1 WHEN pUMID = c.UMID2 THEN c.Factor1
                                      WHEN pUMID = c.UMID3 THEN c.Factor3 ELSE 1 END FROM CL_tblItemList c WHERE c.ItemID = pItemID), 1);
END //

-- The orders' product lines (MM_tmpRptF) that the filters take, with the order's header.
CREATE PROCEDURE MM_spRpt_Orders(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN FItemID VARCHAR(50), IN iMO TINYINT,
    IN iTrans TINYINT, IN IsBranch BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptPick;
    CREATE TEMPORARY TABLE MM_tmpRptPick AS
    SELECT p.ListID, p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = IFNULL(SessionID, '') AND p.PrintID <> '';
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptF;
    CREATE TEMPORARY TABLE MM_tmpRptF AS
    SELECT o.MRowID AS MOMRowID, o.OrderID AS MOID, o.OrderDate AS MODate, o.OrderDate, o.TransID, o.BranchID, o.ObjectID,
           IFNULL(b.ObjectName1, '') AS ObjectName1, o.StageID, IFNULL(g.StageName1, '') AS StageName1, o.Memo1, o.CreatorID, o.iClosed,
           IFNULL(s.OrderID, '') AS SOID, s.OrderDate AS SODate, IFNULL(p.MasterID, '') AS MPID, f.RowID AS MOFRowID, f.FItemID,
           IFNULL(c.ItemName1, '') AS FItemName1, IFNULL(c.ItemName1, '') AS FItemName, f.FColorID, f.FSizeID, IFNULL(c.UMID1, '') AS FUMID1,
           IFNULL(c.UMID2, '') AS FUMID2, IFNULL(d.ItemID, f.FItemID) AS RItemID, IFNULL(d.ColorID, f.FColorID) AS RColorID,
           IFNULL(d.SizeID, f.FSizeID) AS RSizeID, f.QtyUM1, f.QtyUM2, f.IsScrap, f.DateTime2 AS DevDate,
           IF(f.ViewF3ID = '', CONCAT(f.FItemID, '|', f.FColorID, '|', f.FSizeID), f.ViewF3ID) AS ViewF3ID
      FROM MM_tblOrderF f JOIN MM_tblOrder o ON o.MRowID = f.MRowID
      LEFT JOIN CL_tblObjectList b ON b.ObjectID = o.ObjectID LEFT JOIN CL_tblPMStage g ON g.StageID = o.StageID
      LEFT JOIN CL_tblItemList c ON c.ItemID = f.FItemID LEFT JOIN SM_tblOrder s ON s.MRowID = f.SOMRowID
      LEFT JOIN SM_tblOrderItem d ON d.RowID = f.SODRowID LEFT JOIN MM_tblMaster p ON p.MRowID = f.MPMRowID
     WHERE (IFNULL(iTrans, 1) NOT IN (2, 3) OR o.TransID = IF(iTrans = 2, 'MO', 'OO'))
       AND CASE IFNULL(iMO, 0) WHEN 1 THEN o.iClosed = 0 AND o.OrderDate <= Date2 WHEN 2 THEN o.OrderDate BETWEEN Date1 AND Date2
                               WHEN 3 THEN o.iClosed = 0 ELSE o.OrderDate <= Date2 END
       AND (NOT IFNULL(IsBranch, 0) OR CZ_fnBranch(SessionID, 'ADB', o.BranchID))
       AND (MM_fnRptIn(o.OrderID, MOID, 'MO') OR MM_fnRptIn(o.MRowID, MOID, 'MO')) AND MM_fnRptIn(o.ObjectID, ObjectID, 'CLO')
       AND MM_fnRptIn(o.StageID, StageID, 'CLXMS') AND MM_fnRptIn(IFNULL(s.OrderID, ''), SOID, 'SO') AND MM_fnRptIn(IFNULL(p.MasterID, ''), MPID, 'MP')
       AND MM_fnRptIn(IFNULL(d.ItemID, f.FItemID), RItemID, 'CLIR') AND MM_fnRptIn(f.FItemID, FItemID, 'CLIF')
       AND MM_fnRptIn(o.CreatorID, CreatorID, 'ADU');
END //

-- Writes MM_tmpRptOut to z<OutputName>_<Name> and returns it when IsReturn.
CREATE PROCEDURE MM_spRpt_Out(IN Name VARCHAR(50), IN OutputName VARCHAR(100), IN IsReturn BOOLEAN)
BEGIN
    SET @MM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_', Name), '`', '``'), '`');
    SET @MM_sql = CONCAT('DROP TABLE IF EXISTS ', @MM_tbl);
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    SET @MM_sql = CONCAT('CREATE TABLE ', @MM_tbl, ' AS SELECT t.* FROM MM_tmpRptOut t');
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    IF IFNULL(IsReturn, 0) THEN SELECT t.* FROM MM_tmpRptOut t; END IF;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptF;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptPick;
END //

-- MM81: each product line, its quantity (MO), received by Date2 (MT) and still to receive (OR); IsBal: those with some left.
CREATE PROCEDURE MM_rptMOTrialF(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN FItemID VARCHAR(50), IN iMO TINYINT,
    IN iTrans TINYINT, IN IsBal BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Orders(SessionID, Date1, Date2, SOID, MPID, MOID, ObjectID, StageID, RItemID, FItemID, iMO, iTrans, IsBranch, CreatorID);
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT q.*, q.QtyUM1MO - q.QtyUM1MT AS QtyUM1OR, q.QtyUM2MO - q.QtyUM2MT AS QtyUM2OR
      FROM (SELECT f.TransID, f.MOID, f.MODate, f.MPID, f.SOID, f.ObjectID, f.ObjectName1, f.StageID, f.StageName1, f.CreatorID, f.RItemID,
                   f.RColorID, f.RSizeID, f.FItemID, f.FItemName1, f.FColorID, f.FSizeID, f.FUMID1, f.FUMID2, f.DevDate, f.QtyUM1 AS QtyUM1MO,
                   f.QtyUM2 AS QtyUM2MO,
                   (SELECT IFNULL(SUM(p.QtyUM1), 0) FROM MM_tblProductF p JOIN GA_tblEntry e ON e.MRowID = p.MRowID
                     WHERE p.MOMRowID = f.MOMRowID AND p.FItemID = f.FItemID AND p.FColorID = f.FColorID AND p.FSizeID = f.FSizeID
                       AND p.IsScrap = 0 AND e.DocumentDate <= Date2) AS QtyUM1MT,
                   (SELECT IFNULL(SUM(p.QtyUM2), 0) FROM MM_tblProductF p JOIN GA_tblEntry e ON e.MRowID = p.MRowID
                     WHERE p.MOMRowID = f.MOMRowID AND p.FItemID = f.FItemID AND p.FColorID = f.FColorID AND p.FSizeID = f.FSizeID
                       AND p.IsScrap = 0 AND e.DocumentDate <= Date2) AS QtyUM2MT
              FROM MM_tmpRptF f WHERE f.IsScrap = 0) q
     WHERE NOT IFNULL(IsBal, 0) OR q.QtyUM1MO > q.QtyUM1MT
     ORDER BY q.MODate, q.MOID, q.FItemID;
    CALL MM_spRpt_Out('MM_tmpMOTrialF2', OutputName, IsReturn);
END //

-- The material lines of the orders MM_tmpRptF holds, with what was issued (ME), taken back (MI: lines in, and what a clearing, the
-- IE vouchers of SysID MOC, took off the order), moved in less out (MM) and used by the receipts (MF) by Date2, in MM_tmpRptM; each with
-- the order's product line that its material line serves (its ViewF3ID; else the order's first product) and that line's requested item.
CREATE PROCEDURE MM_spRpt_Materials(IN Date2 DATE, IN MItemID VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptM;
    CREATE TEMPORARY TABLE MM_tmpRptM AS
    SELECT o.*, q.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.ColorID, q.SizeID, IFNULL(c.UMID1, '') AS UM1Name,
           IFNULL(c.UMID2, '') AS UM2Name, IFNULL(c.UMID3, '') AS UM3Name, IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 0) AS Factor3,
           q.QtyMO, q.QtyLoss, q.QtyME, q.QtyMI, q.QtyMM, q.QtyMF, q.AmtME, IFNULL(l.RItemID, '') AS RItemID, IFNULL(l.RColorID, '') AS RColorID,
           IFNULL(l.RSizeID, '') AS RSizeID, IFNULL(l.FItemID, '') AS FItemID, IFNULL(l.FItemName1, '') AS FItemName1,
           IFNULL(l.FColorID, '') AS FColorID, IFNULL(l.FSizeID, '') AS FSizeID
      FROM (SELECT DISTINCT f.MOMRowID, f.MOID, f.MODate, f.OrderDate, f.TransID, f.ObjectID, f.ObjectName1, f.StageID, f.StageName1, f.Memo1,
                   f.SOID, f.SODate, f.MPID FROM MM_tmpRptF f) o
      JOIN (SELECT x.MOMRowID, x.ItemID, x.ColorID, x.SizeID, SUM(x.QtyMO) AS QtyMO, SUM(x.QtyLoss) AS QtyLoss, SUM(x.QtyME) AS QtyME,
                   SUM(x.QtyMI) AS QtyMI, SUM(x.QtyMM) AS QtyMM, SUM(x.QtyMF) AS QtyMF, SUM(x.AmtME) AS AmtME, MAX(x.ViewF3ID) AS ViewF3ID
              FROM (SELECT m.MRowID AS MOMRowID, m.MItemID AS ItemID, m.MColorID AS ColorID, m.MSizeID AS SizeID, m.QtyUM1 AS QtyMO,
                           CAST(m.QtyUM1 * m.LossPer / (100 + m.LossPer) AS DECIMAL(18,4)) AS QtyLoss, 0 AS QtyME, 0 AS QtyMI, 0 AS QtyMM, 0 AS QtyMF, 0 AS AmtME,
                           m.ViewF3ID
                      FROM MM_tblOrderM m WHERE m.MRowID IN (SELECT f.MOMRowID FROM MM_tmpRptF f)
                    UNION ALL
                    SELECT i.MOMRowID, i.ItemID, i.ColorID, i.SizeID, 0, 0, IF(i.IsInput OR e.SysID = 'MOC', 0, i.QtyUM1),
                           IF(i.IsInput OR e.SysID = 'MOC', i.QtyUM1, 0), 0, 0, IF(i.IsInput OR e.SysID = 'MOC', -i.CostAmt, i.CostAmt), ''
                      FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
                     WHERE i.MOMRowID IN (SELECT f.MOMRowID FROM MM_tmpRptF f) AND e.DocumentDate <= Date2
                       AND NOT (i.IsInput AND EXISTS (SELECT 1 FROM MM_tblOrderF p WHERE p.MRowID = i.MOMRowID AND p.FItemID = i.ItemID))
                    UNION ALL
                    SELECT IF(k.n = 2, v.MOMRowID2, v.MOMRowID1), v.MItemID, v.MColorID, v.MSizeID, 0, 0, 0, 0, IF(k.n = 2, v.QtyUM1, -v.QtyUM1), 0, 0, ''
                      FROM MM_tblMoveM v JOIN MM_tblMove d ON d.MRowID = v.MRowID JOIN (SELECT 1 AS n UNION ALL SELECT 2) k
                     WHERE IF(k.n = 2, v.MOMRowID2, v.MOMRowID1) IN (SELECT f.MOMRowID FROM MM_tmpRptF f) AND d.DocumentDate <= Date2
                    UNION ALL
                    SELECT u.MOMRowID, u.MItemID, u.MColorID, u.MSizeID, 0, 0, 0, 0, 0, u.QtyUM1, 0, ''
                      FROM MM_tblProductM u JOIN GA_tblEntry e ON e.MRowID = u.MRowID
                     WHERE u.MOMRowID IN (SELECT f.MOMRowID FROM MM_tmpRptF f) AND e.DocumentDate <= Date2) x
             GROUP BY x.MOMRowID, x.ItemID, x.ColorID, x.SizeID) q ON q.MOMRowID = o.MOMRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID
      LEFT JOIN MM_tmpRptF l ON l.MOFRowID = (SELECT p.MOFRowID FROM MM_tmpRptF p WHERE p.MOMRowID = q.MOMRowID
                                               ORDER BY p.ViewF3ID = q.ViewF3ID DESC, p.IsScrap, p.MOFRowID LIMIT 1)
     WHERE MM_fnRptIn(q.ItemID, MItemID, 'CLIM');
END //

-- MM82: each material of the orders: set (MO, of it the loss ML), issued less taken back (MET), still to issue (OR), what the order
-- had to use (MA: issued and moved), issued (ME), moved (MM), taken back (MI), used by receipts (MF) and held (MD); IsBal: those held.
CREATE PROCEDURE MM_rptMOTrialM(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN MItemID VARCHAR(50), IN iMO TINYINT,
    IN iTrans TINYINT, IN IsBal BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Orders(SessionID, Date1, Date2, SOID, MPID, MOID, ObjectID, StageID, RItemID, '', iMO, iTrans, IsBranch, CreatorID);
    CALL MM_spRpt_Materials(Date2, MItemID);
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT m.TransID, m.MOID, m.MODate, m.SOID, m.SODate, m.MPID, m.ObjectID, m.ObjectName1, m.StageID, m.StageName1, m.RItemID,
           m.RColorID, m.RSizeID, m.FItemID, m.FItemName1 AS FItemName, m.FColorID, m.FSizeID, m.ItemID, m.ItemName1, m.ColorID,
           m.SizeID, m.UM1Name, m.QtyMO AS QtyUM1MO, m.QtyLoss AS QtyUM1ML, m.QtyME - m.QtyMI AS QtyUM1MET, m.QtyMO - m.QtyME + m.QtyMI AS QtyUM1OR,
           m.QtyME + m.QtyMM AS QtyUM1MA, m.QtyME AS QtyUM1ME, m.QtyMM AS QtyUM1MM, m.QtyMI AS QtyUM1MI, m.QtyMF AS QtyUM1MF,
           m.QtyME - m.QtyMI + m.QtyMM - m.QtyMF AS QtyUM1MD, m.UM2Name, m.QtyMO * m.Factor1 AS QtyUM2MO, m.QtyLoss * m.Factor1 AS QtyUM2ML,
           (m.QtyME - m.QtyMI) * m.Factor1 AS QtyUM2MET, (m.QtyMO - m.QtyME + m.QtyMI) * m.Factor1 AS QtyUM2OR,
           (m.QtyME + m.QtyMM) * m.Factor1 AS QtyUM2MA, m.QtyME * m.Factor1 AS QtyUM2ME, m.QtyMM * m.Factor1 AS QtyUM2MM,
           m.QtyMI * m.Factor1 AS QtyUM2MI, m.QtyMF * m.Factor1 AS QtyUM2MF, (m.QtyME - m.QtyMI + m.QtyMM - m.QtyMF) * m.Factor1 AS QtyUM2MD
      FROM MM_tmpRptM m
     WHERE NOT IFNULL(IsBal, 0) OR m.QtyME - m.QtyMI + m.QtyMM - m.QtyMF <> 0
     ORDER BY m.MODate, m.MOID, m.ItemID, m.ColorID, m.SizeID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptM;
    CALL MM_spRpt_Out('MM_tmpMOTrialM2', OutputName, IsReturn);
END //

-- MM83: what each order still holds of each material at Date2 (D), with its cost.
CREATE PROCEDURE MM_rptMOBalM(IN SessionID VARCHAR(20), IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50), IN MOID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN MItemID VARCHAR(50), IN iTrans TINYINT, IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Orders(SessionID, Date2, Date2, SOID, MPID, MOID, ObjectID, StageID, RItemID, '', 0, iTrans, IsBranch, CreatorID);
    CALL MM_spRpt_Materials(Date2, MItemID);
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT m.TransID, m.MOID, m.MODate, m.SOID, m.MPID, m.ObjectID, m.ObjectName1, m.StageID, m.RItemID, m.RColorID, m.RSizeID,
           m.FItemID, m.FItemName1, m.FColorID, m.FSizeID, m.ItemID, m.ItemName1, m.ColorID, m.SizeID, m.UM1Name,
           m.QtyME - m.QtyMI + m.QtyMM - m.QtyMF AS QtyUM1D, m.UM2Name, (m.QtyME - m.QtyMI + m.QtyMM - m.QtyMF) * m.Factor1 AS QtyUM2D,
           IF(m.QtyME - m.QtyMI = 0, 0, m.AmtME * (m.QtyME - m.QtyMI + m.QtyMM - m.QtyMF) / (m.QtyME - m.QtyMI)) AS CostAmtD
      FROM MM_tmpRptM m
     WHERE m.QtyME - m.QtyMI + m.QtyMM - m.QtyMF <> 0
     ORDER BY m.MOID, m.ItemID, m.ColorID, m.SizeID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptM;
    CALL MM_spRpt_Out('MM_tmpMOBalM2', OutputName, IsReturn);
END //

-- MM84: the product lines still to receive at Date2, by their delivery date, with what is still to receive under each day from Date1
-- to Date2 (PM_spReport_Days, the first column the day before Date1 with what is overdue).
CREATE PROCEDURE MM_rptMOschd(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50), IN MOID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN FItemID VARCHAR(50), IN iTrans TINYINT, IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Orders(SessionID, Date2, Date2, SOID, MPID, MOID, ObjectID, StageID, RItemID, FItemID, 3, iTrans, IsBranch, CreatorID);
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT q.*, q.QtyUM1MO - q.QtyUM1MF AS QtyUM1RM
      FROM (SELECT f.TransID, f.MOID, f.MODate, f.SOID, f.MPID, f.ObjectID, f.ObjectName1, f.RItemID, f.RColorID, f.RSizeID, f.FItemID,
                   f.FItemName1, f.FColorID, f.FSizeID, f.DevDate, f.FUMID1 AS UM1Name, f.QtyUM1 AS QtyUM1MO,
                   (SELECT IFNULL(SUM(p.QtyUM1), 0) FROM MM_tblProductF p JOIN GA_tblEntry e ON e.MRowID = p.MRowID
                     WHERE p.MOMRowID = f.MOMRowID AND p.FItemID = f.FItemID AND p.FColorID = f.FColorID AND p.FSizeID = f.FSizeID
                       AND p.IsScrap = 0 AND e.DocumentDate <= Date2) AS QtyUM1MF
              FROM MM_tmpRptF f WHERE f.IsScrap = 0) q
     WHERE q.QtyUM1MO > q.QtyUM1MF
     ORDER BY q.DevDate, q.MOID, q.FItemID;
    CALL PM_spReport_Days('MM_tmpRptOut', 'DevDate', 'QtyUM1RM', Date1 - INTERVAL 1 DAY, Date2);
    CALL MM_spRpt_Out('MM_tmpMOschd2', OutputName, IsReturn);
END //

-- The lines of the documents dated Date1..Date2 on the orders MM_tmpRptF holds: 1 issued to them (ME, OE) and taken back (MI, OI,
-- and the clearings, MOC: negative), 2 the materials their receipts used, 3 the products they received; in MM_tmpRptOut.
CREATE PROCEDURE MM_spRpt_Lines(IN Date1 DATE, IN Date2 DATE, IN iKind TINYINT, IN MItemID VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT o.TransID, o.MOID, o.MODate, o.ObjectID, o.ObjectName1, o.StageID, o.StageName1, o.SOID, o.SODate, o.MPID, o.RItemID, o.RColorID,
           o.RSizeID, SUBSTRING_INDEX(l.ViewF3ID, '|', 1) AS FItemID, IFNULL(fc.ItemName1, '') AS FItemName1,
           SUBSTRING_INDEX(SUBSTRING_INDEX(l.ViewF3ID, '|', 2), '|', -1) AS FColorID,
           IF(l.ViewF3ID LIKE '%|%|%', SUBSTRING_INDEX(l.ViewF3ID, '|', -1), '') AS FSizeID, e.TransID AS TransGA, e.DocumentID, e.DocumentDate,
           l.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, l.ColorID, l.SizeID, IFNULL(c.UMID1, '') AS UM1Name, l.QtyUM1,
           IFNULL(c.UMID2, '') AS UM2Name, l.QtyUM2, l.CostAmt
      FROM (SELECT i.MRowID, i.MOMRowID, i.ViewF3ID, i.ItemID, i.ColorID, i.SizeID, IF(i.IsInput OR g.SysID = 'MOC', -1, 1) * i.QtyUM1 AS QtyUM1,
                   IF(i.IsInput OR g.SysID = 'MOC', -1, 1) * i.QtyUM2 AS QtyUM2, IF(i.IsInput OR g.SysID = 'MOC', -1, 1) * i.CostAmt AS CostAmt
              FROM IM_tblEntryItem i JOIN GA_tblEntry g ON g.MRowID = i.MRowID
             WHERE iKind = 1 AND i.MOMRowID IN (SELECT f.MOMRowID FROM MM_tmpRptF f)
               AND NOT (i.IsInput AND EXISTS (SELECT 1 FROM MM_tblOrderF p WHERE p.MRowID = i.MOMRowID AND p.FItemID = i.ItemID))
            UNION ALL
            SELECT u.MRowID, u.MOMRowID, u.ViewF3ID, u.MItemID, u.MColorID, u.MSizeID, u.QtyUM1, u.QtyUM2, u.CostAmt
              FROM MM_tblProductM u WHERE iKind = 2 AND u.MOMRowID IN (SELECT f.MOMRowID FROM MM_tmpRptF f)
            UNION ALL
            SELECT p.MRowID, p.MOMRowID, CONCAT(p.FItemID, '|', p.FColorID, '|', p.FSizeID), p.FItemID, p.FColorID, p.FSizeID, p.QtyUM1, p.QtyUM2,
                   p.CostAmt
              FROM MM_tblProductF p WHERE iKind = 3 AND p.MOMRowID IN (SELECT f.MOMRowID FROM MM_tmpRptF f)) l
      JOIN GA_tblEntry e ON e.MRowID = l.MRowID
      JOIN (SELECT f.MOMRowID, MAX(f.TransID) AS TransID, MAX(f.MOID) AS MOID, MAX(f.MODate) AS MODate, MAX(f.ObjectID) AS ObjectID,
                   MAX(f.ObjectName1) AS ObjectName1, MAX(f.StageID) AS StageID, MAX(f.StageName1) AS StageName1, MAX(f.SOID) AS SOID,
                   MAX(f.SODate) AS SODate, MAX(f.MPID) AS MPID, MAX(f.RItemID) AS RItemID, MAX(f.RColorID) AS RColorID,
                   MAX(f.RSizeID) AS RSizeID
              FROM MM_tmpRptF f GROUP BY f.MOMRowID) o ON o.MOMRowID = l.MOMRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = l.ItemID LEFT JOIN CL_tblItemList fc ON fc.ItemID = SUBSTRING_INDEX(l.ViewF3ID, '|', 1)
     WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND MM_fnRptIn(l.ItemID, MItemID, 'CLIM')
     ORDER BY e.DocumentDate, e.DocumentID, o.MOID;
END //

-- MM85: the materials issued to the orders (and taken back).
CREATE PROCEDURE MM_rptMOListME(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN FItemID VARCHAR(50), IN MItemID VARCHAR(50),
    IN iMO TINYINT, IN iTrans TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Orders(SessionID, Date1, Date2, SOID, MPID, MOID, ObjectID, StageID, RItemID, FItemID, iMO, iTrans, IsBranch, CreatorID);
    CALL MM_spRpt_Lines(Date1, Date2, 1, MItemID);
    CALL MM_spRpt_Out('MM_tmpMOListME2', OutputName, IsReturn);
END //

-- MM86: the materials the orders' receipts used.
CREATE PROCEDURE MM_rptMOListMU(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN FItemID VARCHAR(50), IN MItemID VARCHAR(50),
    IN iMO TINYINT, IN iTrans TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Orders(SessionID, Date1, Date2, SOID, MPID, MOID, ObjectID, StageID, RItemID, FItemID, iMO, iTrans, IsBranch, CreatorID);
    CALL MM_spRpt_Lines(Date1, Date2, 2, MItemID);
    CALL MM_spRpt_Out('MM_tmpMOListMU2', OutputName, IsReturn);
END //

-- MM87: the products the orders received.
CREATE PROCEDURE MM_rptMOListMF(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN FItemID VARCHAR(50), IN iMO TINYINT,
    IN iTrans TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Orders(SessionID, Date1, Date2, SOID, MPID, MOID, ObjectID, StageID, RItemID, FItemID, iMO, iTrans, IsBranch, CreatorID);
    CALL MM_spRpt_Lines(Date1, Date2, 3, '');
    CALL MM_spRpt_Out('MM_tmpMOListMF2', OutputName, IsReturn);
END //

-- MM88: each material of the orders, what the norm set for the products received (N: the order's quantity times the share of its
-- products received), what was really used (R: issued less taken back, plus moved) and the difference (D = R - N), in three units.
CREATE PROCEDURE MM_rptMOclosed(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN FItemID VARCHAR(50), IN iMO TINYINT,
    IN iTrans TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Orders(SessionID, Date1, Date2, SOID, MPID, MOID, ObjectID, StageID, RItemID, FItemID, iMO, iTrans, IsBranch, CreatorID);
    CALL MM_spRpt_Materials(Date2, '');
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT q.*, q.QtyUM1R - q.QtyUM1N AS QtyUM1D, q.QtyUM2R - q.QtyUM2N AS QtyUM2D, q.QtyUM3R - q.QtyUM3N AS QtyUM3D
      FROM (SELECT m.TransID, m.MOID, m.OrderDate, m.Memo1, m.ObjectID, m.ObjectName1, m.StageID, m.SOID, m.MPID, m.RItemID, m.RColorID,
                   m.RSizeID, m.ItemID, m.ItemName1, m.ColorID, m.SizeID, m.UM1Name, CAST(m.QtyMO * r.Share AS DECIMAL(18,4)) AS QtyUM1N,
                   m.QtyME - m.QtyMI + m.QtyMM AS QtyUM1R, m.UM2Name, m.QtyMO * r.Share * m.Factor1 AS QtyUM2N,
                   (m.QtyME - m.QtyMI + m.QtyMM) * m.Factor1 AS QtyUM2R, m.UM3Name, m.QtyMO * r.Share * m.Factor3 AS QtyUM3N,
                   (m.QtyME - m.QtyMI + m.QtyMM) * m.Factor3 AS QtyUM3R
              FROM MM_tmpRptM m
              JOIN (SELECT f.MOMRowID, LEAST(1, IFNULL((SELECT SUM(p.QtyUM1) FROM MM_tblProductF p WHERE p.MOMRowID = f.MOMRowID AND p.IsScrap = 0), 0)
                                              / NULLIF(SUM(f.QtyUM1), 0)) AS Share
                      FROM MM_tmpRptF f WHERE f.IsScrap = 0 GROUP BY f.MOMRowID) r ON r.MOMRowID = m.MOMRowID) q
     ORDER BY q.MOID, q.ItemID, q.ColorID, q.SizeID;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptM;
    CALL MM_spRpt_Out('MM_tmpMOclosed', OutputName, IsReturn);
END //

-- MM89: each order's balance: its materials (MOM), products (MOF), scrap (MOS) and the materials' loss (MOL) set, against the
-- materials used (MFM), products (MFF) and scrap (MFS) received, and the loss (MFL: used less the norm for the products received),
-- in the unit UMID (MM_fnQtyUM).
CREATE PROCEDURE MM_rptMOTrial(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN FItemID VARCHAR(50), IN UMID VARCHAR(50),
    IN iMO TINYINT, IN iTrans TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spRpt_Orders(SessionID, Date1, Date2, SOID, MPID, MOID, ObjectID, StageID, RItemID, FItemID, iMO, iTrans, IsBranch, CreatorID);
    DROP TEMPORARY TABLE IF EXISTS MM_tmpRptOut;
    CREATE TEMPORARY TABLE MM_tmpRptOut AS
    SELECT q.*, CAST(q.QtyMFM - q.QtyMOM * IF(q.QtyMOF = 0, 0, LEAST(1, q.QtyMFF / q.QtyMOF)) AS DECIMAL(18,4)) AS QtyMFL
      FROM (SELECT f.TransID, f.MOID, f.OrderDate, f.ObjectID, f.ObjectName1, f.SOID, f.MPID, MAX(f.RItemID) AS RItemID, MAX(f.RColorID) AS RColorID,
                   MAX(f.RSizeID) AS RSizeID, SUM(IF(f.IsScrap, 0, MM_fnQtyUM(f.FItemID, f.QtyUM1, UMID))) AS QtyMOF,
                   SUM(IF(f.IsScrap, MM_fnQtyUM(f.FItemID, f.QtyUM1, UMID), 0)) AS QtyMOS,
                   (SELECT IFNULL(SUM(MM_fnQtyUM(m.MItemID, m.QtyUM1, UMID)), 0) FROM MM_tblOrderM m WHERE m.MRowID = f.MOMRowID) AS QtyMOM,
                   (SELECT CAST(IFNULL(SUM(MM_fnQtyUM(m.MItemID, m.QtyUM1, UMID) * m.LossPer / (100 + m.LossPer)), 0) AS DECIMAL(18,4))
                      FROM MM_tblOrderM m WHERE m.MRowID = f.MOMRowID) AS QtyMOL,
                   (SELECT IFNULL(SUM(MM_fnQtyUM(u.MItemID, u.QtyUM1, UMID)), 0) FROM MM_tblProductM u JOIN GA_tblEntry e ON e.MRowID = u.MRowID
                     WHERE u.MOMRowID = f.MOMRowID AND e.DocumentDate <= Date2) AS QtyMFM,
                   (SELECT IFNULL(SUM(MM_fnQtyUM(p.FItemID, p.QtyUM1, UMID)), 0) FROM MM_tblProductF p JOIN GA_tblEntry e ON e.MRowID = p.MRowID
                     WHERE p.MOMRowID = f.MOMRowID AND p.IsScrap = 0 AND e.DocumentDate <= Date2) AS QtyMFF,
                   (SELECT IFNULL(SUM(MM_fnQtyUM(p.FItemID, p.QtyUM1, UMID)), 0) FROM MM_tblProductF p JOIN GA_tblEntry e ON e.MRowID = p.MRowID
                     WHERE p.MOMRowID = f.MOMRowID AND p.IsScrap = 1 AND e.DocumentDate <= Date2) AS QtyMFS
              FROM MM_tmpRptF f
             GROUP BY f.MOMRowID, f.TransID, f.MOID, f.OrderDate, f.ObjectID, f.ObjectName1, f.SOID, f.MPID) q
     ORDER BY q.OrderDate, q.MOID;
    CALL MM_spRpt_Out('MM_tmpMOTrialF', OutputName, IsReturn);
END //

DELIMITER ;

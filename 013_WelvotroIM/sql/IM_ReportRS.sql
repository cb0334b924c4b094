-- IM's requisition and transfer follow-ups: the requisitions to issue (IS, IM42) and to receive (IR, IM43) with what stock vouchers
-- carried out of them, the transfers out (IX, IM44) with what transfers in took of them, and the delivery schedule of requisitions
-- (IM45, IM46). R: the quantity asked (sent); A: carried out before Date1; C: carried out from Date1 to Date2; D: what is left.

DELIMITER //

-- The lines of the requisitions of TransID dated up to Date2 with what vouchers dated before Date1 (AQtyUM1) and up to Date2
-- (CQtyUM1) carried out of them. iRS 1: the requisitions not closed, 2: those made from Date1, 3: those with something left.
CREATE PROCEDURE IM_spRpt_RS(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN TransID VARCHAR(10), IN TransIV VARCHAR(250),
    IN ObjectID VARCHAR(250), IN RSID VARCHAR(250), IN SOID VARCHAR(250), IN POID VARCHAR(250), IN MOID VARCHAR(250), IN ItemID VARCHAR(250),
    IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iRS TINYINT, IN OutputName VARCHAR(100), IN Name VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT x.*, x.RQtyUM1 - x.AQtyUM1 - x.CQtyUM1 AS DQtyUM1,
           IF(x.RQtyUM1 = 0, 0, LEAST(100, ROUND(100 * (x.AQtyUM1 + x.CQtyUM1) / x.RQtyUM1))) AS ProgrRS
      FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, q.TransIV, e.Memo1, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
                   e.BranchID, e.iClosed, q.AssignTo, q.DevDate, i.RowID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1,
                   i.ColorID, i.SizeID, i.StoreID, i.Remark1, i.QtyUM1 AS RQtyUM1,
                   IFNULL((SELECT SUM(v.QtyUM1) FROM IM_tblEntryItem v JOIN GA_tblEntry g ON g.MRowID = v.MRowID
                            WHERE v.IRSRowID = i.RowID AND g.DocumentDate < Date1
                              AND NOT EXISTS (SELECT 1 FROM IM_tblMove m WHERE m.MRowID = v.MRowID)), 0)
                 + IFNULL((SELECT SUM(v.QtyUM1) FROM IM_tblMoveItem v JOIN GA_tblEntry g ON g.MRowID = v.MRowID
                            WHERE v.IRSRowID = i.RowID AND g.DocumentDate < Date1), 0) AS AQtyUM1,
                   IFNULL((SELECT SUM(v.QtyUM1) FROM IM_tblEntryItem v JOIN GA_tblEntry g ON g.MRowID = v.MRowID
                            WHERE v.IRSRowID = i.RowID AND g.DocumentDate BETWEEN Date1 AND Date2
                              AND NOT EXISTS (SELECT 1 FROM IM_tblMove m WHERE m.MRowID = v.MRowID)), 0)
                 + IFNULL((SELECT SUM(v.QtyUM1) FROM IM_tblMoveItem v JOIN GA_tblEntry g ON g.MRowID = v.MRowID
                            WHERE v.IRSRowID = i.RowID AND g.DocumentDate BETWEEN Date1 AND Date2), 0) AS CQtyUM1
              FROM IM_tblRequireItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID JOIN IM_tblRequire q ON q.MRowID = e.MRowID
              LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
             WHERE e.TransID = TransID AND e.DocumentDate <= Date2 AND CZ_fnBranch(SessionID, 'ADB', e.BranchID)
               AND IM_fnIn(SessionID, 'ADT', q.TransIV, TransIV) AND IM_fnIn(SessionID, 'CLO', e.ObjectID, ObjectID)
               AND IM_fnIn(SessionID, 'RS', e.DocumentID, RSID)
               AND IM_fnIn(SessionID, 'SO', IFNULL((SELECT s.OrderID FROM SM_tblOrder s WHERE s.MRowID = i.SOMRowID), ''), SOID)
               AND IM_fnIn(SessionID, 'PO', IFNULL((SELECT p.OrderID FROM PM_tblOrder p WHERE p.MRowID = i.POMRowID), ''), POID)
               AND IM_fnIn(SessionID, 'PR', IFNULL((SELECT m.OrderID FROM MM_tblOrder m WHERE m.MRowID = i.MOMRowID), ''), MOID)
               AND IM_fnIn(SessionID, 'CLI', i.ItemID, ItemID) AND IM_fnIn(SessionID, 'CLIC', i.ColorID, ColorID)
               AND IM_fnIn(SessionID, 'CLIZ', i.SizeID, SizeID)) x;
    DELETE o FROM IM_ttOut o
     WHERE (IFNULL(iRS, 1) = 1 AND o.iClosed <> 0) OR (iRS = 2 AND o.DocumentDate < Date1) OR (iRS = 3 AND o.DQtyUM1 <= 0);
    CALL IM_spRpt_Keep(OutputName, Name);
    SELECT o.* FROM IM_ttOut o ORDER BY o.DocumentDate, o.DocumentID, o.ItemID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
END //

CREATE PROCEDURE IM_rpt42IStrial(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN TransIV VARCHAR(250), IN ObjectID VARCHAR(250),
    IN RSID VARCHAR(250), IN SOID VARCHAR(250), IN POID VARCHAR(250), IN MOID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250),
    IN SizeID VARCHAR(250), IN iRS TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_RS(SessionID, Date1, Date2, 'IS', TransIV, ObjectID, RSID, SOID, POID, MOID, ItemID, ColorID, SizeID, iRS, OutputName,
         'IM_tmp42IStrial2');
END //

CREATE PROCEDURE IM_rpt43IRtrial(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN TransIV VARCHAR(250), IN ObjectID VARCHAR(250),
    IN RSID VARCHAR(250), IN SOID VARCHAR(250), IN POID VARCHAR(250), IN MOID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250),
    IN SizeID VARCHAR(250), IN iRS TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_RS(SessionID, Date1, Date2, 'IR', TransIV, ObjectID, RSID, SOID, POID, MOID, ItemID, ColorID, SizeID, iRS, OutputName,
         'IM_tmp43IRtrial2');
END //

-- The lines of the transfers out (IX) dated up to Date2 with what transfers in (IN, by IXMRowID and item) took in before Date1
-- (AQtyUM1) and up to Date2 (CQtyUM1); iRS as in IM_spRpt_RS.
CREATE PROCEDURE IM_rpt44IXtrial(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(250), IN RSID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iRS TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT x.*, x.RQtyUM1 - x.AQtyUM1 - x.CQtyUM1 AS DQtyUM1,
           IF(x.RQtyUM1 = 0, 0, LEAST(100, ROUND(100 * (x.AQtyUM1 + x.CQtyUM1) / x.RQtyUM1))) AS ProgrIX
      FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.Memo1, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, e.BranchID,
                   e.iClosed, i.ItemID, MAX(IFNULL(c.ItemName1, '')) AS ItemName1, MAX(IFNULL(c.UMID1, '')) AS UMID1, i.ColorID, i.SizeID,
                   MAX(i.StoreID1) AS StoreID1, SUM(i.QtyUM1) AS RQtyUM1,
                   IFNULL((SELECT SUM(n.QtyUM1) FROM IM_tblMoveItem n JOIN GA_tblEntry g ON g.MRowID = n.MRowID
                            WHERE n.IXMRowID = e.MRowID AND n.MRowID <> e.MRowID AND n.ItemID = i.ItemID AND g.DocumentDate < Date1), 0) AS AQtyUM1,
                   IFNULL((SELECT SUM(n.QtyUM1) FROM IM_tblMoveItem n JOIN GA_tblEntry g ON g.MRowID = n.MRowID
                            WHERE n.IXMRowID = e.MRowID AND n.MRowID <> e.MRowID AND n.ItemID = i.ItemID
                              AND g.DocumentDate BETWEEN Date1 AND Date2), 0) AS CQtyUM1
              FROM IM_tblMoveItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
              LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
             WHERE e.TransID = 'IX' AND e.DocumentDate <= Date2 AND CZ_fnBranch(SessionID, 'ADB', e.BranchID)
               AND IM_fnIn(SessionID, 'CLO', e.ObjectID, ObjectID)
               AND IM_fnIn(SessionID, 'RS', IFNULL((SELECT q.DocumentID FROM IM_tblRequireItem r JOIN IM_tblRequire q ON q.MRowID = r.MRowID
                                                    WHERE r.RowID = i.IRSRowID), ''), RSID)
               AND IM_fnIn(SessionID, 'CLI', i.ItemID, ItemID) AND IM_fnIn(SessionID, 'CLIC', i.ColorID, ColorID)
               AND IM_fnIn(SessionID, 'CLIZ', i.SizeID, SizeID)
             GROUP BY e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.Memo1, e.ObjectID, o.ObjectName1, e.BranchID, e.iClosed, i.ItemID,
                   i.ColorID, i.SizeID) x;
    DELETE o FROM IM_ttOut o
     WHERE (IFNULL(iRS, 1) = 1 AND o.iClosed <> 0) OR (iRS = 2 AND o.DocumentDate < Date1) OR (iRS = 3 AND o.DQtyUM1 <= 0);
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp44IXtrial');
    SELECT o.* FROM IM_ttOut o ORDER BY o.DocumentDate, o.DocumentID, o.ItemID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
END //

-- The delivery schedule of the requisitions of TransID (IS, IR) due (DevDate, else the document's date) from Date1 to Date2, each line
-- with what is left to carry out (DQtyUM1).
CREATE PROCEDURE IM_rpt456sch(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN TransID VARCHAR(10), IN TransIV VARCHAR(250),
    IN ObjectID VARCHAR(250), IN AssignTo VARCHAR(250), IN TruckID VARCHAR(250), IN EntryID VARCHAR(250), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT x.*, x.QtyUM1 - x.QtyIV AS DQtyUM1
      FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, q.TransIV, e.Memo1, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
                   e.BranchID, q.AssignTo, q.DevTruckID, q.DevAddr, IFNULL(q.DevDate, e.DocumentDate) AS DevDate, q.DevDate1, q.DevDate2,
                   i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemGrpID, '') AS ItemGrpID, IFNULL(c.UMID1, '') AS UMID1,
                   i.StoreID, i.Remark1, i.QtyUM1, IM_fnQtyRS(i.RowID) AS QtyIV
              FROM IM_tblRequireItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID JOIN IM_tblRequire q ON q.MRowID = e.MRowID
              LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
             WHERE e.TransID = TransID AND IFNULL(q.DevDate, e.DocumentDate) BETWEEN Date1 AND Date2 AND CZ_fnBranch(SessionID, 'ADB', e.BranchID)
               AND IM_fnIn(SessionID, 'ADT', q.TransIV, TransIV) AND IM_fnIn(SessionID, 'CLO', e.ObjectID, ObjectID)
               AND IM_fnIn(SessionID, 'ADU', q.AssignTo, AssignTo) AND IM_fnIn(SessionID, 'CLT', q.DevTruckID, TruckID)
               AND IM_fnIn(SessionID, 'RS', e.DocumentID, EntryID) AND IM_fnIn(SessionID, 'CLS', i.StoreID, StoreID)
               AND IM_fnIn(SessionID, 'CLIG', IFNULL(c.ItemGrpID, ''), ItemGrpID) AND IM_fnIn(SessionID, 'CLI', i.ItemID, ItemID)) x;
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp456sch2');
    SELECT o.* FROM IM_ttOut o ORDER BY o.DevDate, o.DocumentID, o.ItemID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
END //

DELIMITER ;

DELIMITER //

-- The lines of the transfers (IT, IX, IN) from Date1 to Date2 between sender ObjectID1 and receiver ObjectID2, from the branches of the
-- picker ADB1 to those of ADB2 (both sent by the session).
CREATE PROCEDURE IM_rpt81MoveList(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID1 VARCHAR(250), IN ObjectID2 VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.Memo1, e.ObjectID, IFNULL(o1.ObjectName1, '') AS ObjectName1, m.ObjectID2,
           IFNULL(o2.ObjectName1, '') AS ObjectName2, e.BranchID, m.BranchID2, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           IFNULL(c.ItemGrpID, '') AS ItemGrpID, IFNULL(c.UMID1, '') AS UMID1, i.ColorID, i.SizeID, i.LotID, i.StoreID1, i.StoreID2,
           i.QtyUM1, i.QtyUM2, i.QtyUM3, i.CostAmt, i.Remark1
      FROM IM_tblMoveItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID JOIN IM_tblMove m ON m.MRowID = e.MRowID
      LEFT JOIN CL_tblObjectList o1 ON o1.ObjectID = e.ObjectID LEFT JOIN CL_tblObjectList o2 ON o2.ObjectID = m.ObjectID2
      LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND e.iData IN (1, IFNULL(iData, e.iData)) AND CZ_fnBranch(SessionID, 'ADB1', e.BranchID)
       AND CZ_fnBranch(SessionID, 'ADB2', m.BranchID2) AND IM_fnIn(SessionID, 'CLO1', e.ObjectID, ObjectID1)
       AND IM_fnIn(SessionID, 'CLO2', m.ObjectID2, ObjectID2) AND IM_fnIn(SessionID, 'CLIG', IFNULL(c.ItemGrpID, ''), ItemGrpID)
       AND IM_fnIn(SessionID, 'CLI', i.ItemID, ItemID) AND i.ItemID <> '';
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp81MoveList');
    SELECT o.* FROM IM_ttOut o ORDER BY o.DocumentDate, o.DocumentID, o.ItemID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
END //

-- The transfers out (IX) dated up to Date2 with what transfers in took of them (QtyIN) and what is left (DQtyUM1): iFilter 1 those
-- not fully taken in, 2 those made from Date1; IsRemain keeps only the lines with something left.
CREATE PROCEDURE IM_rpt82MoveTrial(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IXID VARCHAR(250), IN ObjectID1 VARCHAR(250),
    IN ObjectID2 VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN iFilter TINYINT, IN IsRemain BOOLEAN,
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT x.*, x.QtyUM1 - x.QtyIN AS DQtyUM1
      FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.Memo1, e.ObjectID, IFNULL(o1.ObjectName1, '') AS ObjectName1, m.ObjectID2,
                   IFNULL(o2.ObjectName1, '') AS ObjectName2, e.BranchID, m.BranchID2, i.ItemID, MAX(IFNULL(c.ItemName1, '')) AS ItemName1,
                   MAX(IFNULL(c.ItemGrpID, '')) AS ItemGrpID, MAX(IFNULL(c.UMID1, '')) AS UMID1, SUM(i.QtyUM1) AS QtyUM1, SUM(i.CostAmt) AS CostAmt,
                   IFNULL((SELECT SUM(n.QtyUM1) FROM IM_tblMoveItem n JOIN GA_tblEntry g ON g.MRowID = n.MRowID
                            WHERE n.IXMRowID = e.MRowID AND n.MRowID <> e.MRowID AND n.ItemID = i.ItemID AND g.DocumentDate <= Date2), 0) AS QtyIN
              FROM IM_tblMoveItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID JOIN IM_tblMove m ON m.MRowID = e.MRowID
              LEFT JOIN CL_tblObjectList o1 ON o1.ObjectID = e.ObjectID LEFT JOIN CL_tblObjectList o2 ON o2.ObjectID = m.ObjectID2
              LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
             WHERE e.TransID = 'IX' AND e.DocumentDate <= Date2 AND e.iData IN (1, IFNULL(iData, e.iData))
               AND CZ_fnBranch(SessionID, 'ADB1', e.BranchID) AND CZ_fnBranch(SessionID, 'ADB2', m.BranchID2)
               AND IM_fnIn(SessionID, 'IX', e.DocumentID, IXID) AND IM_fnIn(SessionID, 'CLO1', e.ObjectID, ObjectID1)
               AND IM_fnIn(SessionID, 'CLO2', m.ObjectID2, ObjectID2) AND IM_fnIn(SessionID, 'CLIG', IFNULL(c.ItemGrpID, ''), ItemGrpID)
               AND IM_fnIn(SessionID, 'CLI', i.ItemID, ItemID)
             GROUP BY e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.Memo1, e.ObjectID, o1.ObjectName1, m.ObjectID2, o2.ObjectName1,
                   e.BranchID, m.BranchID2, i.ItemID) x;
    DROP TEMPORARY TABLE IF EXISTS IM_ttDone;
    CREATE TEMPORARY TABLE IM_ttDone AS SELECT p.MRowID FROM IM_ttOut p GROUP BY p.MRowID HAVING SUM(p.DQtyUM1) <= 0;
    DELETE o FROM IM_ttOut o WHERE (IFNULL(iFilter, 1) = 2 AND o.DocumentDate < Date1) OR (IFNULL(IsRemain, 0) AND o.DQtyUM1 <= 0)
        OR (IFNULL(iFilter, 1) = 1 AND o.MRowID IN (SELECT d.MRowID FROM IM_ttDone d));
    DROP TEMPORARY TABLE IF EXISTS IM_ttDone;
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp82MoveTrial');
    SELECT o.* FROM IM_ttOut o ORDER BY o.DocumentDate, o.DocumentID, o.ItemID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
END //

DELIMITER ;

DELIMITER //

-- What went out to each machine (IM85, by MachineID) or project (IM86, by OffAcctID and ProjID) from Date1 to Date2: the lines of the
-- issues for use, per item and voucher (TransID, DocumentID: a double-click opens it; IsQty: quantities only, the value left at 0). As MM43/MM44: the IE vouchers a user typed (SysID '') and
-- MM's issues to orders (ME, OE) less their returns (MI, OI); not the system's adjustments and clearings (IMZA/IMZB, IMZE, IMZ, MOC).
CREATE PROCEDURE IM_spRpt_Use(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN iData TINYINT,
    IN MachineID VARCHAR(250), IN OffAcctID VARCHAR(250), IN ProjID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250),
    IN IsQty BOOLEAN, IN OutputName VARCHAR(100), IN Name VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT i.MachineID, i.OffAcctID, i.ProjID, e.TransID, e.DocumentID, e.DocumentDate, i.ItemID, MAX(IFNULL(c.ItemName1, '')) AS ItemName1, MAX(IFNULL(c.ItemGrpID, '')) AS ItemGrpID,
           MAX(IFNULL(c.UMID1, '')) AS UMID1, SUM(IF(i.IsInput, -1, 1) * i.QtyUM1) AS QtyUM1, SUM(IF(i.IsInput, -1, 1) * i.QtyUM2) AS QtyUM2,
           SUM(IF(i.IsInput, -1, 1) * i.QtyUM3) AS QtyUM3, IF(IFNULL(IsQty, 0), 0, SUM(IF(i.IsInput, -1, 1) * i.CostAmt)) AS CostAmt
      FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND e.iData IN (1, IFNULL(iData, e.iData))
       AND e.TransID IN ('IE', 'ME', 'MI', 'OE', 'OI') AND e.SysID = ''
       AND CZ_fnBranch(SessionID, 'ADB', e.BranchID) AND IF(MachineID IS NULL, i.ProjID <> '' OR i.OffAcctID <> '', i.MachineID <> '')
       AND IM_fnIn(SessionID, 'EEL', i.MachineID, MachineID) AND IM_fnIn(SessionID, 'CLA', i.OffAcctID, OffAcctID)
       AND IM_fnIn(SessionID, 'CLR', i.ProjID, ProjID) AND IM_fnIn(SessionID, 'CLIG', IFNULL(c.ItemGrpID, ''), ItemGrpID)
       AND IM_fnIn(SessionID, 'CLI', i.ItemID, ItemID)
     GROUP BY i.MachineID, i.OffAcctID, i.ProjID, e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, i.ItemID;
    CALL IM_spRpt_Keep(OutputName, Name);
    SELECT o.* FROM IM_ttOut o ORDER BY o.MachineID, o.OffAcctID, o.ProjID, o.ItemID, o.DocumentDate, o.DocumentID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
END //

CREATE PROCEDURE IM_rpt85Machine(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN MachineID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN iData TINYINT, IN IsQty BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Use(SessionID, Date1, Date2, iData, IFNULL(MachineID, ''), '', '', ItemGrpID, ItemID, IsQty, OutputName, 'IM_tmp85Machine2');
END //

CREATE PROCEDURE IM_rpt86Project(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN OffAcctID VARCHAR(250), IN ProjID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN IsQty BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Use(SessionID, Date1, Date2, iData, NULL, OffAcctID, ProjID, ItemGrpID, ItemID, IsQty, OutputName, 'IM_tmp86Project2');
END //

-- The stock at Date2 of each sales order (SOMRowID, its number SOID) and item, with its value and unit costs (IsQty: quantities only).
CREATE PROCEDURE IM_rpt89History(IN SessionID VARCHAR(50), IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN IsQty BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Lines(SessionID, Date2, NULL, iData, IvmAcctID, StoreID, '', ItemGrpID, ItemID, '', '', '', 1, 1, 0, 0, 0, 0, 0);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT t.*, IF(t.QtyUM1 = 0, 0, t.CostAmt / t.QtyUM1) AS CostUM1, IF(t.QtyUM2 = 0, 0, t.CostAmt / t.QtyUM2) AS CostUM2,
           IF(t.QtyUM3 = 0, 0, t.CostAmt / t.QtyUM3) AS CostUM3
      FROM (SELECT x.SOMRowID, IFNULL(MAX(s.OrderID), '') AS SOID, MAX(IFNULL(s.OrderDate, r.DocumentDate)) AS SODate, r.ItemID,
                   MAX(r.ItemName1) AS ItemName1, MAX(r.UMID1) AS UMID1, r.IvmAcctID, r.StoreID, MIN(IF(r.IsInput, r.DocumentDate, NULL)) AS FirstDate,
                   MAX(r.DocumentDate) AS LastDate, SUM(IF(r.IsInput, 1, -1) * r.QtyUM1) AS QtyUM1, SUM(IF(r.IsInput, 1, -1) * r.QtyUM2) AS QtyUM2,
                   SUM(IF(r.IsInput, 1, -1) * r.QtyUM3) AS QtyUM3, IF(IFNULL(IsQty, 0), 0, SUM(IF(r.IsInput, 1, -1) * r.CostAmt)) AS CostAmt
              FROM IM_ttRpt r JOIN IM_tblEntryItem x ON x.RowID = r.RowID LEFT JOIN SM_tblOrder s ON s.MRowID = x.SOMRowID
             GROUP BY x.SOMRowID, r.ItemID, r.IvmAcctID, r.StoreID) t
     WHERE t.QtyUM1 <> 0 OR t.CostAmt <> 0;
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp89History');
    SELECT o.* FROM IM_ttOut o ORDER BY o.SOID, o.ItemID, o.IvmAcctID, o.StoreID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    DROP TEMPORARY TABLE IF EXISTS IM_ttRpt;
END //

DELIMITER ;

DELIMITER //

-- The history of identity code IdentityID: each stock line in or out that carried it, in date order, with the running quantity.
CREATE PROCEDURE IM_rpt78Details(IN IdentityID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.Memo1, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, e.BranchID,
           i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1, i.StoreID, i.LocalID, i.LotID, i.IsInput,
           IF(i.IsInput, i.QtyUM1, 0) AS QtyIn, IF(i.IsInput, 0, i.QtyUM1) AS QtyOut,
           SUM(IF(i.IsInput, 1, -1) * i.QtyUM1) OVER (ORDER BY e.DocumentDate, e.CreatedDate, i.IsInput DESC, i.RowID ROWS UNBOUNDED PRECEDING) AS QtyEnd,
           e.CreatorID, e.CreatedDate
      FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
      LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE i.IdentityID = IdentityID AND IFNULL(IdentityID, '') <> '';
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp78Details');
    SELECT o.* FROM IM_ttOut o ORDER BY o.DocumentDate, o.CreatedDate, o.IsInput DESC;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
END //

DELIMITER ;

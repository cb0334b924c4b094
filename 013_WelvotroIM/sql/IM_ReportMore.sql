-- IM's reports on the filters of IM_rptRecordAdj (period, branch, stock account, store, item group, item): the counts against the
-- book (IM27; IM28 only the lines that need an adjustment), receipts and issues side by side (IM29), the identity codes' movements
-- (IM77), the adjustment vouchers (IM83) and the goods carried by each truck (IM84). Each leaves its rows in
-- z<OutputName>_IM_tmp<its name less IM_rpt>2 for the pivot.

DELIMITER //

-- The count lines (IST) from Date1 to Date2 of the data layer iData (and the common one): counted (QtyCount) against the book of the
-- store on the count's date (QtyBook) and the difference (QtyDiff, to adjust); IsDiff keeps only the lines with a difference.
CREATE PROCEDURE IM_spRpt_Record(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN IsDiff BOOLEAN, IN OutputName VARCHAR(100), IN Name VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT x.*, x.QtyCount - x.QtyBook AS QtyDiff
      FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.Memo1, i.StoreID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
                   IFNULL(c.ItemGrpID, '') AS ItemGrpID, IFNULL(c.UMID1, '') AS UMID1, i.ColorID, i.SizeID, i.QtyUM1 AS QtyCount,
                   IFNULL((SELECT SUM(IF(l.IsInput, 1, -1) * l.QtyUM1) FROM IM_tblEntryItem l JOIN GA_tblEntry g ON g.MRowID = l.MRowID
                            WHERE l.ItemID = i.ItemID AND l.StoreID = i.StoreID AND l.ColorID = i.ColorID AND l.SizeID = i.SizeID
                              AND g.DocumentDate <= e.DocumentDate), 0) AS QtyBook
              FROM IM_tblRecordItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
             WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND i.ItemID <> '' AND e.iData IN (1, IFNULL(iData, e.iData))
               AND CZ_fnBranch(SessionID, 'ADB', e.BranchID) AND IM_fnIn(SessionID, 'CLA', i.IvmAcctID, IvmAcctID)
               AND IM_fnIn(SessionID, 'CLS', i.StoreID, StoreID) AND IM_fnIn(SessionID, 'CLIG', IFNULL(c.ItemGrpID, ''), ItemGrpID)
               AND IM_fnIn(SessionID, 'CLI', i.ItemID, ItemID)) x
     WHERE NOT IFNULL(IsDiff, 0) OR x.QtyCount <> x.QtyBook;
    CALL IM_spRpt_Keep(OutputName, Name);
    SELECT o.* FROM IM_ttOut o ORDER BY o.DocumentDate, o.DocumentID, o.StoreID, o.ItemID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
END //

CREATE PROCEDURE IM_rpt27Record(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Record(SessionID, Date1, Date2, IvmAcctID, StoreID, ItemGrpID, ItemID, iData, 0, OutputName, 'IM_tmp27Record2');
END //

CREATE PROCEDURE IM_rptRecordAdj(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Record(SessionID, Date1, Date2, IvmAcctID, StoreID, ItemGrpID, ItemID, iData, 1, OutputName, 'IM_tmpRecordAdj2');
END //

-- Each item's receipts and issues from Date1 to Date2 by kind: bought or made (II), by transfer (IT, IN), adjusted (IA), and the
-- same for issues, with the opening (A) and closing (D) quantity and value.
CREATE PROCEDURE IM_rpt29Analysis(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Lines(SessionID, Date2, NULL, iData, IvmAcctID, StoreID, '', ItemGrpID, ItemID, '', '', '', 0, 0, 0, 0, 0, 0, 0);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT t.*, t.AQtyUM1 + t.BQtyUM1 + t.BQtyMove + t.BQtyAlter - t.CQtyUM1 - t.CQtyMove - t.CQtyAlter AS DQtyUM1,
           t.ACostAmt + t.BCostAmt - t.CCostAmt AS DCostAmt
      FROM (SELECT r.ItemID, MAX(r.ItemName1) AS ItemName1, MAX(r.ItemGrpID) AS ItemGrpID, MAX(r.UMID1) AS UMID1,
                   SUM(IF(r.DocumentDate < Date1, IF(r.IsInput, 1, -1) * r.QtyUM1, 0)) AS AQtyUM1,
                   SUM(IF(r.DocumentDate < Date1, IF(r.IsInput, 1, -1) * r.CostAmt, 0)) AS ACostAmt,
                   SUM(IF(r.DocumentDate >= Date1 AND r.IsInput AND r.TransID NOT IN ('IT', 'IX', 'IN', 'IA'), r.QtyUM1, 0)) AS BQtyUM1,
                   SUM(IF(r.DocumentDate >= Date1 AND r.IsInput AND r.TransID IN ('IT', 'IX', 'IN'), r.QtyUM1, 0)) AS BQtyMove,
                   SUM(IF(r.DocumentDate >= Date1 AND r.IsInput AND r.TransID = 'IA', r.QtyUM1, 0)) AS BQtyAlter,
                   SUM(IF(r.DocumentDate >= Date1 AND r.IsInput, r.CostAmt, 0)) AS BCostAmt,
                   SUM(IF(r.DocumentDate >= Date1 AND NOT r.IsInput AND r.TransID NOT IN ('IT', 'IX', 'IN', 'IA'), r.QtyUM1, 0)) AS CQtyUM1,
                   SUM(IF(r.DocumentDate >= Date1 AND NOT r.IsInput AND r.TransID IN ('IT', 'IX', 'IN'), r.QtyUM1, 0)) AS CQtyMove,
                   SUM(IF(r.DocumentDate >= Date1 AND NOT r.IsInput AND r.TransID = 'IA', r.QtyUM1, 0)) AS CQtyAlter,
                   SUM(IF(r.DocumentDate >= Date1 AND NOT r.IsInput, r.CostAmt, 0)) AS CCostAmt
              FROM IM_ttRpt r GROUP BY r.ItemID) t;
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp29Analysis2');
    SELECT o.* FROM IM_ttOut o ORDER BY o.ItemID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    DROP TEMPORARY TABLE IF EXISTS IM_ttRpt;
END //

-- The stock lines from Date1 to Date2 that carry an identity code (IM77: by code and date), of the adjustment vouchers (IM83), or of
-- the documents carried by a truck (IM84: DevTruckID), one row a line.
CREATE PROCEDURE IM_spRpt_Some(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN iData TINYINT, IN IvmAcctID VARCHAR(250),
    IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN Kind CHAR(2), IN OutputName VARCHAR(100), IN Name VARCHAR(50))
BEGIN
    CALL IM_spRpt_Lines(SessionID, Date2, NULL, iData, IvmAcctID, StoreID, '', ItemGrpID, ItemID, '', '', '', 1, 1, 1, 0, 0, 0, 1);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT r.MRowID, r.DocumentID, r.DocumentDate, r.TransID, r.Memo1, r.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, x.IdentityID,
           IFNULL(v.DevTruckID, '') AS DevTruckID, IFNULL(v.DevDriver, '') AS DevDriver, r.ItemID, r.ItemName1, r.UMID1, r.IvmAcctID, r.StoreID,
           r.LocalID, r.LotID, r.IsInput, IF(r.IsInput, r.QtyUM1, 0) AS BQtyUM1, IF(r.IsInput, r.CostAmt, 0) AS BCostAmt,
           IF(r.IsInput, 0, r.QtyUM1) AS CQtyUM1, IF(r.IsInput, 0, r.CostAmt) AS CCostAmt, r.Remark1
      FROM IM_ttRpt r JOIN IM_tblEntryItem x ON x.RowID = r.RowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.ObjectID
      LEFT JOIN GA_tblEntryDev v ON v.MRowID = r.MRowID AND v.SessionID = ''
     WHERE r.DocumentDate >= Date1 AND CASE Kind WHEN 'ID' THEN x.IdentityID <> '' WHEN 'IA' THEN r.TransID = 'IA'
                                                 ELSE IFNULL(v.DevTruckID, '') <> '' END;
    CALL IM_spRpt_Keep(OutputName, Name);
    SELECT o.* FROM IM_ttOut o ORDER BY IF(Kind = 'ID', o.IdentityID, IF(Kind = 'TR', o.DevTruckID, '')), o.DocumentDate, o.DocumentID, o.ItemID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    DROP TEMPORARY TABLE IF EXISTS IM_ttRpt;
END //

CREATE PROCEDURE IM_rpt77Trace(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Some(SessionID, Date1, Date2, iData, IvmAcctID, StoreID, ItemGrpID, ItemID, 'ID', OutputName, 'IM_tmp77Trace2');
END //

CREATE PROCEDURE IM_rpt83AlterTrial(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Some(SessionID, Date1, Date2, iData, IvmAcctID, StoreID, ItemGrpID, ItemID, 'IA', OutputName, 'IM_tmp83AlterTrial2');
END //

CREATE PROCEDURE IM_rpt84Truck(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Some(SessionID, Date1, Date2, iData, IvmAcctID, StoreID, ItemGrpID, ItemID, 'TR', OutputName, 'IM_tmp84Truck2');
END //

DELIMITER ;

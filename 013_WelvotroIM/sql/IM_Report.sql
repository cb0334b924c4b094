-- IM's stock reports over the stock lines (IM_tblEntryItem with their documents): the trial balance (IM11: A opening, B in,
-- C out, D closing), the stock at a date (IM12) and the stock ledger and card (IM13, IM14). A filter left empty takes every code;
-- * stands for any text; <Listed> takes the codes picked, kept under the report's session (IM_fnIn). Each also leaves its rows in
-- z<OutputName>_IM_tmp<report>2 for the pivot. A data layer (iData) takes its own documents and the common ones (1).

DELIMITER //

-- Whether a value passes a picker's filter: '' or '%' takes all, '<Listed>' the codes picked under SessionID for the picker's
-- list (ListID), else the typed code or pattern (* stands for any text).
CREATE FUNCTION IM_fnIn(pSessionID VARCHAR(50), pListID VARCHAR(20), pValue VARCHAR(250), pFilter VARCHAR(250)) RETURNS BOOLEAN
    READS SQL DATA
BEGIN
    RETURN WM_fnIn(pSessionID, pListID, pValue, REPLACE(pFilter, '*', '%'));
END //

-- The stock lines dated up to Date2 that the filters take (each picker's codes kept under SessionID; BranchID NULL: the branch
-- picker sent by the session alone), with their documents, items and the keys the report groups by (a flag off puts '' in its
-- key), in IM_ttRpt.
CREATE PROCEDURE IM_spRpt_Lines(IN SessionID VARCHAR(50), IN Date2 DATE, IN BranchID VARCHAR(10), IN iData TINYINT, IN IvmAcctID VARCHAR(250),
    IN StoreID VARCHAR(250), IN LocalID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN AbcID VARCHAR(250),
    IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN IsAcct BOOLEAN, IN IsStore BOOLEAN, IN IsLocal BOOLEAN, IN IsAbc BOOLEAN,
    IN IsColor BOOLEAN, IN IsSize BOOLEAN, IN IsLot BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttRpt;
    CREATE TEMPORARY TABLE IM_ttRpt AS
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.Memo1, e.ObjectID, e.BranchID, e.CreatedDate, e.CreatorID, i.RowID, i.IsInput,
           i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemGrpID, '') AS ItemGrpID, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3,
           IF(IFNULL(IsAcct, 0), i.IvmAcctID, '') AS IvmAcctID, IF(IFNULL(IsStore, 0), i.StoreID, '') AS StoreID,
           IF(IFNULL(IsLocal, 0), i.LocalID, '') AS LocalID, IF(IFNULL(IsAbc, 0), i.AbcID, '') AS AbcID,
           IF(IFNULL(IsColor, 0), i.ColorID, '') AS ColorID, IF(IFNULL(IsSize, 0), i.SizeID, '') AS SizeID,
           IF(IFNULL(IsLot, 0), i.LotID, '') AS LotID, i.QtyUM1, i.QtyUM2, i.QtyUM3, i.CostAmt, i.Remark1
      FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE e.DocumentDate <= Date2 AND e.iData IN (1, IFNULL(iData, e.iData))
       AND IF(BranchID IS NULL, CZ_fnBranch(SessionID, 'ADB', e.BranchID), IM_fnIn(SessionID, 'ADB', e.BranchID, BranchID))
       AND IM_fnIn(SessionID, 'CLA', i.IvmAcctID, IvmAcctID) AND IM_fnIn(SessionID, 'CLS', i.StoreID, StoreID)
       AND IM_fnIn(SessionID, 'CLL', i.LocalID, LocalID) AND IM_fnIn(SessionID, 'CLIG', IFNULL(c.ItemGrpID, ''), ItemGrpID)
       AND IM_fnIn(SessionID, 'CLI', i.ItemID, ItemID) AND IM_fnIn(SessionID, 'CLIA', i.AbcID, AbcID)
       AND IM_fnIn(SessionID, 'CLIC', i.ColorID, ColorID) AND IM_fnIn(SessionID, 'CLIZ', i.SizeID, SizeID);
END //

-- Drops from IM_ttRpt the lines whose sales order (by its number) the SO picker (SOID, its codes kept under SessionID) leaves out.
CREATE PROCEDURE IM_spRpt_SO(IN SessionID VARCHAR(50), IN SOID VARCHAR(250))
BEGIN
    DELETE r FROM IM_ttRpt r JOIN IM_tblEntryItem x ON x.RowID = r.RowID LEFT JOIN SM_tblOrder s ON s.MRowID = x.SOMRowID
     WHERE NOT IM_fnIn(SessionID, 'SO', IFNULL(s.OrderID, ''), SOID);
END //

-- Leaves the rows of table IM_ttOut in z<OutputName>_<Name> for the pivot.
CREATE PROCEDURE IM_spRpt_Keep(IN OutputName VARCHAR(100), IN Name VARCHAR(50))
BEGIN
    IF IFNULL(OutputName, '') <> '' THEN
        SET @IM_t = REPLACE(CONCAT('z', OutputName, '_', Name), '`', '``');
        SET @IM_sql = CONCAT('DROP TABLE IF EXISTS `', @IM_t, '`');
        PREPARE IM_stmt FROM @IM_sql; EXECUTE IM_stmt; DEALLOCATE PREPARE IM_stmt;
        SET @IM_sql = CONCAT('CREATE TABLE `', @IM_t, '` AS SELECT o.* FROM IM_ttOut o');
        PREPARE IM_stmt FROM @IM_sql; EXECUTE IM_stmt; DEALLOCATE PREPARE IM_stmt;
    END IF;
END //

-- Trial balance from Date1 to Date2: opening (A), in (B), out (C), closing (D) in units 1-3 and value, with the unit costs.
-- NoneMove 2 keeps every item, 1 drops those with no movement, 0 drops those with nothing at all; IsTransOnly leaves transfers out
-- of the ins and outs.
CREATE PROCEDURE IM_rpt11Trial(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN BranchID VARCHAR(10), IN IvmAcctID VARCHAR(250),
    IN StoreID VARCHAR(250), IN LocalID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN AbcID VARCHAR(250),
    IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN SOID VARCHAR(250), IN iData TINYINT, IN IsAcct BOOLEAN, IN IsStore BOOLEAN,
    IN IsLocal BOOLEAN, IN IsAbc BOOLEAN, IN IsColor BOOLEAN, IN IsSize BOOLEAN, IN IsLot BOOLEAN, IN IsSS BOOLEAN, IN IsSO BOOLEAN,
    IN IsQty BOOLEAN, IN NoneMove TINYINT, IN IsTransOnly BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Lines(SessionID, Date2, BranchID, iData, IvmAcctID, StoreID, LocalID, ItemGrpID, ItemID, AbcID, ColorID, SizeID,
         IsAcct, IsStore, IsLocal, IsAbc, IsColor, IsSize, IsLot);
    CALL IM_spRpt_SO(SessionID, SOID);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT t.*, IF(t.AQtyUM1 = 0, 0, t.ACostAmt / t.AQtyUM1) AS ACostUM1, IF(t.AQtyUM2 = 0, 0, t.ACostAmt / t.AQtyUM2) AS ACostUM2,
           IF(t.AQtyUM3 = 0, 0, t.ACostAmt / t.AQtyUM3) AS ACostUM3, IF(t.BQtyUM1 = 0, 0, t.BCostAmt / t.BQtyUM1) AS BCostUM1,
           IF(t.BQtyUM2 = 0, 0, t.BCostAmt / t.BQtyUM2) AS BCostUM2, IF(t.BQtyUM3 = 0, 0, t.BCostAmt / t.BQtyUM3) AS BCostUM3,
           IF(t.CQtyUM1 = 0, 0, t.CCostAmt / t.CQtyUM1) AS CCostUM1, IF(t.CQtyUM2 = 0, 0, t.CCostAmt / t.CQtyUM2) AS CCostUM2,
           IF(t.CQtyUM3 = 0, 0, t.CCostAmt / t.CQtyUM3) AS CCostUM3,
           t.AQtyUM1 + t.BQtyUM1 - t.CQtyUM1 AS DQtyUM1, t.AQtyUM2 + t.BQtyUM2 - t.CQtyUM2 AS DQtyUM2,
           t.AQtyUM3 + t.BQtyUM3 - t.CQtyUM3 AS DQtyUM3, t.ACostAmt + t.BCostAmt - t.CCostAmt AS DCostAmt,
           IF(t.AQtyUM1 + t.BQtyUM1 - t.CQtyUM1 = 0, 0, (t.ACostAmt + t.BCostAmt - t.CCostAmt) / (t.AQtyUM1 + t.BQtyUM1 - t.CQtyUM1)) AS DCostUM1,
           IF(t.AQtyUM2 + t.BQtyUM2 - t.CQtyUM2 = 0, 0, (t.ACostAmt + t.BCostAmt - t.CCostAmt) / (t.AQtyUM2 + t.BQtyUM2 - t.CQtyUM2)) AS DCostUM2,
           IF(t.AQtyUM3 + t.BQtyUM3 - t.CQtyUM3 = 0, 0, (t.ACostAmt + t.BCostAmt - t.CCostAmt) / (t.AQtyUM3 + t.BQtyUM3 - t.CQtyUM3)) AS DCostUM3
      FROM (SELECT r.ItemID, MAX(r.ItemName1) AS ItemName1, MAX(r.ItemGrpID) AS ItemGrpID, MAX(r.UMID1) AS UMID1, MAX(r.UMID2) AS UMID2,
                   MAX(r.UMID3) AS UMID3, r.IvmAcctID, r.StoreID, r.LocalID, r.AbcID, r.ColorID, r.SizeID, r.LotID,
                   SUM(IF(r.DocumentDate < Date1, IF(r.IsInput, 1, -1) * r.QtyUM1, 0)) AS AQtyUM1,
                   SUM(IF(r.DocumentDate < Date1, IF(r.IsInput, 1, -1) * r.QtyUM2, 0)) AS AQtyUM2,
                   SUM(IF(r.DocumentDate < Date1, IF(r.IsInput, 1, -1) * r.QtyUM3, 0)) AS AQtyUM3,
                   SUM(IF(r.DocumentDate < Date1, IF(r.IsInput, 1, -1) * r.CostAmt, 0)) AS ACostAmt,
                   SUM(IF(r.DocumentDate >= Date1 AND r.IsInput AND NOT (IFNULL(IsTransOnly, 0) AND r.TransID IN ('IT', 'IX', 'IN')), r.QtyUM1, 0)) AS BQtyUM1,
                   SUM(IF(r.DocumentDate >= Date1 AND r.IsInput AND NOT (IFNULL(IsTransOnly, 0) AND r.TransID IN ('IT', 'IX', 'IN')), r.QtyUM2, 0)) AS BQtyUM2,
                   SUM(IF(r.DocumentDate >= Date1 AND r.IsInput AND NOT (IFNULL(IsTransOnly, 0) AND r.TransID IN ('IT', 'IX', 'IN')), r.QtyUM3, 0)) AS BQtyUM3,
                   SUM(IF(r.DocumentDate >= Date1 AND r.IsInput AND NOT (IFNULL(IsTransOnly, 0) AND r.TransID IN ('IT', 'IX', 'IN')), r.CostAmt, 0)) AS BCostAmt,
                   SUM(IF(r.DocumentDate >= Date1 AND NOT r.IsInput AND NOT (IFNULL(IsTransOnly, 0) AND r.TransID IN ('IT', 'IX', 'IN')), r.QtyUM1, 0)) AS CQtyUM1,
                   SUM(IF(r.DocumentDate >= Date1 AND NOT r.IsInput AND NOT (IFNULL(IsTransOnly, 0) AND r.TransID IN ('IT', 'IX', 'IN')), r.QtyUM2, 0)) AS CQtyUM2,
                   SUM(IF(r.DocumentDate >= Date1 AND NOT r.IsInput AND NOT (IFNULL(IsTransOnly, 0) AND r.TransID IN ('IT', 'IX', 'IN')), r.QtyUM3, 0)) AS CQtyUM3,
                   SUM(IF(r.DocumentDate >= Date1 AND NOT r.IsInput AND NOT (IFNULL(IsTransOnly, 0) AND r.TransID IN ('IT', 'IX', 'IN')), r.CostAmt, 0)) AS CCostAmt
              FROM IM_ttRpt r
             GROUP BY r.ItemID, r.IvmAcctID, r.StoreID, r.LocalID, r.AbcID, r.ColorID, r.SizeID, r.LotID) t;
    IF IFNULL(NoneMove, 2) < 2 THEN
        DELETE o FROM IM_ttOut o WHERE o.BQtyUM1 = 0 AND o.CQtyUM1 = 0 AND o.BCostAmt = 0 AND o.CCostAmt = 0
           AND (NoneMove = 1 OR (o.AQtyUM1 = 0 AND o.ACostAmt = 0));
    END IF;
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp11Trial2');
    SELECT o.* FROM IM_ttOut o ORDER BY o.ItemID, o.IvmAcctID, o.StoreID, o.LocalID, o.AbcID, o.ColorID, o.SizeID, o.LotID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    DROP TEMPORARY TABLE IF EXISTS IM_ttRpt;
END //

-- The stock at Date2 (D: quantity in units 1-3, value, unit costs) of each item and the keys the flags choose.
CREATE PROCEDURE IM_rpt12End(IN SessionID VARCHAR(50), IN Date2 DATE, IN BranchID VARCHAR(10), IN IvmAcctID VARCHAR(250),
    IN StoreID VARCHAR(250), IN LocalID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN AbcID VARCHAR(250),
    IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN SOID VARCHAR(250), IN iData TINYINT, IN IsQty BOOLEAN, IN IsAcct BOOLEAN,
    IN IsStore BOOLEAN, IN IsLocal BOOLEAN, IN IsAbc BOOLEAN, IN IsColor BOOLEAN, IN IsSize BOOLEAN, IN IsLot BOOLEAN, IN IsSS BOOLEAN,
    IN IsSO BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Lines(SessionID, Date2, BranchID, iData, IvmAcctID, StoreID, LocalID, ItemGrpID, ItemID, AbcID, ColorID, SizeID,
         IsAcct, IsStore, IsLocal, IsAbc, IsColor, IsSize, IsLot);
    CALL IM_spRpt_SO(SessionID, SOID);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT t.*, IF(t.DQtyUM1 = 0, 0, t.DCostAmt / t.DQtyUM1) AS DCostUM1, IF(t.DQtyUM2 = 0, 0, t.DCostAmt / t.DQtyUM2) AS DCostUM2,
           IF(t.DQtyUM3 = 0, 0, t.DCostAmt / t.DQtyUM3) AS DCostUM3
      FROM (SELECT r.ItemID, MAX(r.ItemName1) AS ItemName1, MAX(r.ItemGrpID) AS ItemGrpID, MAX(r.UMID1) AS UMID1, MAX(r.UMID2) AS UMID2,
                   MAX(r.UMID3) AS UMID3, r.IvmAcctID, r.StoreID, r.LocalID, r.AbcID, r.ColorID, r.SizeID, r.LotID,
                   SUM(IF(r.IsInput, 1, -1) * r.QtyUM1) AS DQtyUM1, SUM(IF(r.IsInput, 1, -1) * r.QtyUM2) AS DQtyUM2,
                   SUM(IF(r.IsInput, 1, -1) * r.QtyUM3) AS DQtyUM3, SUM(IF(r.IsInput, 1, -1) * r.CostAmt) AS DCostAmt
              FROM IM_ttRpt r
             GROUP BY r.ItemID, r.IvmAcctID, r.StoreID, r.LocalID, r.AbcID, r.ColorID, r.SizeID, r.LotID) t
     WHERE t.DQtyUM1 <> 0 OR t.DCostAmt <> 0;
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp12End2');
    SELECT o.* FROM IM_ttOut o ORDER BY o.ItemID, o.IvmAcctID, o.StoreID, o.LocalID, o.AbcID, o.ColorID, o.SizeID, o.LotID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    DROP TEMPORARY TABLE IF EXISTS IM_ttRpt;
END //

-- The stock ledger from Date1 to Date2: for each item (and chosen keys) an opening row, then each line in or out in date order
-- with the running balance (QtyEnd, AmtEnd).
CREATE PROCEDURE IM_rpt13Ledger(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN BranchID VARCHAR(10), IN IvmAcctID VARCHAR(250),
    IN StoreID VARCHAR(250), IN LocalID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN AbcID VARCHAR(250),
    IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN IsAcct BOOLEAN, IN IsStore BOOLEAN, IN IsLocal BOOLEAN,
    IN IsAbc BOOLEAN, IN IsColor BOOLEAN, IN IsSize BOOLEAN, IN IsQty BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Lines(SessionID, Date2, BranchID, iData, IvmAcctID, StoreID, LocalID, ItemGrpID, ItemID, AbcID, ColorID, SizeID,
         IsAcct, IsStore, IsLocal, IsAbc, IsColor, IsSize, 0);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT x.*, SUM(x.QtyIn - x.QtyOut) OVER w AS QtyEnd, SUM(x.AmtIn - x.AmtOut) OVER w AS AmtEnd
      FROM (SELECT r.ItemID, MAX(r.ItemName1) AS ItemName1, MAX(r.UMID1) AS UMID1, r.IvmAcctID, r.StoreID, r.LocalID, r.AbcID, r.ColorID,
                   r.SizeID, '' AS MRowID, '' AS DocumentID, Date1 AS DocumentDate, '' AS TransID, N'Tồn đầu kỳ' AS Memo1, '' AS ObjectID,
                   0 AS iSort, CAST(NULL AS DATETIME) AS CreatedDate, SUM(IF(r.IsInput, 1, -1) * r.QtyUM1) AS QtyIn,
                   CAST(0 AS DECIMAL(18,4)) AS QtyOut, SUM(IF(r.IsInput, 1, -1) * r.CostAmt) AS AmtIn, CAST(0 AS DECIMAL(18,4)) AS AmtOut
              FROM IM_ttRpt r WHERE r.DocumentDate < Date1
             GROUP BY r.ItemID, r.IvmAcctID, r.StoreID, r.LocalID, r.AbcID, r.ColorID, r.SizeID
            UNION ALL
            SELECT r.ItemID, r.ItemName1, r.UMID1, r.IvmAcctID, r.StoreID, r.LocalID, r.AbcID, r.ColorID, r.SizeID, r.MRowID, r.DocumentID,
                   r.DocumentDate, r.TransID, r.Memo1, r.ObjectID, 1, r.CreatedDate, IF(r.IsInput, r.QtyUM1, 0), IF(r.IsInput, 0, r.QtyUM1),
                   IF(r.IsInput, r.CostAmt, 0), IF(r.IsInput, 0, r.CostAmt)
              FROM IM_ttRpt r WHERE r.DocumentDate >= Date1) x
    WINDOW w AS (PARTITION BY x.ItemID, x.IvmAcctID, x.StoreID, x.LocalID, x.AbcID, x.ColorID, x.SizeID
                 ORDER BY x.iSort, x.DocumentDate, x.CreatedDate, x.DocumentID, x.QtyOut ROWS UNBOUNDED PRECEDING);
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp13Ledger2');
    SELECT o.* FROM IM_ttOut o
     ORDER BY o.ItemID, o.IvmAcctID, o.StoreID, o.LocalID, o.AbcID, o.ColorID, o.SizeID, o.iSort, o.DocumentDate, o.CreatedDate, o.DocumentID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    DROP TEMPORARY TABLE IF EXISTS IM_ttRpt;
END //

DELIMITER ;

DELIMITER //

-- The lines in (IsIn) and/or out (IsOut; IsAway: of transfers only) from Date1 to Date2 that the filters take (with their sales order,
-- SOID, and creator, CreatorID), one row a line: B in, C out (quantity and value), left in z<OutputName>_<Name> too.
CREATE PROCEDURE IM_spRpt_List(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN TransID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN IEModeID VARCHAR(250), IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250), IN LocalID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN SOID VARCHAR(250), IN CreatorID VARCHAR(250), IN iData TINYINT, IN IsIn BOOLEAN, IN IsOut BOOLEAN,
    IN IsAway BOOLEAN, IN OutputName VARCHAR(100), IN Name VARCHAR(50))
BEGIN
    CALL IM_spRpt_Lines(SessionID, Date2, NULL, iData, IvmAcctID, StoreID, LocalID, ItemGrpID, ItemID, '', '', '', 1, 1, 1, 1, 1, 1, 1);
    CALL IM_spRpt_SO(SessionID, SOID);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT r.MRowID, r.DocumentID, r.DocumentDate, r.TransID, r.Memo1, r.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           IFNULL(m.IEModeID, IFNULL(v.IEModeID, '')) AS IEModeID, r.BranchID, r.ItemID, r.ItemName1, r.ItemGrpID, r.IvmAcctID, r.StoreID,
           r.LocalID, r.AbcID, r.ColorID, r.SizeID, r.LotID, r.UMID1, r.UMID2, IF(r.IsInput, r.QtyUM1, 0) AS BQtyUM1,
           IF(r.IsInput, r.QtyUM2, 0) AS BQtyUM2, IF(r.IsInput, r.CostAmt, 0) AS BCostAmt, IF(r.IsInput, 0, r.QtyUM1) AS CQtyUM1,
           IF(r.IsInput, 0, r.QtyUM2) AS CQtyUM2, IF(r.IsInput, 0, r.CostAmt) AS CCostAmt, r.Remark1
      FROM IM_ttRpt r LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.ObjectID LEFT JOIN IM_tblEntry m ON m.MRowID = r.MRowID
      LEFT JOIN IM_tblMove v ON v.MRowID = r.MRowID
     WHERE r.DocumentDate >= Date1 AND IM_fnIn(SessionID, 'ADT', r.TransID, TransID) AND IM_fnIn(SessionID, 'CLO', r.ObjectID, ObjectID)
       AND IM_fnIn(SessionID, 'CLIE', IFNULL(m.IEModeID, IFNULL(v.IEModeID, '')), IEModeID) AND IM_fnIn(SessionID, 'ADU', r.CreatorID, CreatorID)
       AND ((IsIn AND r.IsInput) OR (IsOut AND NOT r.IsInput))
       AND (NOT IFNULL(IsAway, 0) OR r.TransID IN ('IT', 'IX', 'IN'));
    CALL IM_spRpt_Keep(OutputName, Name);
    SELECT o.* FROM IM_ttOut o ORDER BY o.DocumentDate, o.DocumentID, o.ItemID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    DROP TEMPORARY TABLE IF EXISTS IM_ttRpt;
END //

CREATE PROCEDURE IM_rpt15ImpExp(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN TransID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN IEModeID VARCHAR(250), IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250), IN LocalID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_List(SessionID, Date1, Date2, TransID, ObjectID, IEModeID, IvmAcctID, StoreID, LocalID, ItemGrpID, ItemID, '', '', iData,
         1, 1, 0, OutputName, 'IM_tmp15ImpExp2');
END //

CREATE PROCEDURE IM_rpt71Import(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN TransID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StoreID VARCHAR(250), IN LocalID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN SOID VARCHAR(250),
    IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_List(SessionID, Date1, Date2, TransID, ObjectID, '', '', StoreID, LocalID, ItemGrpID, ItemID, SOID, CreatorID, NULL, 1, 0,
         0, OutputName, 'IM_tmp71Import');
END //

CREATE PROCEDURE IM_rpt72Export(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN TransID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StoreID VARCHAR(250), IN LocalID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN SOID VARCHAR(250),
    IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_List(SessionID, Date1, Date2, TransID, ObjectID, '', '', StoreID, LocalID, ItemGrpID, ItemID, SOID, CreatorID, NULL, 0, 1,
         0, OutputName, 'IM_tmp72Export');
END //

-- IsAway: only the lines of transfers (goods that went away to or came from another store or branch).
CREATE PROCEDURE IM_rpt73ImpExp(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN TransID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StoreID VARCHAR(250), IN LocalID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN SOID VARCHAR(250),
    IN IsAway BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_List(SessionID, Date1, Date2, TransID, ObjectID, '', '', StoreID, LocalID, ItemGrpID, ItemID, SOID, CreatorID, NULL, 1, 1,
         IsAway, OutputName, 'IM_tmp73ImpExp');
END //

DELIMITER ;

DELIMITER //

-- IM74: the stock lines from Date1 to Date2 whose quantity in unit 2 (or 3) strays from unit 1 times the item's factor (Factor1,
-- Factor3) by more than the margin % that IMZM sets for the item's group (none set: 0; -1: that unit is not checked). Diff2/Diff3
-- are the strays in %; the rows are left in z<OutputName>_IM_tmp74Check for the pivot.
CREATE PROCEDURE IM_rpt74Check(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN TransID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StoreID VARCHAR(250), IN LocalID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN IsReturn BOOLEAN,
    IN CreatorID VARCHAR(250), IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Lines(SessionID, Date2, NULL, NULL, '', StoreID, LocalID, ItemGrpID, ItemID, '', '', '', 1, 1, 1, 1, 1, 1, 1);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT x.*, IF(x.Std2 = 0, 0, ROUND(100 * (x.QtyUM2 - x.Std2) / x.Std2, 2)) AS Diff2, IF(x.Std3 = 0, 0, ROUND(100 * (x.QtyUM3 - x.Std3) / x.Std3, 2)) AS Diff3
      FROM (SELECT r.MRowID, r.TransID, r.DocumentID, r.DocumentDate, r.Memo1, r.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, r.BranchID,
                   e.CreatorID, r.ItemID, r.ItemName1, r.ItemGrpID, r.StoreID, r.LocalID, r.IsInput, r.UMID1, r.QtyUM1, r.UMID2, r.QtyUM2, r.UMID3,
                   r.QtyUM3, c.Factor1, c.Factor3, IF(r.QtyUM1 = 0, 0, r.QtyUM2 / r.QtyUM1) AS RFactor1, IF(r.QtyUM1 = 0, 0, r.QtyUM3 / r.QtyUM1) AS RFactor3,
                   IF(r.UMID2 IN ('', r.UMID1), 0, ROUND(r.QtyUM1 * c.Factor1, c.iDecUM2)) AS Std2,
                   IF(r.UMID3 IN ('', r.UMID1), 0, ROUND(r.QtyUM1 * c.Factor3, c.iDecUM3)) AS Std3,
                   IFNULL(m.Factor2, 0) AS Margin2, IFNULL(m.Factor3, 0) AS Margin3
              FROM IM_ttRpt r JOIN GA_tblEntry e ON e.MRowID = r.MRowID JOIN CL_tblItemList c ON c.ItemID = r.ItemID
              LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.ObjectID LEFT JOIN IM_tblMargin m ON m.ItemGrpID = r.ItemGrpID
             WHERE r.DocumentDate >= Date1 AND IM_fnIn(SessionID, 'ADT', r.TransID, TransID) AND IM_fnIn(SessionID, 'CLO', r.ObjectID, ObjectID)
               AND IM_fnIn(SessionID, 'ADU', e.CreatorID, CreatorID)) x
     WHERE (x.Std2 <> 0 AND x.Margin2 <> -1 AND ABS(x.QtyUM2 - x.Std2) > x.Margin2 * x.Std2 / 100)
        OR (x.Std3 <> 0 AND x.Margin3 <> -1 AND ABS(x.QtyUM3 - x.Std3) > x.Margin3 * x.Std3 / 100);
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp74Check');
    SELECT o.* FROM IM_ttOut o ORDER BY o.DocumentDate, o.DocumentID, o.ItemID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    DROP TEMPORARY TABLE IF EXISTS IM_ttRpt;
END //

DELIMITER ;

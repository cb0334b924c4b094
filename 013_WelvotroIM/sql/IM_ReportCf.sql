-- IM's stock as confirmed (IM91, IM92, IM94) and the state of the confirmations (IM96): the lines of the confirmations of what was
-- really received (IU, in) and issued (ID, out), dated by their voucher's date (EntryDate); a line's item, colour and size are its
-- voucher line's (IVDRowID), else the first part of its ViewI3ID.

DELIMITER //

CREATE PROCEDURE IM_spRpt_CfLines(IN SessionID VARCHAR(50), IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttCf;
    CREATE TEMPORARY TABLE IM_ttCf AS
    SELECT y.*, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemGrpID, '') AS ItemGrpID, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3
      FROM (SELECT h.MRowID, h.EntryID AS DocumentID, h.EntryDate AS DocumentDate, h.TransID, h.Memo1, h.ObjectID, h.CreatedDate,
                   h.TransID = 'IU' AS IsInput, IFNULL(v.ItemID, SUBSTRING_INDEX(q.ViewI3ID, '|', 1)) AS ItemID, IFNULL(v.ColorID, '') AS ColorID,
                   IFNULL(v.SizeID, '') AS SizeID, q.IvmAcctID, IF(q.StoreID = '', h.StoreID, q.StoreID) AS StoreID, q.QtyUM1, q.QtyUM2,
                   q.QtyUM3, q.CostAmt
              FROM IM_tblConfirmItem q JOIN IM_tblConfirm h ON h.MRowID = q.MRowID LEFT JOIN IM_tblEntryItem v ON v.RowID = q.IVDRowID
             WHERE h.TransID IN ('ID', 'IU') AND h.EntryDate <= Date2 AND CZ_fnBranch(SessionID, 'ADB', h.BranchID)) y
      LEFT JOIN CL_tblItemList c ON c.ItemID = y.ItemID
     WHERE IM_fnIn(SessionID, 'CLA', y.IvmAcctID, IvmAcctID) AND IM_fnIn(SessionID, 'CLS', y.StoreID, StoreID)
       AND IM_fnIn(SessionID, 'CLIG', IFNULL(c.ItemGrpID, ''), ItemGrpID) AND IM_fnIn(SessionID, 'CLI', y.ItemID, ItemID)
       AND IM_fnIn(SessionID, 'CLIC', y.ColorID, ColorID) AND IM_fnIn(SessionID, 'CLIZ', y.SizeID, SizeID);
END //

CREATE PROCEDURE IM_rpt91Trial(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_CfLines(SessionID, Date2, IvmAcctID, StoreID, ItemGrpID, ItemID, ColorID, SizeID);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT t.*, t.AQtyUM1 + t.BQtyUM1 - t.CQtyUM1 AS DQtyUM1, t.AQtyUM2 + t.BQtyUM2 - t.CQtyUM2 AS DQtyUM2,
           t.AQtyUM3 + t.BQtyUM3 - t.CQtyUM3 AS DQtyUM3, t.ACostAmt + t.BCostAmt - t.CCostAmt AS DCostAmt
      FROM (SELECT r.ItemID, MAX(r.ItemName1) AS ItemName1, MAX(r.ItemGrpID) AS ItemGrpID, MAX(r.UMID1) AS UMID1, MAX(r.UMID2) AS UMID2,
                   MAX(r.UMID3) AS UMID3, r.IvmAcctID, r.StoreID, r.ColorID, r.SizeID,
                   SUM(IF(r.DocumentDate < Date1, IF(r.IsInput, 1, -1) * r.QtyUM1, 0)) AS AQtyUM1,
                   SUM(IF(r.DocumentDate < Date1, IF(r.IsInput, 1, -1) * r.QtyUM2, 0)) AS AQtyUM2,
                   SUM(IF(r.DocumentDate < Date1, IF(r.IsInput, 1, -1) * r.QtyUM3, 0)) AS AQtyUM3,
                   SUM(IF(r.DocumentDate < Date1, IF(r.IsInput, 1, -1) * r.CostAmt, 0)) AS ACostAmt,
                   SUM(IF(r.DocumentDate >= Date1 AND r.IsInput, r.QtyUM1, 0)) AS BQtyUM1, SUM(IF(r.DocumentDate >= Date1 AND r.IsInput, r.QtyUM2, 0)) AS BQtyUM2,
                   SUM(IF(r.DocumentDate >= Date1 AND r.IsInput, r.QtyUM3, 0)) AS BQtyUM3, SUM(IF(r.DocumentDate >= Date1 AND r.IsInput, r.CostAmt, 0)) AS BCostAmt,
                   SUM(IF(r.DocumentDate >= Date1 AND NOT r.IsInput, r.QtyUM1, 0)) AS CQtyUM1,
                   SUM(IF(r.DocumentDate >= Date1 AND NOT r.IsInput, r.QtyUM2, 0)) AS CQtyUM2,
                   SUM(IF(r.DocumentDate >= Date1 AND NOT r.IsInput, r.QtyUM3, 0)) AS CQtyUM3,
                   SUM(IF(r.DocumentDate >= Date1 AND NOT r.IsInput, r.CostAmt, 0)) AS CCostAmt
              FROM IM_ttCf r GROUP BY r.ItemID, r.IvmAcctID, r.StoreID, r.ColorID, r.SizeID) t;
    ALTER TABLE IM_ttOut ADD ACostUM1 DECIMAL(18,4) NULL, ADD ACostUM2 DECIMAL(18,4) NULL, ADD ACostUM3 DECIMAL(18,4) NULL,
        ADD BCostUM1 DECIMAL(18,4) NULL, ADD BCostUM2 DECIMAL(18,4) NULL, ADD BCostUM3 DECIMAL(18,4) NULL,
        ADD CCostUM1 DECIMAL(18,4) NULL, ADD CCostUM2 DECIMAL(18,4) NULL, ADD CCostUM3 DECIMAL(18,4) NULL,
        ADD DCostUM1 DECIMAL(18,4) NULL, ADD DCostUM2 DECIMAL(18,4) NULL, ADD DCostUM3 DECIMAL(18,4) NULL;
    UPDATE IM_ttOut o SET o.ACostUM1 = IF(o.AQtyUM1 = 0, 0, o.ACostAmt / o.AQtyUM1), o.ACostUM2 = IF(o.AQtyUM2 = 0, 0, o.ACostAmt / o.AQtyUM2),
        o.ACostUM3 = IF(o.AQtyUM3 = 0, 0, o.ACostAmt / o.AQtyUM3), o.BCostUM1 = IF(o.BQtyUM1 = 0, 0, o.BCostAmt / o.BQtyUM1),
        o.BCostUM2 = IF(o.BQtyUM2 = 0, 0, o.BCostAmt / o.BQtyUM2), o.BCostUM3 = IF(o.BQtyUM3 = 0, 0, o.BCostAmt / o.BQtyUM3),
        o.CCostUM1 = IF(o.CQtyUM1 = 0, 0, o.CCostAmt / o.CQtyUM1), o.CCostUM2 = IF(o.CQtyUM2 = 0, 0, o.CCostAmt / o.CQtyUM2),
        o.CCostUM3 = IF(o.CQtyUM3 = 0, 0, o.CCostAmt / o.CQtyUM3), o.DCostUM1 = IF(o.DQtyUM1 = 0, 0, o.DCostAmt / o.DQtyUM1),
        o.DCostUM2 = IF(o.DQtyUM2 = 0, 0, o.DCostAmt / o.DQtyUM2), o.DCostUM3 = IF(o.DQtyUM3 = 0, 0, o.DCostAmt / o.DQtyUM3);
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp91Trial2');
    SELECT o.* FROM IM_ttOut o ORDER BY o.ItemID, o.IvmAcctID, o.StoreID, o.ColorID, o.SizeID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    DROP TEMPORARY TABLE IF EXISTS IM_ttCf;
END //

CREATE PROCEDURE IM_rpt92End(IN SessionID VARCHAR(50), IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_CfLines(SessionID, Date2, IvmAcctID, StoreID, ItemGrpID, ItemID, ColorID, SizeID);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT t.*, IF(t.DQtyUM1 = 0, 0, t.DCostAmt / t.DQtyUM1) AS DCostUM1, IF(t.DQtyUM2 = 0, 0, t.DCostAmt / t.DQtyUM2) AS DCostUM2,
           IF(t.DQtyUM3 = 0, 0, t.DCostAmt / t.DQtyUM3) AS DCostUM3
      FROM (SELECT r.ItemID, MAX(r.ItemName1) AS ItemName1, MAX(r.ItemGrpID) AS ItemGrpID, MAX(r.UMID1) AS UMID1, MAX(r.UMID2) AS UMID2,
                   MAX(r.UMID3) AS UMID3, r.IvmAcctID, r.StoreID, r.ColorID, r.SizeID, SUM(IF(r.IsInput, 1, -1) * r.QtyUM1) AS DQtyUM1,
                   SUM(IF(r.IsInput, 1, -1) * r.QtyUM2) AS DQtyUM2, SUM(IF(r.IsInput, 1, -1) * r.QtyUM3) AS DQtyUM3,
                   SUM(IF(r.IsInput, 1, -1) * r.CostAmt) AS DCostAmt
              FROM IM_ttCf r GROUP BY r.ItemID, r.IvmAcctID, r.StoreID, r.ColorID, r.SizeID) t
     WHERE t.DQtyUM1 <> 0 OR t.DCostAmt <> 0;
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp92End2');
    SELECT o.* FROM IM_ttOut o ORDER BY o.ItemID, o.IvmAcctID, o.StoreID, o.ColorID, o.SizeID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    DROP TEMPORARY TABLE IF EXISTS IM_ttCf;
END //

-- The card of the confirmed stock from Date1 to Date2: an opening row per item, account and store, then each confirmation line in
-- (B...T) or out (C...T) with the running quantity and value (DQtyUM1, DCostAmt).
CREATE PROCEDURE IM_rpt94Card(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_CfLines(SessionID, Date2, IvmAcctID, StoreID, ItemGrpID, ItemID, ColorID, SizeID);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT x.*, IF(x.BQtyUM1T = 0, 0, x.BCostAmtT / x.BQtyUM1T) AS BCostUM1T, IF(x.BQtyUM2T = 0, 0, x.BCostAmtT / x.BQtyUM2T) AS BCostUM2T,
           IF(x.CQtyUM1T = 0, 0, x.CCostAmtT / x.CQtyUM1T) AS CCostUM1T, IF(x.CQtyUM2T = 0, 0, x.CCostAmtT / x.CQtyUM2T) AS CCostUM2T,
           SUM(x.BQtyUM1T - x.CQtyUM1T) OVER w AS DQtyUM1, SUM(x.BCostAmtT - x.CCostAmtT) OVER w AS DCostAmt
      FROM (SELECT r.ItemID, MAX(r.ItemName1) AS ItemName1, MAX(r.UMID1) AS UMID1, MAX(r.UMID2) AS UMID2, r.IvmAcctID, r.StoreID,
                   '' AS MRowID, '' AS DocumentID, Date1 AS DocumentDate, '' AS TransID, N'Tồn đầu kỳ' AS Memo1, '' AS ObjectID, 0 AS iSort,
                   CAST(NULL AS DATETIME) AS CreatedDate, SUM(IF(r.IsInput, 1, -1) * r.QtyUM1) AS BQtyUM1T, SUM(IF(r.IsInput, 1, -1) * r.QtyUM2) AS BQtyUM2T,
                   SUM(IF(r.IsInput, 1, -1) * r.CostAmt) AS BCostAmtT, CAST(0 AS DECIMAL(18,4)) AS CQtyUM1T, CAST(0 AS DECIMAL(18,4)) AS CQtyUM2T,
                   CAST(0 AS DECIMAL(18,4)) AS CCostAmtT
              FROM IM_ttCf r WHERE r.DocumentDate < Date1 GROUP BY r.ItemID, r.IvmAcctID, r.StoreID
            UNION ALL
            SELECT r.ItemID, r.ItemName1, r.UMID1, r.UMID2, r.IvmAcctID, r.StoreID, r.MRowID, r.DocumentID, r.DocumentDate, r.TransID, r.Memo1,
                   r.ObjectID, 1, r.CreatedDate, IF(r.IsInput, r.QtyUM1, 0), IF(r.IsInput, r.QtyUM2, 0), IF(r.IsInput, r.CostAmt, 0),
                   IF(r.IsInput, 0, r.QtyUM1), IF(r.IsInput, 0, r.QtyUM2), IF(r.IsInput, 0, r.CostAmt)
              FROM IM_ttCf r WHERE r.DocumentDate >= Date1) x
    WINDOW w AS (PARTITION BY x.ItemID, x.IvmAcctID, x.StoreID ORDER BY x.iSort, x.DocumentDate, x.CreatedDate, x.DocumentID ROWS UNBOUNDED PRECEDING);
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp94Card1');
    SELECT o.* FROM IM_ttOut o ORDER BY o.ItemID, o.IvmAcctID, o.StoreID, o.iSort, o.DocumentDate, o.CreatedDate, o.DocumentID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    DROP TEMPORARY TABLE IF EXISTS IM_ttCf;
END //

-- The stock lines of the vouchers of TransID dated from Date1 to Date2 with what confirmations took of them (QtyCf) and what is left
-- to confirm (QtyLeft); IsRemain keeps only the lines with something left.
CREATE PROCEDURE IM_rpt96Check(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN TransID VARCHAR(250), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN IsRemain BOOLEAN,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT x.*, x.QtyUM1 - x.QtyCf AS QtyLeft, IF(x.QtyUM1 = 0, 0, LEAST(100, ROUND(100 * x.QtyCf / x.QtyUM1))) AS ProgrCf
      FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.Memo1, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, i.RowID,
                   i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1, i.ColorID, i.SizeID, i.StoreID, i.IsInput,
                   i.QtyUM1, IFNULL((SELECT SUM(q.QtyUM1) FROM IM_tblConfirmItem q WHERE q.IVDRowID = i.RowID), 0) AS QtyCf
              FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
              LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
             WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND CZ_fnBranch(SessionID, 'ADB', e.BranchID)
               AND IM_fnIn(SessionID, 'ADT', e.TransID, TransID) AND IM_fnIn(SessionID, 'CLS', i.StoreID, StoreID)
               AND IM_fnIn(SessionID, 'CLIG', IFNULL(c.ItemGrpID, ''), ItemGrpID) AND IM_fnIn(SessionID, 'CLI', i.ItemID, ItemID)
               AND IM_fnIn(SessionID, 'CLIC', i.ColorID, ColorID) AND IM_fnIn(SessionID, 'CLIZ', i.SizeID, SizeID)) x
     WHERE NOT IFNULL(IsRemain, 0) OR x.QtyUM1 > x.QtyCf;
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp96Check2');
    SELECT o.* FROM IM_ttOut o ORDER BY o.DocumentDate, o.DocumentID, o.ItemID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
END //

DELIMITER ;

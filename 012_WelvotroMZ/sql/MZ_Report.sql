-- MZ's reports (MZ51-MZ72, MZ11's print): from the real and norm costs that MZ92 and MZ91 keep (MZ_tblRealCost, MZ_tblNormCost),
-- the unfinished products of MZ11 (MZ_tblUnfinishedF), the journal's production costs (621, 622, 627 by JobID) and the stock
-- lines of production (IM_tblEntryItem with a JobID: issues out, receipts in). Each fills z<OutputName>_MZ_tmp<Name>1 (print) and
-- 2 (pivot) and returns its rows for the grid when IsReturn.

DELIMITER //

-- Whether a value passes a picker's filter: '' or '%' takes all, '<Listed>' the codes picked under SessionID for the list, else LIKE.
CREATE FUNCTION MZ_fnIn(pSessionID VARCHAR(50), pListID VARCHAR(20), pValue VARCHAR(50), pFilter VARCHAR(250)) RETURNS BOOLEAN
    READS SQL DATA
BEGIN
    IF IFNULL(pFilter, '') IN ('', '%') THEN RETURN TRUE; END IF;
    IF pFilter = '<Listed>' THEN
        RETURN EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = pSessionID AND p.ListID = pListID AND p.PrintID = pValue);
    END IF;
    RETURN IFNULL(pValue, '') LIKE pFilter;
END //

-- The period before a period 'yyyy/MM'.
CREATE FUNCTION MZ_fnPeriod0(pPeriodID VARCHAR(10)) RETURNS VARCHAR(10) DETERMINISTIC
    RETURN DATE_FORMAT(DATE_SUB(STR_TO_DATE(CONCAT(pPeriodID, '/01'), '%Y/%m/%d'), INTERVAL 1 DAY), '%Y/%m') //

-- Writes the session table MZ_tmpOut as z<OutputName>_MZ_tmp<Name>1 and 2; returns its rows for the grid.
CREATE PROCEDURE MZ_spReport_Output(IN OutputName VARCHAR(100), IN Name VARCHAR(50), IN IsReturn BOOLEAN)
BEGIN
    DECLARE i INT DEFAULT 1;
    WHILE i <= 2 DO
        SET @MZ_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_MZ_tmp', Name, i), '`', '``'), '`');
        SET @MZ_sql = CONCAT('DROP TABLE IF EXISTS ', @MZ_tbl);
        PREPARE MZ_stmt FROM @MZ_sql; EXECUTE MZ_stmt; DEALLOCATE PREPARE MZ_stmt;
        SET @MZ_sql = CONCAT('CREATE TABLE ', @MZ_tbl, ' AS SELECT o.* FROM MZ_tmpOut o');
        PREPARE MZ_stmt FROM @MZ_sql; EXECUTE MZ_stmt; DEALLOCATE PREPARE MZ_stmt;
        SET i = i + 1;
    END WHILE;
    IF IFNULL(IsReturn, 1) THEN SELECT o.* FROM MZ_tmpOut o; END IF;
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpOut, MZ_tmpEl;
END //

-- Each product's costs of the periods PeriodID1..PeriodID2 into MZ_tmpEl by kind: A the unfinished at the start (MZ11 of the
-- period before), C the unfinished at the end, D the real cost of what was finished (MZ92), N its norm cost (MZ91); Qty the
-- quantity (unfinished or finished), by element 1 materials, 2 labour, 7 overhead; by product, colour and size, of the branches
-- picked (ADB) and of data set iData (MZ11's of set 1 in either).
CREATE PROCEDURE MZ_spReport_Elems(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT)
BEGIN
    DECLARE vData TINYINT DEFAULT IF(IFNULL(iData, 1) >= 2, 2, 1);
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpEl;
    CREATE TEMPORARY TABLE MZ_tmpEl AS
    SELECT x.* FROM (
        SELECT u.PeriodID, IF(u.PeriodID = MZ_fnPeriod0(PeriodID1), 'A', 'C') AS Kind, u.BranchID, f.FItemID AS ItemID,
               f.FColorID AS ColorID, f.FSizeID AS SizeID, f.QtyUM1U AS Qty, f.CostAmt1 AS Amt1, f.CostAmt2 AS Amt2, f.CostAmt7 AS Amt7
          FROM MZ_tblUnfinishedF f JOIN MZ_tblUnfinished u ON u.MRowID = f.MRowID
         WHERE u.PeriodID IN (MZ_fnPeriod0(PeriodID1), PeriodID2) AND u.iData IN (1, vData)
        UNION ALL
        SELECT DATE_FORMAT(r.Date2, '%Y/%m'), 'D', r.BranchID, r.ItemID, r.ColorID, r.SizeID, r.QtyUM1, r.CostAmt1, r.CostAmt2, r.CostAmt7
          FROM MZ_tblRealCost r WHERE DATE_FORMAT(r.Date2, '%Y/%m') BETWEEN PeriodID1 AND PeriodID2 AND r.iData = vData
        UNION ALL
        SELECT DATE_FORMAT(n.Date2, '%Y/%m'), 'N', n.BranchID, n.ItemID, n.ColorID, n.SizeID, n.QtyUM1, n.CostAmt1, n.CostAmt2, n.CostAmt7
          FROM MZ_tblNormCost n WHERE DATE_FORMAT(n.Date2, '%Y/%m') BETWEEN PeriodID1 AND PeriodID2 AND n.iData = vData) x
      LEFT JOIN CL_tblItemList c ON c.ItemID = x.ItemID
     WHERE MZ_fnIn(SessionID, 'CLI', x.ItemID, ItemID) AND MZ_fnIn(SessionID, 'CLIG', IFNULL(c.ItemGrpID, ''), ItemGrpID)
       AND MZ_fnIn(SessionID, 'CLIC', x.ColorID, ColorID) AND MZ_fnIn(SessionID, 'CLIZ', x.SizeID, SizeID)
       AND CZ_fnBranch(SessionID, 'ADB', x.BranchID);
END //

-- MZ51: each product's cost of the period: unfinished at the start (A), costs of the period by element (B = D - A + C), unfinished
-- at the end (C), finished (D), and its unit cost in either unit.
CREATE PROCEDURE MZ_rptRealCost(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250),
    IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL MZ_spReport_Elems(SessionID, PeriodID, PeriodID, ItemGrpID, ItemID, ColorID, SizeID, iData);
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpOut;
    CREATE TEMPORARY TABLE MZ_tmpOut AS
    SELECT g.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, g.ColorID, g.SizeID, g.A AS CostAmtA, g.D1 - g.A1 + g.C1 AS CostAmtB1,
           g.D2 - g.A2 + g.C2 AS CostAmtB2, g.D7 - g.A7 + g.C7 AS CostAmtB7, g.D - g.A + g.C AS CostAmtB, g.C AS CostAmtC, g.D AS CostAmtD,
           IFNULL(c.UMID1, '') AS UM1Name, g.Qty AS QtyUM1, ROUND(g.D / NULLIF(g.Qty, 0), 2) AS CostUM1, IFNULL(c.UMID2, '') AS UM2Name,
           ROUND(g.Qty / IFNULL(NULLIF(c.Factor1, 0), 1), 4) AS QtyUM2, ROUND(g.D / NULLIF(g.Qty, 0) * IFNULL(NULLIF(c.Factor1, 0), 1), 2) AS CostUM2
      FROM (SELECT e.ItemID, e.ColorID, e.SizeID, SUM(IF(e.Kind = 'D', e.Qty, 0)) AS Qty,
                   SUM(IF(e.Kind = 'A', e.Amt1 + e.Amt2 + e.Amt7, 0)) AS A, SUM(IF(e.Kind = 'A', e.Amt1, 0)) AS A1,
                   SUM(IF(e.Kind = 'A', e.Amt2, 0)) AS A2, SUM(IF(e.Kind = 'A', e.Amt7, 0)) AS A7,
                   SUM(IF(e.Kind = 'C', e.Amt1 + e.Amt2 + e.Amt7, 0)) AS C, SUM(IF(e.Kind = 'C', e.Amt1, 0)) AS C1,
                   SUM(IF(e.Kind = 'C', e.Amt2, 0)) AS C2, SUM(IF(e.Kind = 'C', e.Amt7, 0)) AS C7,
                   SUM(IF(e.Kind = 'D', e.Amt1 + e.Amt2 + e.Amt7, 0)) AS D, SUM(IF(e.Kind = 'D', e.Amt1, 0)) AS D1,
                   SUM(IF(e.Kind = 'D', e.Amt2, 0)) AS D2, SUM(IF(e.Kind = 'D', e.Amt7, 0)) AS D7
              FROM MZ_tmpEl e WHERE e.Kind IN ('A', 'C', 'D') GROUP BY e.ItemID, e.ColorID, e.SizeID) g
      LEFT JOIN CL_tblItemList c ON c.ItemID = g.ItemID
     ORDER BY g.ItemID, g.ColorID, g.SizeID;
    CALL MZ_spReport_Output(OutputName, 'RealCost', IsReturn);
END //

-- MZ52: a product's cost card, one row an element: start, period, end, finished and the unit cost of the finished.
CREATE PROCEDURE MZ_rptRealCard(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250),
    IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL MZ_spReport_Elems(SessionID, PeriodID, PeriodID, ItemGrpID, ItemID, ColorID, SizeID, iData);
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpOut;
    CREATE TEMPORARY TABLE MZ_tmpOut AS
    SELECT g.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, g.ColorID, g.SizeID, k.iCost, k.CostName,
           CASE k.iCost WHEN 1 THEN g.A1 WHEN 2 THEN g.A2 ELSE g.A7 END AS CostAmtA,
           CASE k.iCost WHEN 1 THEN g.D1 - g.A1 + g.C1 WHEN 2 THEN g.D2 - g.A2 + g.C2 ELSE g.D7 - g.A7 + g.C7 END AS CostAmtB,
           CASE k.iCost WHEN 1 THEN g.C1 WHEN 2 THEN g.C2 ELSE g.C7 END AS CostAmtC,
           CASE k.iCost WHEN 1 THEN g.D1 WHEN 2 THEN g.D2 ELSE g.D7 END AS CostAmtD,
           IFNULL(c.UMID1, '') AS MUM1Name, g.Qty AS MQtyUM1, IFNULL(c.UMID2, '') AS MUM2Name,
           ROUND(g.Qty / IFNULL(NULLIF(c.Factor1, 0), 1), 4) AS MQtyUM2,
           ROUND(CASE k.iCost WHEN 1 THEN g.D1 WHEN 2 THEN g.D2 ELSE g.D7 END / NULLIF(g.Qty, 0), 2) AS MCostAmt
      FROM (SELECT e.ItemID, e.ColorID, e.SizeID, SUM(IF(e.Kind = 'D', e.Qty, 0)) AS Qty,
                   SUM(IF(e.Kind = 'A', e.Amt1, 0)) AS A1, SUM(IF(e.Kind = 'A', e.Amt2, 0)) AS A2, SUM(IF(e.Kind = 'A', e.Amt7, 0)) AS A7,
                   SUM(IF(e.Kind = 'C', e.Amt1, 0)) AS C1, SUM(IF(e.Kind = 'C', e.Amt2, 0)) AS C2, SUM(IF(e.Kind = 'C', e.Amt7, 0)) AS C7,
                   SUM(IF(e.Kind = 'D', e.Amt1, 0)) AS D1, SUM(IF(e.Kind = 'D', e.Amt2, 0)) AS D2, SUM(IF(e.Kind = 'D', e.Amt7, 0)) AS D7
              FROM MZ_tmpEl e WHERE e.Kind IN ('A', 'C', 'D') GROUP BY e.ItemID, e.ColorID, e.SizeID) g
      JOIN (SELECT 1 AS iCost, N'Nguyên vật liệu trực tiếp' AS CostName UNION ALL SELECT 2, N'Nhân công trực tiếp'
            UNION ALL SELECT 7, N'Chi phí sản xuất chung') k
      LEFT JOIN CL_tblItemList c ON c.ItemID = g.ItemID
     ORDER BY g.ItemID, g.ColorID, g.SizeID, k.iCost;
    CALL MZ_spReport_Output(OutputName, 'RealCard', IsReturn);
END //

-- MZ53: each product's norm (MZ91) beside its real cost (MZ92) in the period, by unit and in all, and the difference.
CREATE PROCEDURE MZ_rptNormReal(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250),
    IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL MZ_spReport_Elems(SessionID, PeriodID, PeriodID, ItemGrpID, ItemID, ColorID, SizeID, iData);
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpOut;
    CREATE TEMPORARY TABLE MZ_tmpOut AS
    SELECT g.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, g.ColorID, g.SizeID, IFNULL(c.UMID1, '') AS UM1Name, g.Qty AS QtyUM1,
           ROUND(g.N / NULLIF(g.QtyN, 0), 2) AS CostUM1N, ROUND(g.R / NULLIF(g.Qty, 0), 2) AS CostUM1R,
           ROUND(g.R / NULLIF(g.Qty, 0) - g.N / NULLIF(g.QtyN, 0), 2) AS CostUM1D,
           ROUND((g.R / NULLIF(g.Qty, 0) - g.N / NULLIF(g.QtyN, 0)) * 100 / NULLIF(g.N / NULLIF(g.QtyN, 0), 0), 2) AS DiffPer,
           IFNULL(c.UMID2, '') AS UM2Name, ROUND(g.Qty / IFNULL(NULLIF(c.Factor1, 0), 1), 4) AS QtyUM2,
           ROUND(g.N / NULLIF(g.QtyN, 0) * IFNULL(NULLIF(c.Factor1, 0), 1), 2) AS CostUM2N,
           ROUND(g.R / NULLIF(g.Qty, 0) * IFNULL(NULLIF(c.Factor1, 0), 1), 2) AS CostUM2R,
           ROUND((g.R / NULLIF(g.Qty, 0) - g.N / NULLIF(g.QtyN, 0)) * IFNULL(NULLIF(c.Factor1, 0), 1), 2) AS CostUM2D,
           g.N AS CostAmtN, g.R AS CostAmtR, g.R - g.N AS CostAmtD
      FROM (SELECT e.ItemID, e.ColorID, e.SizeID, SUM(IF(e.Kind = 'D', e.Qty, 0)) AS Qty, SUM(IF(e.Kind = 'N', e.Qty, 0)) AS QtyN,
                   SUM(IF(e.Kind = 'N', e.Amt1 + e.Amt2 + e.Amt7, 0)) AS N, SUM(IF(e.Kind = 'D', e.Amt1 + e.Amt2 + e.Amt7, 0)) AS R
              FROM MZ_tmpEl e WHERE e.Kind IN ('D', 'N') GROUP BY e.ItemID, e.ColorID, e.SizeID) g
      LEFT JOIN CL_tblItemList c ON c.ItemID = g.ItemID
     ORDER BY g.ItemID, g.ColorID, g.SizeID;
    CALL MZ_spReport_Output(OutputName, 'NormReal', IsReturn);
END //

-- MZ54: each product's unfinished: at the start (A), started in the period (B = C + D - A), finished (C), at the end (D); in
-- quantity and cost (B the costs of the period).
CREATE PROCEDURE MZ_rptUnfinished(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250),
    IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL MZ_spReport_Elems(SessionID, PeriodID, PeriodID, ItemGrpID, ItemID, ColorID, SizeID, iData);
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpOut;
    CREATE TEMPORARY TABLE MZ_tmpOut AS
    SELECT g.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, g.ColorID, g.SizeID, IFNULL(c.UMID1, '') AS UMName1,
           g.QA AS QtyUMA, g.QD + g.QC - g.QA AS QtyUMB, g.QD AS QtyUMC, g.QC AS QtyUMD,
           g.A AS CostAmtA, g.D + g.C - g.A AS CostAmtB, g.D AS CostAmtC, g.C AS CostAmtD
      FROM (SELECT e.ItemID, e.ColorID, e.SizeID, SUM(IF(e.Kind = 'A', e.Qty, 0)) AS QA, SUM(IF(e.Kind = 'C', e.Qty, 0)) AS QC,
                   SUM(IF(e.Kind = 'D', e.Qty, 0)) AS QD,
                   SUM(IF(e.Kind = 'A', e.Amt1 + e.Amt2 + e.Amt7, 0)) AS A, SUM(IF(e.Kind = 'C', e.Amt1 + e.Amt2 + e.Amt7, 0)) AS C,
                   SUM(IF(e.Kind = 'D', e.Amt1 + e.Amt2 + e.Amt7, 0)) AS D
              FROM MZ_tmpEl e WHERE e.Kind IN ('A', 'C', 'D') GROUP BY e.ItemID, e.ColorID, e.SizeID) g
      LEFT JOIN CL_tblItemList c ON c.ItemID = g.ItemID
     WHERE g.QA <> 0 OR g.QC <> 0
     ORDER BY g.ItemID, g.ColorID, g.SizeID;
    CALL MZ_spReport_Output(OutputName, 'Unfinished', IsReturn);
END //

-- MZ59: each product's unit cost in each period from PeriodID1 to PeriodID2 (MZ92's real cost).
CREATE PROCEDURE MZ_rptPeriodic(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL MZ_spReport_Elems(SessionID, PeriodID1, PeriodID2, ItemGrpID, ItemID, ColorID, SizeID, iData);
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpOut;
    CREATE TEMPORARY TABLE MZ_tmpOut AS
    SELECT g.PeriodID, g.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UM1Name, ROUND(g.D / NULLIF(g.Qty, 0), 2) AS CostUM1,
           IFNULL(c.UMID2, '') AS UM2Name, ROUND(g.D / NULLIF(g.Qty, 0) * IFNULL(NULLIF(c.Factor1, 0), 1), 2) AS CostUM2
      FROM (SELECT e.PeriodID, e.ItemID, SUM(e.Qty) AS Qty, SUM(e.Amt1 + e.Amt2 + e.Amt7) AS D
              FROM MZ_tmpEl e WHERE e.Kind = 'D' GROUP BY e.PeriodID, e.ItemID) g
      LEFT JOIN CL_tblItemList c ON c.ItemID = g.ItemID
     ORDER BY g.ItemID, g.PeriodID;
    CALL MZ_spReport_Output(OutputName, 'Periodic', IsReturn);
END //

-- MZ61: each product's norm cost of the period (MZ91) by element, and its unit cost in either unit; without IsManu ("only the
-- products made in the period") also each product of MZ12's price lists up to the period that was not made, at its norm unit cost.
CREATE PROCEDURE MZ_rptNormCost(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250),
    IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN IsManu BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL MZ_spReport_Elems(SessionID, PeriodID, PeriodID, ItemGrpID, ItemID, ColorID, SizeID, iData);
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpOut;
    CREATE TEMPORARY TABLE MZ_tmpOut AS
    SELECT g.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, g.ColorID, g.SizeID, g.Amt1 AS CostAmt1, g.Amt2 AS CostAmt2, g.Amt7 AS CostAmt7,
           IFNULL(c.UMID1, '') AS UM1Name, ROUND(g.Unit, 2) AS CostUM1, IFNULL(c.UMID2, '') AS UM2Name,
           ROUND(g.Unit * IFNULL(NULLIF(c.Factor1, 0), 1), 2) AS CostUM2
      FROM (SELECT e.ItemID, e.ColorID, e.SizeID, SUM(e.Amt1) AS Amt1, SUM(e.Amt2) AS Amt2, SUM(e.Amt7) AS Amt7,
                   IFNULL(SUM(e.Amt1 + e.Amt2 + e.Amt7) / NULLIF(SUM(e.Qty), 0),
                          MZ_fnNormPrice(e.ItemID, e.ColorID, e.SizeID, PeriodID, '', 0)) AS Unit
              FROM (SELECT e.ItemID, e.ColorID, e.SizeID, e.Qty, e.Amt1, e.Amt2, e.Amt7 FROM MZ_tmpEl e WHERE e.Kind = 'N'
                    UNION ALL
                    SELECT DISTINCT x.ItemID, x.ColorID, x.SizeID, 0, 0, 0, 0
                      FROM MZ_tblInputUnitItem x JOIN MZ_tblInputUnit h ON h.MRowID = x.MRowID LEFT JOIN CL_tblItemList i ON i.ItemID = x.ItemID
                     WHERE NOT IFNULL(IsManu, 0) AND h.PeriodID <= PeriodID AND CZ_fnBranch(SessionID, 'ADB', h.BranchID)
                       AND MZ_fnIn(SessionID, 'CLI', x.ItemID, ItemID) AND MZ_fnIn(SessionID, 'CLIG', IFNULL(i.ItemGrpID, ''), ItemGrpID)
                       AND MZ_fnIn(SessionID, 'CLIC', x.ColorID, ColorID) AND MZ_fnIn(SessionID, 'CLIZ', x.SizeID, SizeID)) e
             GROUP BY e.ItemID, e.ColorID, e.SizeID) g
      LEFT JOIN CL_tblItemList c ON c.ItemID = g.ItemID
     ORDER BY g.ItemID, g.ColorID, g.SizeID;
    CALL MZ_spReport_Output(OutputName, 'NormCost', IsReturn);
END //

-- MZ62: a product's norm cost card, one row an element (621 materials, 622 labour, 627 overhead) for the quantity finished.
CREATE PROCEDURE MZ_rptNormCard(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250),
    IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL MZ_spReport_Elems(SessionID, PeriodID, PeriodID, ItemGrpID, ItemID, ColorID, SizeID, iData);
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpOut;
    CREATE TEMPORARY TABLE MZ_tmpOut AS
    SELECT g.ItemID AS FItemID, k.AcctID AS ItemID, k.CostName AS ItemName1, g.ColorID, g.SizeID, IFNULL(c.UMID1, '') AS UM1Name,
           g.Qty AS QtyUM1, ROUND(g.Qty / IFNULL(NULLIF(c.Factor1, 0), 1), 4) AS QtyUM2,
           CASE k.AcctID WHEN '621' THEN g.Amt1 WHEN '622' THEN g.Amt2 ELSE g.Amt7 END AS CostAmt
      FROM (SELECT e.ItemID, e.ColorID, e.SizeID, SUM(e.Qty) AS Qty, SUM(e.Amt1) AS Amt1, SUM(e.Amt2) AS Amt2, SUM(e.Amt7) AS Amt7
              FROM MZ_tmpEl e WHERE e.Kind = 'N' GROUP BY e.ItemID, e.ColorID, e.SizeID) g
      JOIN (SELECT '621' AS AcctID, N'Nguyên vật liệu trực tiếp' AS CostName UNION ALL SELECT '622', N'Nhân công trực tiếp'
            UNION ALL SELECT '627', N'Chi phí sản xuất chung') k
      LEFT JOIN CL_tblItemList c ON c.ItemID = g.ItemID
     ORDER BY g.ItemID, g.ColorID, g.SizeID, k.AcctID;
    CALL MZ_spReport_Output(OutputName, 'NormCard', IsReturn);
END //

-- MZ72: a product's full card: the real card's rows (MZ52) with the norm of each element beside them.
CREATE PROCEDURE MZ_rptFullCard(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250),
    IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL MZ_rptRealCard(SessionID, PeriodID, ItemGrpID, ItemID, ColorID, SizeID, iData, IsBranch, 0, OutputName);
    CALL MZ_spReport_Elems(SessionID, PeriodID, PeriodID, ItemGrpID, ItemID, ColorID, SizeID, iData);
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpOut;
    SET @MZ_sql = CONCAT('CREATE TEMPORARY TABLE MZ_tmpOut AS SELECT r.*, IFNULL((SELECT SUM(CASE r.iCost WHEN 1 THEN e.Amt1 WHEN 2 ',
        'THEN e.Amt2 ELSE e.Amt7 END) FROM MZ_tmpEl e WHERE e.Kind = ''N'' AND e.ItemID = r.ItemID AND e.ColorID = r.ColorID ',
        'AND e.SizeID = r.SizeID), 0) AS CostAmtN FROM `z',
        REPLACE(CONCAT(IFNULL(OutputName, ''), '_MZ_tmpRealCard1'), '`', '``'), '` r');
    PREPARE MZ_stmt FROM @MZ_sql; EXECUTE MZ_stmt; DEALLOCATE PREPARE MZ_stmt;
    CALL MZ_spReport_Output(OutputName, 'FullCard', IsReturn);
END //

-- MZ56: the production costs of the period by account and cost centre (the journal's 621, 622, 627 with a JobID) of the branches
-- picked, each shared among the centre's products (by colour and size) as MZ92 shared that element (a centre with no products
-- costed keeps one row with no product).
CREATE PROCEDURE MZ_rptCosting(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN AccountID VARCHAR(250), IN JobID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE vData TINYINT DEFAULT IF(IFNULL(iData, 1) >= 2, 2, 1);
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpJ, MZ_tmpR;
    CREATE TEMPORARY TABLE MZ_tmpJ AS
    SELECT d.AccountID, d.JobID, d.CostID, SUM(d.Debit - d.Credit) AS Amt
      FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
     WHERE d.SessionID = '' AND d.JobID <> '' AND LEFT(d.AccountID, 3) IN ('621', '622', '627')
       AND DATE_FORMAT(e.DocumentDate, '%Y/%m') = PeriodID AND e.iData IN (1, IFNULL(iData, 1)) AND e.SysID NOT IN ('SX', 'MZ94')
       AND MZ_fnIn(SessionID, 'CLA', d.AccountID, AccountID) AND MZ_fnIn(SessionID, 'CLJ', d.JobID, JobID)
       AND CZ_fnBranch(SessionID, 'ADB', e.BranchID)
     GROUP BY d.AccountID, d.JobID, d.CostID;
    CREATE TEMPORARY TABLE MZ_tmpR AS
    SELECT r.JobID, r.ItemID, r.ColorID, r.SizeID, SUM(r.QtyUM1) AS QtyUM1, SUM(r.CostAmt1) AS CostAmt1, SUM(r.CostAmt2) AS CostAmt2,
           SUM(r.CostAmt7) AS CostAmt7
      FROM MZ_tblRealCost r WHERE DATE_FORMAT(r.Date2, '%Y/%m') = PeriodID AND r.iData = vData AND CZ_fnBranch(SessionID, 'ADB', r.BranchID)
     GROUP BY r.JobID, r.ItemID, r.ColorID, r.SizeID;
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpOut;
    CREATE TEMPORARY TABLE MZ_tmpOut AS
    SELECT x.* FROM (
        SELECT IFNULL(r.ItemID, '') AS ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(r.ColorID, '') AS ColorID,
               IFNULL(r.SizeID, '') AS SizeID, j.AccountID AS AcctID, j.JobID, j.CostID,
               IFNULL(r.QtyUM1, 0) AS QtyUM1, ROUND(IFNULL(r.QtyUM1, 0) / IFNULL(NULLIF(c.Factor1, 0), 1), 4) AS QtyUM2,
               ROUND(j.Amt * IFNULL(CASE LEFT(j.AccountID, 3) WHEN '621' THEN r.CostAmt1 / NULLIF(t.T1, 0) WHEN '622' THEN r.CostAmt2 / NULLIF(t.T2, 0)
                     ELSE r.CostAmt7 / NULLIF(t.T7, 0) END, IF(r.ItemID IS NULL, 1, 0)), 0) AS CostAmt,
               IFNULL(b.JobName1, '') AS JobName1,
               CASE LEFT(j.AccountID, 3) WHEN '621' THEN N'Nguyên vật liệu trực tiếp' WHEN '622' THEN N'Nhân công trực tiếp'
                    ELSE N'Chi phí sản xuất chung' END AS Label, IFNULL(c.ItemGrpID, '') AS ItemGrpID
          FROM MZ_tmpJ j
          LEFT JOIN MZ_tmpR r ON r.JobID = j.JobID
          LEFT JOIN (SELECT s.JobID, SUM(s.CostAmt1) AS T1, SUM(s.CostAmt2) AS T2, SUM(s.CostAmt7) AS T7 FROM MZ_tmpR s GROUP BY s.JobID) t
                 ON t.JobID = j.JobID
          LEFT JOIN CL_tblItemList c ON c.ItemID = r.ItemID
          LEFT JOIN CL_tblJobList b ON b.JobID = j.JobID) x
     WHERE MZ_fnIn(SessionID, 'CLI', x.ItemID, ItemID) AND MZ_fnIn(SessionID, 'CLIG', x.ItemGrpID, ItemGrpID)
       AND MZ_fnIn(SessionID, 'CLIC', x.ColorID, ColorID) AND MZ_fnIn(SessionID, 'CLIZ', x.SizeID, SizeID)
     ORDER BY x.JobID, x.AcctID, x.ItemID, x.ColorID, x.SizeID;
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpJ, MZ_tmpR;
    CALL MZ_spReport_Output(OutputName, 'Costing', IsReturn);
END //

-- MZ57 (materials issued to production, IsInput 0) and MZ58 (products received from it, IsInput 1): the stock lines with a cost
-- centre from Date1 to Date2 of the branches picked, with their document for the drill-down; an issue's product is its production
-- order's.
CREATE PROCEDURE MZ_spReport_Lines(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN JobID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN IsInput BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpOut;
    CREATE TEMPORARY TABLE MZ_tmpOut AS
    SELECT IFNULL((SELECT MIN(f.FItemID) FROM MM_tblOrderF f WHERE f.MRowID = i.MOMRowID), '') AS FItemID, i.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, IFNULL(c.UMID1, '') AS UM1Name, IFNULL(c.UMID2, '') AS UM2Name,
           i.QtyUM1, i.QtyUM2, i.CostAmt, i.OffAcctID, i.JobID, e.TransID, e.DocumentID, e.DocumentDate, e.BranchID
      FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE i.IsInput = IsInput AND i.JobID <> '' AND e.DocumentDate BETWEEN Date1 AND Date2 AND e.iData IN (1, IFNULL(iData, 1))
       AND MZ_fnIn(SessionID, 'CLJ', i.JobID, JobID) AND MZ_fnIn(SessionID, 'CLI', i.ItemID, ItemID)
       AND MZ_fnIn(SessionID, 'CLIG', IFNULL(c.ItemGrpID, ''), ItemGrpID) AND MZ_fnIn(SessionID, 'CLIC', i.ColorID, ColorID)
       AND MZ_fnIn(SessionID, 'CLIZ', i.SizeID, SizeID) AND CZ_fnBranch(SessionID, 'ADB', e.BranchID)
     ORDER BY e.DocumentDate, e.DocumentID, i.ItemID;
END //

CREATE PROCEDURE MZ_rptItemM(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN JobID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL MZ_spReport_Lines(SessionID, Date1, Date2, JobID, ItemGrpID, ItemID, ColorID, SizeID, iData, 0);
    CALL MZ_spReport_Output(OutputName, 'ItemM', IsReturn);
END //

CREATE PROCEDURE MZ_rptItemF(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN JobID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL MZ_spReport_Lines(SessionID, Date1, Date2, JobID, ItemGrpID, ItemID, ColorID, SizeID, iData, 1);
    CALL MZ_spReport_Output(OutputName, 'ItemF', IsReturn);
END //

-- MZ11's print: the lines of one unfinished record with their products, into z<OutputName>_MZ_tmpUnfinished1.
CREATE PROCEDURE MZ_prtUnfinished(IN MRowID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpOut;
    CREATE TEMPORARY TABLE MZ_tmpOut AS
    SELECT u.PeriodID, u.BranchID, u.Memo1, u.Memo2, f.FItemID, IFNULL(c.ItemName1, '') AS ItemName1, f.FColorID, f.FSizeID, f.JobID,
           IFNULL(c.UMID1, '') AS UM1Name, f.QtyUM1U, f.CostPer1, f.CostPer2, f.CostPer7, f.CostAmt1, f.CostAmt2, f.CostAmt7,
           f.CostAmt1 + f.CostAmt2 + f.CostAmt7 AS CostAmt, f.Remark
      FROM MZ_tblUnfinished u JOIN MZ_tblUnfinishedF f ON f.MRowID = u.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = f.FItemID
     WHERE u.MRowID = MRowID
     ORDER BY f.RowID;
    CALL MZ_spReport_Output(OutputName, 'Unfinished', 0);
END //

-- MZ12's print: the lines of the price lists picked under SessionID (CZ_tblSelectedList, Func.ListPrt) below their period and branch,
-- into z<OutputName>_MZ_tmpPrtInputUnit1.
CREATE PROCEDURE MZ_prtInputUnit(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MZ_tmpOut;
    CREATE TEMPORARY TABLE MZ_tmpOut AS
    SELECT u.MRowID, u.PeriodID, u.BranchID, u.Memo1, u.Memo2, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID,
           IFNULL(c.UMID1, '') AS UMID1, i.CostAmt1, i.CostAmt2, i.CostAmt7, i.CostAmt1 + i.CostAmt2 + i.CostAmt7 AS CostUM1, i.Remark, i.RowID
      FROM MZ_tblInputUnit u JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = u.MRowID
      JOIN MZ_tblInputUnitItem i ON i.MRowID = u.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     ORDER BY u.PeriodID, u.BranchID, i.RowID;
    CALL MZ_spReport_Output(OutputName, 'PrtInputUnit', 0);
END //

DELIMITER ;

-- Reports on FA's vouchers: the assets bought (FA53, returns taken off) and liquidated (FA54) between Date1 and Date2, the depreciation
-- table (FA51), the asset card (FA52), the paused assets (FA55) and the prepaid-cost allocation table (FA71). Each report's rows are
-- also written as z<OutputName>_<its table>2, which its pivot reads; they come back when IsReturn.

DELIMITER //

-- Whether a value passes a report picker's filter: '' or '%' takes all, '<Listed>' the codes picked under SessionID for the list,
-- else LIKE (an account with its sub-accounts). No branch picked (ADB) takes every branch.
CREATE FUNCTION FA_fnIn(pSessionID VARCHAR(50), pListID VARCHAR(20), pValue VARCHAR(50), pFilter VARCHAR(50)) RETURNS BOOLEAN
    READS SQL DATA
BEGIN
    IF pListID = 'ADB' THEN RETURN CZ_fnBranch(pSessionID, pListID, pValue); END IF;
    IF IFNULL(pFilter, '') IN ('', '%') THEN RETURN TRUE; END IF;
    IF pFilter = '<Listed>' THEN
        RETURN EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = pSessionID AND p.ListID = pListID AND p.PrintID = pValue);
    END IF;
    RETURN IFNULL(pValue, '') LIKE IF(pListID = 'CLA', CONCAT(pFilter, '%'), pFilter);
END //

CREATE PROCEDURE FA_pOutput(IN OutputName VARCHAR(100), IN Name VARCHAR(64), IN IsReturn BOOLEAN)
BEGIN
    SET @FA_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_', Name), '`', '``'), '`');
    SET @FA_sql = CONCAT('DROP TABLE IF EXISTS ', @FA_tbl);
    PREPARE FA_stmt FROM @FA_sql; EXECUTE FA_stmt; DEALLOCATE PREPARE FA_stmt;
    SET @FA_sql = CONCAT('CREATE TABLE ', @FA_tbl, ' AS SELECT o.* FROM FA_tmpOut o');
    PREPARE FA_stmt FROM @FA_sql; EXECUTE FA_stmt; DEALLOCATE PREPARE FA_stmt;
    IF IsReturn THEN SELECT o.* FROM FA_tmpOut o; END IF;
    DROP TEMPORARY TABLE IF EXISTS FA_tmpOut;
END //

-- The first day of PeriodID1 and the last of PeriodID2 (PeriodID1's when PeriodID2 is empty).
CREATE PROCEDURE FA_pPeriodDates(IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), OUT Date1 DATE, OUT Date2 DATE)
BEGIN
    SELECT p.Date1 INTO Date1 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID1;
    SELECT p.Date2 INTO Date2 FROM AD_tblPeriodList p WHERE p.PeriodID = IF(IFNULL(PeriodID2, '') = '', PeriodID1, PeriodID2);
END //

CREATE PROCEDURE FA_pReportLines(IN SessionID VARCHAR(20), IN Kinds VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN AssetID VARCHAR(50), IN iData TINYINT)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS FA_tmpOut;
    CREATE TEMPORARY TABLE FA_tmpOut AS
    SELECT e.DocumentDate, e.DocumentID, e.TransID, a.AssetID, a.AssetName1 AS AssetName, a.FaAcctID, e.Memo1,
           s.k * d.InvQty AS InvQty, s.k * d.FaAmt AS FaAmt, s.k * d.DepAmt AS DepAmt, s.k * (d.FaAmt - d.DepAmt) AS GrossAmt,
           s.k * d.BaseAmtBefVat AS BaseAmtBefVat, s.k * d.BaseAmtVat AS BaseAmtVat, s.k * (d.BaseAmtBefVat + d.BaseAmtVat) AS BaseAmtAftVat
      FROM FA_tblEntryDetail d
      JOIN GA_tblEntry e ON e.MRowID = d.MRowID
      JOIN (SELECT 'FN' AS TransID, 1 AS k UNION ALL SELECT 'FT', -1 UNION ALL SELECT 'FS', 1) s ON s.TransID = e.TransID
      JOIN FA_tblAssetList a ON a.CardID = d.CardID
     WHERE d.SessionID = '' AND FIND_IN_SET(e.TransID, Kinds) > 0 AND e.DocumentDate BETWEEN Date1 AND Date2
       AND (IFNULL(iData, 0) = 0 OR e.iData = iData) AND FA_fnIn(SessionID, 'ADB', e.BranchID, '')
       AND FA_fnIn(SessionID, 'CLA', a.FaAcctID, AccountID)
       AND FA_fnIn(SessionID, 'FL', a.AssetID, AssetID)
     ORDER BY e.DocumentDate, e.DocumentID, d.iRow;
END //

CREATE PROCEDURE FA_rptPurchase(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN AssetID VARCHAR(50),
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL FA_pReportLines(SessionID, 'FN,FT', Date1, Date2, AccountID, AssetID, iData);
    CALL FA_pOutput(OutputName, 'FA_tmpPurchase2', IsReturn);
END //

CREATE PROCEDURE FA_rptLiquidation(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN AssetID VARCHAR(50),
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL FA_pReportLines(SessionID, 'FS', Date1, Date2, AccountID, AssetID, iData);
    CALL FA_pOutput(OutputName, 'FA_tmLiquidation2', IsReturn);
END //

-- Each asset's cost, life, depreciation and depreciation cost at the start of the periods (A), their change in them (B) and at their end,
-- from the vouchers (a return or a liquidation takes its line away), with what is left to depreciate (RmAmt, RmLife).
CREATE PROCEDURE FA_rptDepreciation(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN AccountID VARCHAR(50),
    IN AssetID VARCHAR(50), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate1 DATE;
    DECLARE vDate2 DATE;
    CALL FA_pPeriodDates(PeriodID1, PeriodID2, vDate1, vDate2);
    DROP TEMPORARY TABLE IF EXISTS FA_tmpOut;
    CREATE TEMPORARY TABLE FA_tmpOut AS
    SELECT q.AssetID, q.AssetName, q.FaAmtA, q.FaAmtB, q.FaAmtA + q.FaAmtB AS FaAmt, q.FaLifeA, q.FaLifeB, q.FaLifeA + q.FaLifeB AS FaLife,
           q.DepAmtA, q.DepAmtB, q.DepAmtA + q.DepAmtB AS DepAmt, q.DepLifeA, q.DepLifeB, q.DepLifeA + q.DepLifeB AS DepLife,
           q.DepCostA, q.DepCostB, q.DepCostA + q.DepCostB AS DepCost,
           q.FaAmtA + q.FaAmtB - q.DepAmtA - q.DepAmtB AS RmAmt, q.FaLifeA + q.FaLifeB - q.DepLifeA - q.DepLifeB AS RmLife
      FROM (SELECT a.AssetID, MAX(a.AssetName1) AS AssetName,
                   SUM(IF(e.DocumentDate < vDate1, k.k * d.FaAmt, 0)) AS FaAmtA, SUM(IF(e.DocumentDate >= vDate1, k.k * d.FaAmt, 0)) AS FaAmtB,
                   SUM(IF(e.DocumentDate < vDate1, k.k * d.FaLife, 0)) AS FaLifeA, SUM(IF(e.DocumentDate >= vDate1, k.k * d.FaLife, 0)) AS FaLifeB,
                   SUM(IF(e.DocumentDate < vDate1, k.k * d.DepAmt, 0)) AS DepAmtA, SUM(IF(e.DocumentDate >= vDate1, k.k * d.DepAmt, 0)) AS DepAmtB,
                   SUM(IF(e.DocumentDate < vDate1, k.k * d.DepLife, 0)) AS DepLifeA, SUM(IF(e.DocumentDate >= vDate1, k.k * d.DepLife, 0)) AS DepLifeB,
                   SUM(IF(e.DocumentDate < vDate1, k.k * d.DepCost, 0)) AS DepCostA, SUM(IF(e.DocumentDate >= vDate1, k.k * d.DepCost, 0)) AS DepCostB
              FROM FA_tblEntryDetail d
              JOIN GA_tblEntry e ON e.MRowID = d.MRowID
              JOIN (SELECT e2.MRowID, IF(e2.TransID IN ('FT', 'FS'), -1, 1) AS k FROM GA_tblEntry e2) k ON k.MRowID = e.MRowID
              JOIN FA_tblAssetList a ON a.CardID = d.CardID
             WHERE d.SessionID = '' AND e.DocumentDate <= vDate2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData) AND FA_fnIn(SessionID, 'ADB', e.BranchID, '')
               AND FA_fnIn(SessionID, 'CLA', a.FaAcctID, AccountID)
               AND FA_fnIn(SessionID, 'FL', a.AssetID, AssetID)
             GROUP BY a.AssetID) q
     WHERE q.FaAmtA + q.FaAmtB <> 0 OR q.FaAmtB <> 0 OR q.DepAmtB <> 0
     ORDER BY q.AssetID;
    CALL FA_pOutput(OutputName, 'FA_tmpDepreciation2', IsReturn);
END //

-- The asset card: each asset's figures at the start of the periods, then each voucher line of the periods (a return or a liquidation
-- taken off), with the voucher's screen (TransID; FB for an opening balance) that a double-click opens.
CREATE PROCEDURE FA_rptCardLedger(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN AccountID VARCHAR(50),
    IN AssetID VARCHAR(50), IN iData TINYINT, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate1 DATE;
    DECLARE vDate2 DATE;
    CALL FA_pPeriodDates(PeriodID1, PeriodID2, vDate1, vDate2);
    DROP TEMPORARY TABLE IF EXISTS FA_tmpOut;
    CREATE TEMPORARY TABLE FA_tmpOut AS
    SELECT IF(e.DocumentDate < vDate1, NULL, e.DocumentDate) AS DocumentDate, IF(e.DocumentDate < vDate1, '', e.DocumentID) AS DocumentID,
           IF(e.DocumentDate < vDate1, '', MAX(IF(e.SysID = 'FB', 'FB', e.TransID))) AS TransID, a.AssetID, MAX(a.AssetName1) AS AssetName,
           IF(e.DocumentDate < vDate1, N'Đầu kỳ', MAX(IF(d.Remark1 = '', e.Memo1, d.Remark1))) AS Remark1,
           SUM(IF(e.TransID IN ('FT', 'FS'), -1, 1) * d.FaAmt) AS FaAmt, SUM(IF(e.TransID IN ('FT', 'FS'), -1, 1) * d.FaLife) AS FaLife,
           SUM(IF(e.TransID IN ('FT', 'FS'), -1, 1) * d.DepAmt) AS DepAmt, SUM(IF(e.TransID IN ('FT', 'FS'), -1, 1) * d.DepLife) AS DepLife,
           SUM(IF(e.TransID IN ('FT', 'FS'), -1, 1) * d.DepCost) AS DepCost
      FROM FA_tblEntryDetail d
      JOIN GA_tblEntry e ON e.MRowID = d.MRowID
      JOIN FA_tblAssetList a ON a.CardID = d.CardID
     WHERE d.SessionID = '' AND e.DocumentDate <= vDate2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData) AND FA_fnIn(SessionID, 'ADB', e.BranchID, '')
       AND FA_fnIn(SessionID, 'CLA', a.FaAcctID, AccountID)
       AND FA_fnIn(SessionID, 'FL', a.AssetID, AssetID)
     GROUP BY a.AssetID, IF(e.DocumentDate < vDate1, NULL, e.DocumentDate), IF(e.DocumentDate < vDate1, '', e.DocumentID), IF(e.DocumentDate < vDate1, '', d.RowID)
     ORDER BY a.AssetID, DocumentDate, DocumentID;
    CALL FA_pOutput(OutputName, 'FA_tmpCardLedger2', IsReturn);
END //

-- The assets whose depreciation is paused in PeriodID; with a data kind (iData) or a branch picked (ADB), those that have a voucher
-- line there. A double-click opens the asset cards (TransID FL), where the pause is kept, on the asset (DocumentID).
CREATE PROCEDURE FA_rptPausing(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN AccountID VARCHAR(50), IN AssetID VARCHAR(50),
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS FA_tmpOut;
    CREATE TEMPORARY TABLE FA_tmpOut AS
    SELECT a.AssetID, a.AssetName1 AS AssetName, p.PeriodID1, p.PeriodID2, p.Remark1, 'FL' AS TransID, a.AssetID AS DocumentID
      FROM FA_tblAssetPause p JOIN FA_tblAssetList a ON a.CardID = p.CardID
     WHERE p.PeriodID1 <= PeriodID AND p.PeriodID2 >= PeriodID
       AND FA_fnIn(SessionID, 'CLA', a.FaAcctID, AccountID)
       AND FA_fnIn(SessionID, 'FL', a.AssetID, AssetID)
       AND ((IFNULL(iData, 0) = 0 AND FA_fnIn(SessionID, 'ADB', NULL, ''))
            OR EXISTS (SELECT 1 FROM FA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
                        WHERE d.CardID = a.CardID AND d.SessionID = '' AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
                          AND FA_fnIn(SessionID, 'ADB', e.BranchID, '')))
     ORDER BY a.AssetID, p.PeriodID1;
    CALL FA_pOutput(OutputName, 'FA_tmpPausing2', IsReturn);
END //

-- Each prepaid cost: listed before the periods (A) and in them (B), allocated before them (DepAmtA) and in them (AlloAmtB),
-- and what was left to allocate at their start (BalAmtA) and end (BalAmtC).
CREATE PROCEDURE FA_rptPreCostAllo(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN PreAcctID VARCHAR(50),
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate1 DATE;
    DECLARE vDate2 DATE;
    CALL FA_pPeriodDates(PeriodID1, PeriodID2, vDate1, vDate2);
    DROP TEMPORARY TABLE IF EXISTS FA_tmpOut;
    CREATE TEMPORARY TABLE FA_tmpOut AS
    SELECT q.PreName, q.PreAcctID, q.AlloAcctID, q.ProjID, q.JobID, q.CostID,
           q.PreAmtA, q.PreAmtB, q.PreAmtA + q.PreAmtB AS PreAmtC, q.PreLifeA, q.PreLifeB, q.PreLifeA + q.PreLifeB AS PreLifeC,
           q.DepAmtA, q.AlloAmtB, q.DepAmtA + q.AlloAmtB AS DepAmtC, q.DepLifeA, q.AlloLifeB, q.DepLifeA + q.AlloLifeB AS DepLifeC,
           q.PreAmtA - q.DepAmtA AS BalAmtA, q.PreAmtA + q.PreAmtB - q.DepAmtA - q.AlloAmtB AS BalAmtC,
           q.PreLifeA - q.DepLifeA AS BalLifeA, q.PreLifeA + q.PreLifeB - q.DepLifeA - q.AlloLifeB AS BalLifeC
      FROM (SELECT l.RowID, IF(l.Remark1 = '', l.PreAcctID, l.Remark1) AS PreName, l.PreAcctID, l.AlloAcctID, l.ProjID, l.JobID, l.CostID,
                   IF(p.Date1 < vDate1, l.PreAmt, 0) AS PreAmtA, IF(p.Date1 < vDate1, 0, l.PreAmt) AS PreAmtB,
                   IF(p.Date1 < vDate1, l.PreLife, 0) AS PreLifeA, IF(p.Date1 < vDate1, 0, l.PreLife) AS PreLifeB,
                   IFNULL(SUM(IF(e.DocumentDate < vDate1, x.AlloAmt, 0)), 0) AS DepAmtA,
                   IFNULL(SUM(IF(e.DocumentDate >= vDate1, x.AlloAmt, 0)), 0) AS AlloAmtB,
                   IFNULL(SUM(IF(e.DocumentDate < vDate1, x.AlloLife, 0)), 0) AS DepLifeA,
                   IFNULL(SUM(IF(e.DocumentDate >= vDate1, x.AlloLife, 0)), 0) AS AlloLifeB
              FROM FA_tblPreCostList l
              JOIN AD_tblPeriodList p ON p.PeriodID = l.PeriodID
              LEFT JOIN (FA_tblPreCostAllo x JOIN GA_tblEntry e ON e.MRowID = x.MRowID AND (IFNULL(iData, 0) = 0 OR e.iData = iData))
                     ON x.PreRowID = l.RowID AND e.DocumentDate <= vDate2
             WHERE p.Date1 <= vDate2 AND FA_fnIn(SessionID, 'CLA', l.PreAcctID, PreAcctID) AND FA_fnIn(SessionID, 'ADB', l.BranchID, '')
             GROUP BY l.RowID) q
     WHERE q.PreAmtB <> 0 OR q.PreAmtA - q.DepAmtA <> 0
     ORDER BY q.PreAcctID, q.RowID;
    CALL FA_pOutput(OutputName, 'FA_tmpPreCostAllo2', IsReturn);
END //

DELIMITER ;

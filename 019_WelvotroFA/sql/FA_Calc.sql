-- Prepaid-cost allocation vouchers (FE, FC), the asset count (FST) and the depreciation run (FP), on FA_Entry's vouchers.

-- An asset count: TransID (always FST) and iClosed are what the entry map (AP_tblEntryMap: numbering, dashboard) reads of it.
CREATE TABLE FA_tblRecord (
    MRowID     VARCHAR(20)  NOT NULL PRIMARY KEY,
    RecordID   VARCHAR(50)  NOT NULL DEFAULT '',
    RecordDate DATE         NULL,
    Memo1      VARCHAR(250) NOT NULL DEFAULT '',
    Memo2      VARCHAR(250) NOT NULL DEFAULT '',
    DepartID   VARCHAR(50)  NOT NULL DEFAULT '',
    BranchID   VARCHAR(10)  NOT NULL DEFAULT '',
    iData      TINYINT UNSIGNED NOT NULL DEFAULT 1,
    iApp       TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed    TINYINT UNSIGNED NOT NULL DEFAULT 0,
    TransID    VARCHAR(10)  NOT NULL DEFAULT 'FST',
    CreatorID  VARCHAR(20)  NOT NULL DEFAULT ''
);

CREATE TABLE FA_tblRecordItem (
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    CardID    VARCHAR(20)   NOT NULL DEFAULT '',
    InvQty    DECIMAL(18,4) NOT NULL DEFAULT 0,
    FaAmt     DECIMAL(18,4) NOT NULL DEFAULT 0,
    DepAmt    DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    KEY (MRowID),
    KEY (SessionID)
);

DELIMITER //

-- Each asset's cost, life, accumulated depreciation and periods depreciated from the vouchers dated up to Date2
-- (a return or a liquidation takes the asset's figures away), with its latest place.
CREATE PROCEDURE FA_pAssetBal(IN Date2 DATE, IN BranchID VARCHAR(10), IN iData TINYINT)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS FA_tmpBal;
    CREATE TEMPORARY TABLE FA_tmpBal AS
    SELECT d.CardID, SUM(IF(e.TransID IN ('FT', 'FS'), -1, 1) * d.FaAmt) AS FaAmt,
           SUM(IF(e.TransID IN ('FT', 'FS'), -1, 1) * d.FaLife) AS FaLife,
           SUM(IF(e.TransID IN ('FT', 'FS'), -1, 1) * d.DepAmt) AS DepAmt,
           SUM(IF(e.TransID IN ('FT', 'FS'), -1, 1) * d.DepLife) AS DepLife
      FROM FA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
     WHERE d.SessionID = '' AND e.DocumentDate <= Date2 AND (IFNULL(BranchID, '') = '' OR e.BranchID = BranchID)
       AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
     GROUP BY d.CardID;
END //

-- One period's depreciation of every asset still in use: what is left of its cost over the periods left of its life,
-- none for an asset paused in the period or already depreciated in it.
CREATE PROCEDURE FA_spDepreciation_Calc(IN PeriodID VARCHAR(10), IN BranchID VARCHAR(10), IN IsBranch BOOLEAN, IN iData TINYINT,
    IN MenuID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    DECLARE vDate1 DATE;
    DECLARE vDate2 DATE;
    SELECT p.Date1, p.Date2 INTO vDate1, vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL FA_pAssetBal(DATE_SUB(vDate1, INTERVAL 1 DAY), IF(IsBranch, BranchID, ''), iData);
    SELECT '' AS RowID, '' AS MRowID, b.CardID, a.AssetID, a.AssetName1 AS AssetName, 0 AS InvQty, 0 AS FaAmt, 0 AS FaLife,
           IF(b.FaLife - b.DepLife <= 1, b.FaAmt - b.DepAmt, ROUND((b.FaAmt - b.DepAmt) / (b.FaLife - b.DepLife), 0)) AS DepAmt, 1 AS DepLife,
           IF(b.FaLife - b.DepLife <= 1, b.FaAmt - b.DepAmt, ROUND((b.FaAmt - b.DepAmt) / (b.FaLife - b.DepLife), 0)) AS DepCost,
           IFNULL(m.ExpAcctID, '') AS OffFaAcctID, a.DepAcctID AS OffDepAcctID, IFNULL(m.ProjID, '') AS ProjID, IFNULL(m.JobID, '') AS JobID,
           IFNULL(m.CostID, '') AS CostID, CONCAT(N'Khấu hao ', a.AssetName1) AS Remark1, '' AS Remark2, 0 AS iRow,
           IFNULL(f.IsProj, 0) AS IsProj1, IFNULL(f.IsJob, 0) AS IsJob1, IFNULL(f.IsCost, 0) AS IsCost1,
           IFNULL(p.IsProj, 0) AS IsProj2, IFNULL(p.IsJob, 0) AS IsJob2, IFNULL(p.IsCost, 0) AS IsCost2
      FROM FA_tmpBal b
      JOIN FA_tblAssetList a ON a.CardID = b.CardID
      LEFT JOIN FA_tblAssetMove m ON m.CardID = b.CardID AND m.MoveDate1 = (SELECT MAX(x.MoveDate1) FROM FA_tblAssetMove x WHERE x.CardID = b.CardID AND x.MoveDate1 <= vDate2)
      LEFT JOIN CL_tblAccountList f ON f.AccountID = m.ExpAcctID LEFT JOIN CL_tblAccountList p ON p.AccountID = a.DepAcctID
     WHERE b.FaAmt - b.DepAmt > 0 AND b.FaLife > b.DepLife
       AND (a.DepDate IS NULL OR a.DepDate <= vDate2)
       AND NOT EXISTS (SELECT 1 FROM FA_tblAssetPause s WHERE s.CardID = b.CardID AND PeriodID BETWEEN s.PeriodID1 AND s.PeriodID2)
       AND NOT EXISTS (SELECT 1 FROM FA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
                        WHERE d.CardID = b.CardID AND d.SessionID = '' AND (e.TransID = 'FP' OR e.SysID = 'Dep') AND e.DocumentDate BETWEEN vDate1 AND vDate2)
     ORDER BY a.AssetID;
    DROP TEMPORARY TABLE IF EXISTS FA_tmpBal;
END //

-- Prepaid-cost allocation vouchers.
CREATE PROCEDURE FA_spPreCostAllo_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    CALL FA_pEntry_Find(UserID, TransID, `Where`);
END //

CREATE PROCEDURE FA_spPreCostAllo_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN iData TINYINT, IN iApp TINYINT,
    IN SysID VARCHAR(20), IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IF(IFNULL(MRowID, '') = '', FA_fnNewID(), MRowID);
    IF EXISTS (SELECT 1 FROM FA_tmpPreCostAllo s WHERE s.SessionID = SessionID) THEN
        DELETE a FROM FA_tblPreCostAllo a WHERE a.MRowID = vID;
        INSERT INTO FA_tblPreCostAllo (RowID, MRowID, PreRowID, AlloAmt, AlloLife, AlloAcctID, ProjID, JobID, CostID)
        SELECT s.RowID, vID, s.PreRowID, s.AlloAmt, s.AlloLife, s.AlloAcctID, s.ProjID, s.JobID, s.CostID FROM FA_tmpPreCostAllo s WHERE s.SessionID = SessionID;
        DELETE s FROM FA_tmpPreCostAllo s WHERE s.SessionID = SessionID;
    END IF;
    CALL FA_pEntry_Save(vID, DocumentID, DocumentDate, Memo1, Memo2, ObjectID, BranchID, TransID, 'VND', 1, iData, iApp,
        NULL, '', '', '', '', '', '', '', '', '', '', '', 0, 0, 0, 0, SysID, CreatorID, SessionID);
END //

CREATE PROCEDURE FA_spPreCostAllo_Del(IN MRowID VARCHAR(20), IN PeriodID VARCHAR(10), IN BranchID VARCHAR(10), IN iData TINYINT)
BEGIN
    DELETE a FROM FA_tblPreCostAllo a WHERE a.MRowID = MRowID;
    CALL FA_pEntry_Del(MRowID);
END //

-- The period's share of every prepaid cost left (FA_spPreCostAllo_Get at the period's end).
CREATE PROCEDURE FA_spPreCostAllo_Calc(IN PeriodID VARCHAR(10), IN BranchID VARCHAR(10), IN IsBranch BOOLEAN, IN iData TINYINT)
BEGIN
    DECLARE vDate2 DATE;
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL FA_spPreCostAllo_Get(BranchID, vDate2, iData);
END //

-- Asset counts (FST); A is the user's right on the menu (TransID) for the count's branch, read by a non-administrator's Except.
CREATE PROCEDURE FA_spRecord_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @FA_sql = CONCAT('SELECT G.* FROM (SELECT r.MRowID, r.RecordID, r.RecordDate, DATE_FORMAT(r.RecordDate, ''%Y/%m'') AS PeriodID, r.Memo1, r.Memo2, r.DepartID, ',
        'IFNULL(o.ObjectName1, '''') AS DepartName, r.BranchID, r.iData, r.iApp, r.iClosed, r.CreatorID ',
        'FROM FA_tblRecord r LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.DepartID) G ',
        'LEFT JOIN (SELECT a.BranchID AS aBranchID, a.iSPC FROM AD_tblMenuAllow a WHERE a.UserID = ? AND a.MenuID = ?) A ON A.aBranchID = G.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY G.RecordDate, G.RecordID');
    PREPARE FA_stmt FROM @FA_sql;
    EXECUTE FA_stmt USING UserID, TransID;
    DEALLOCATE PREPARE FA_stmt;
END //

CREATE PROCEDURE FA_spRecord_Save(IN MRowID VARCHAR(20), IN RecordID VARCHAR(50), IN RecordDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN DepartID VARCHAR(50), IN BranchID VARCHAR(10), IN iData TINYINT, IN iApp TINYINT,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IF(IFNULL(MRowID, '') = '', FA_fnNewID(), MRowID);
    DECLARE vDoc VARCHAR(50) DEFAULT IFNULL(RecordID, '');
    IF vDoc = '' THEN
        SELECT CONCAT('FST', LPAD(IFNULL(MAX(CAST(SUBSTRING(r.RecordID, 4) AS UNSIGNED)), 0) + 1, 4, '0')) INTO vDoc
          FROM FA_tblRecord r WHERE r.RecordID LIKE 'FST%';
    END IF;
    DELETE r FROM FA_tblRecord r WHERE r.MRowID = vID;
    INSERT INTO FA_tblRecord (MRowID, RecordID, RecordDate, Memo1, Memo2, DepartID, BranchID, iData, iApp, CreatorID)
    VALUES (vID, vDoc, RecordDate, IFNULL(Memo1, ''), IFNULL(Memo2, ''), IFNULL(DepartID, ''), IFNULL(BranchID, ''), IFNULL(iData, 1),
            IFNULL(iApp, 3), IFNULL(CreatorID, ''));
    IF EXISTS (SELECT 1 FROM FA_tblRecordItem i WHERE i.SessionID = SessionID) THEN
        DELETE i FROM FA_tblRecordItem i WHERE i.MRowID = vID AND i.SessionID = '';
        UPDATE FA_tblRecordItem i SET i.MRowID = vID, i.SessionID = '' WHERE i.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, vDoc AS RecordID, TRUE AS IsReturn;
END //

CREATE PROCEDURE FA_spRecord_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM FA_tblRecordItem i WHERE i.MRowID = MRowID;
    DELETE r FROM FA_tblRecord r WHERE r.MRowID = MRowID;
END //

CREATE PROCEDURE FA_spRecordItem_Load(IN MRowID VARCHAR(20), IN IsTmp BOOLEAN)
BEGIN
    SELECT i.CardID, IFNULL(a.AssetID, '') AS AssetID, IFNULL(a.AssetName1, '') AS AssetName1, i.InvQty, i.FaAmt, i.DepAmt,
           i.FaAmt - i.DepAmt AS RmAmt, i.Remark, i.iRow
      FROM FA_tblRecordItem i LEFT JOIN FA_tblAssetList a ON a.CardID = i.CardID
     WHERE (IFNULL(IsTmp, 0) = 0 AND i.MRowID = IFNULL(MRowID, '') AND i.SessionID = '') OR (IFNULL(IsTmp, 0) = 1 AND i.SessionID = IFNULL(MRowID, ''))
     ORDER BY i.iRow;
END //

CREATE PROCEDURE FA_spRecordItem_Save(IN SessionID VARCHAR(20), IN CardID VARCHAR(20), IN InvQty DECIMAL(18,4), IN FaAmt DECIMAL(18,4),
    IN DepAmt DECIMAL(18,4), IN Remark VARCHAR(250), IN iRow INT)
BEGIN
    INSERT INTO FA_tblRecordItem (SessionID, CardID, InvQty, FaAmt, DepAmt, Remark, iRow)
    VALUES (SessionID, IFNULL(CardID, ''), IFNULL(InvQty, 0), IFNULL(FaAmt, 0), IFNULL(DepAmt, 0), IFNULL(Remark, ''), IFNULL(iRow, 0));
END //

-- The assets placed in the department (all, when none is given) on RecordDate, with their book figures then.
CREATE PROCEDURE FA_spRecordItem_Get(IN DepartID VARCHAR(50), IN RecordDate DATE, IN iData TINYINT)
BEGIN
    CALL FA_pAssetBal(RecordDate, '', iData);
    SELECT b.CardID, a.AssetID, a.AssetName1, 1 AS InvQty, b.FaAmt, b.DepAmt, b.FaAmt - b.DepAmt AS RmAmt, '' AS Remark, 0 AS iRow
      FROM FA_tmpBal b JOIN FA_tblAssetList a ON a.CardID = b.CardID
      LEFT JOIN FA_tblAssetMove m ON m.CardID = b.CardID AND m.MoveDate1 = (SELECT MAX(x.MoveDate1) FROM FA_tblAssetMove x WHERE x.CardID = b.CardID AND x.MoveDate1 <= RecordDate)
     WHERE b.FaAmt <> 0 AND (IFNULL(DepartID, '') = '' OR m.DepartID = DepartID)
     ORDER BY a.AssetID;
    DROP TEMPORARY TABLE IF EXISTS FA_tmpBal;
END //

DELIMITER ;

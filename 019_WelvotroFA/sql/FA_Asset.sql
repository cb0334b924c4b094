-- Fixed assets: the asset cards (FA_clsAssetList, FA_cmbAssetList), their moves between branches and departments (FA_clsAssetMove) and depreciation pauses (FA_clsAssetPause).

CREATE TABLE FA_tblAssetList (
    CardID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    AssetID     VARCHAR(50)  NOT NULL DEFAULT '',
    AssetName1  VARCHAR(250) NOT NULL DEFAULT '',
    AssetName2  VARCHAR(250) NOT NULL DEFAULT '',
    DepDate     DATE         NULL,
    FaMax       INT          NOT NULL DEFAULT 0,
    FaAcctID    VARCHAR(50)  NOT NULL DEFAULT '',
    DepAcctID   VARCHAR(50)  NOT NULL DEFAULT '',
    UMID        VARCHAR(20)  NOT NULL DEFAULT '',
    iLocked     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE FA_tblAssetMove (
    RowID       VARCHAR(20)  NOT NULL PRIMARY KEY,
    CardID      VARCHAR(20)  NOT NULL,
    MoveDate1   DATE         NOT NULL,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    DepartID    VARCHAR(50)  NOT NULL DEFAULT '',
    ExpAcctID   VARCHAR(50)  NOT NULL DEFAULT '',
    ProjID      VARCHAR(50)  NOT NULL DEFAULT '',
    JobID       VARCHAR(50)  NOT NULL DEFAULT '',
    CostID      VARCHAR(50)  NOT NULL DEFAULT '',
    Remark1     VARCHAR(250) NOT NULL DEFAULT '',
    Remark2     VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (CardID, MoveDate1)
);

CREATE TABLE FA_tblAssetPause (
    RowID       VARCHAR(20)  NOT NULL PRIMARY KEY,
    CardID      VARCHAR(20)  NOT NULL,
    PeriodID1   VARCHAR(10)  NOT NULL,
    PeriodID2   VARCHAR(10)  NOT NULL,
    Remark1     VARCHAR(250) NOT NULL DEFAULT '',
    Remark2     VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (CardID)
);

DELIMITER //

CREATE FUNCTION FA_fnNewID() RETURNS VARCHAR(20) NOT DETERMINISTIC
BEGIN
    RETURN CONCAT(DATE_FORMAT(NOW(), '%y%m%d%H%i%s'), UPPER(LEFT(REPLACE(UUID(), '-', ''), 8)));
END //

-- IsDetail 0: the cards with the place of their latest move (A); IsDetail 1: the moves of those cards, each to the day before the next.
CREATE PROCEDURE FA_spAssetList_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN IsDetail BOOLEAN, IN `Where` TEXT)
BEGIN
    SET @FA_list = CONCAT('SELECT A.* FROM (SELECT a.CardID, a.AssetID, a.AssetName1, a.AssetName1 AS AssetName, a.AssetName2, a.DepDate, ',
        'a.FaMax, a.FaAcctID, a.DepAcctID, a.UMID, a.iLocked, a.CreatorID, a.CreatedDate, IFNULL(m.BranchID, '''') AS BranchID, ',
        'IFNULL(m.DepartID, '''') AS DepartID, IFNULL(m.ExpAcctID, '''') AS ExpAcctID, m.MoveDate1 ',
        'FROM FA_tblAssetList a LEFT JOIN FA_tblAssetMove m ON m.CardID = a.CardID AND m.MoveDate1 = ',
        '(SELECT MAX(x.MoveDate1) FROM FA_tblAssetMove x WHERE x.CardID = a.CardID)) A ',
        'LEFT JOIN (SELECT y.CardID, MAX(y.BranchID) AS BranchID3 FROM FA_tblAssetMove y GROUP BY y.CardID) F ON F.CardID = A.CardID ', IFNULL(`Where`, ''));
    IF IFNULL(IsDetail, 0) = 0 THEN
        SET @FA_sql = CONCAT(@FA_list, ' ORDER BY A.AssetID');
    ELSE
        SET @FA_sql = CONCAT('SELECT m.RowID, m.CardID, m.MoveDate1, ',
            '(SELECT DATE_SUB(MIN(n.MoveDate1), INTERVAL 1 DAY) FROM FA_tblAssetMove n WHERE n.CardID = m.CardID AND n.MoveDate1 > m.MoveDate1) AS MoveDate2, ',
            'm.BranchID, m.DepartID, m.ExpAcctID, m.ProjID, m.JobID, m.CostID, m.Remark1, m.Remark2 ',
            'FROM FA_tblAssetMove m WHERE m.CardID IN (SELECT L.CardID FROM (', @FA_list, ') L) ORDER BY m.CardID, m.MoveDate1');
    END IF;
    PREPARE FA_stmt FROM @FA_sql;
    EXECUTE FA_stmt;
    DEALLOCATE PREPARE FA_stmt;
END //

-- iSave 2 adds a card under a new CardID; another value changes it. Returns CardID and IsReturn.
CREATE PROCEDURE FA_spAssetList_Save(IN CardID VARCHAR(20), IN AssetID VARCHAR(50), IN AssetName1 VARCHAR(250), IN AssetName2 VARCHAR(250),
    IN DepDate DATE, IN FaMax INT, IN FaAcctID VARCHAR(50), IN DepAcctID VARCHAR(50), IN UMID VARCHAR(20), IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(CardID, '');
    IF iSave = 2 OR vID = '' THEN
        IF vID = '' THEN SET vID = FA_fnNewID(); END IF;
        INSERT INTO FA_tblAssetList (CardID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE FA_tblAssetList a
       SET a.AssetID = IFNULL(AssetID, ''), a.AssetName1 = IFNULL(AssetName1, ''), a.AssetName2 = IFNULL(AssetName2, ''), a.DepDate = DepDate,
           a.FaMax = IFNULL(FaMax, 0), a.FaAcctID = IFNULL(FaAcctID, ''), a.DepAcctID = IFNULL(DepAcctID, ''), a.UMID = IFNULL(UMID, '')
     WHERE a.CardID = vID;
    SELECT vID AS CardID, TRUE AS IsReturn;
END //

CREATE PROCEDURE FA_spAssetList_Del(IN CardID VARCHAR(20))
BEGIN
    DELETE FROM FA_tblAssetMove WHERE FA_tblAssetMove.CardID = CardID;
    DELETE FROM FA_tblAssetPause WHERE FA_tblAssetPause.CardID = CardID;
    DELETE FROM FA_tblAssetList WHERE FA_tblAssetList.CardID = CardID;
END //

CREATE PROCEDURE FA_spAssetMove_Get(IN CardID VARCHAR(20))
BEGIN
    SELECT m.RowID, m.CardID, m.MoveDate1,
           (SELECT DATE_SUB(MIN(n.MoveDate1), INTERVAL 1 DAY) FROM FA_tblAssetMove n WHERE n.CardID = m.CardID AND n.MoveDate1 > m.MoveDate1) AS MoveDate2,
           m.BranchID, m.DepartID, m.ExpAcctID, m.ProjID, m.JobID, m.CostID, m.Remark1, m.Remark2
      FROM FA_tblAssetMove m WHERE m.CardID = CardID ORDER BY m.MoveDate1;
END //

-- An empty RowID adds the move; another changes it.
CREATE PROCEDURE FA_spAssetMove_Save(IN RowID VARCHAR(20), IN CardID VARCHAR(20), IN MoveDate1 DATE, IN BranchID VARCHAR(10), IN DepartID VARCHAR(50),
    IN ExpAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN
        SET vID = FA_fnNewID();
        INSERT INTO FA_tblAssetMove (RowID, CardID, MoveDate1, CreatorID) VALUES (vID, CardID, MoveDate1, IFNULL(CreatorID, ''));
    END IF;
    UPDATE FA_tblAssetMove m
       SET m.MoveDate1 = MoveDate1, m.BranchID = IFNULL(BranchID, ''), m.DepartID = IFNULL(DepartID, ''), m.ExpAcctID = IFNULL(ExpAcctID, ''),
           m.ProjID = IFNULL(ProjID, ''), m.JobID = IFNULL(JobID, ''), m.CostID = IFNULL(CostID, ''), m.Remark1 = IFNULL(Remark1, ''),
           m.Remark2 = IFNULL(Remark2, '')
     WHERE m.RowID = vID;
END //

CREATE PROCEDURE FA_spAssetMove_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE FROM FA_tblAssetMove WHERE FA_tblAssetMove.RowID = RowID;
END //

CREATE PROCEDURE FA_spAssetPause_Get(IN CardID VARCHAR(20))
BEGIN
    SELECT p.RowID, p.CardID, p.PeriodID1, p.PeriodID2, p.Remark1, p.Remark2
      FROM FA_tblAssetPause p WHERE p.CardID = CardID ORDER BY p.PeriodID1;
END //

-- An empty RowID adds the pause; another changes it.
CREATE PROCEDURE FA_spAssetPause_Save(IN RowID VARCHAR(20), IN CardID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10),
    IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN
        SET vID = FA_fnNewID();
        INSERT INTO FA_tblAssetPause (RowID, CardID, PeriodID1, PeriodID2, CreatorID) VALUES (vID, CardID, PeriodID1, PeriodID2, IFNULL(CreatorID, ''));
    END IF;
    UPDATE FA_tblAssetPause p
       SET p.PeriodID1 = PeriodID1, p.PeriodID2 = PeriodID2, p.Remark1 = IFNULL(Remark1, ''), p.Remark2 = IFNULL(Remark2, '')
     WHERE p.RowID = vID;
END //

CREATE PROCEDURE FA_spAssetPause_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE FROM FA_tblAssetPause WHERE FA_tblAssetPause.RowID = RowID;
END //

-- The other pauses of the card that overlap PeriodID1..PeriodID2 (a row means the new pause is refused).
CREATE PROCEDURE FA_spAssetPause_Chk(IN RowID VARCHAR(20), IN CardID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10))
BEGIN
    SELECT p.RowID, p.PeriodID1, p.PeriodID2
      FROM FA_tblAssetPause p
     WHERE p.CardID = CardID AND p.RowID <> IFNULL(RowID, '') AND p.PeriodID1 <= PeriodID2 AND p.PeriodID2 >= PeriodID1;
END //

-- The cards of an Excel sheet that AP_ImportExcel saved as z<OutputName>_FA_tmpAssetList: an asset code not yet listed gets a new card
-- with the sheet's columns that the list holds; the sheet's cards come back as FA_spAssetList_Find lists them.
CREATE PROCEDURE FA_spAssetList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE tmp VARCHAR(200) DEFAULT CONCAT('z', IFNULL(OutputName, ''), '_FA_tmpAssetList');
    DECLARE cols TEXT;
    SELECT GROUP_CONCAT(CONCAT('s.`', c.COLUMN_NAME, '`')) INTO cols
      FROM information_schema.COLUMNS c
     WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = tmp AND c.COLUMN_NAME NOT IN ('CardID', 'CreatorID', 'CreatedDate')
       AND EXISTS (SELECT 1 FROM information_schema.COLUMNS k
                    WHERE k.TABLE_SCHEMA = DATABASE() AND k.TABLE_NAME = 'FA_tblAssetList' AND k.COLUMN_NAME = c.COLUMN_NAME);
    IF cols IS NULL OR FIND_IN_SET('s.`AssetID`', cols) = 0 THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Bảng Excel không có cột AssetID.';
    END IF;
    SET tmp = REPLACE(tmp, '`', '``');
    SET @FA_sql = CONCAT('INSERT INTO FA_tblAssetList (CardID, ', REPLACE(cols, 's.', ''), ', CreatorID) SELECT FA_fnNewID(), ', cols,
        ', ? FROM `', tmp, '` s WHERE IFNULL(s.AssetID, '''') <> '''' AND NOT EXISTS (SELECT 1 FROM FA_tblAssetList a WHERE a.AssetID = s.AssetID)');
    SET @FA_creator = IFNULL(CreatorID, '');
    PREPARE FA_stmt FROM @FA_sql;
    EXECUTE FA_stmt USING @FA_creator;
    DEALLOCATE PREPARE FA_stmt;
    CALL FA_spAssetList_Find(CreatorID, 'FL', 0, CONCAT('WHERE A.AssetID IN (SELECT s.AssetID FROM `', tmp, '` s)'));
END //

DELIMITER ;

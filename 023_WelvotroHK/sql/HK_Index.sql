-- HK catalogs: target classes, indicators of levels 1-4 with the value lists of level 4, and ranks (HK_clsClass, HK_clsIndex1-4, HK_clsIndex4Val, HK_clsRanList).

CREATE TABLE HK_tblClassList (
    ClassID     VARCHAR(10)  NOT NULL PRIMARY KEY,
    ClassName1  VARCHAR(250) NOT NULL DEFAULT '',
    ClassName2  VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked    BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HK_tblIndex1 (
    Index1ID    VARCHAR(10)  NOT NULL PRIMARY KEY,
    Index1Name1 VARCHAR(250) NOT NULL DEFAULT '',
    Index1Name2 VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked    BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HK_tblIndex2 (
    Index2ID    VARCHAR(10)  NOT NULL PRIMARY KEY,
    Index2Name1 VARCHAR(250) NOT NULL DEFAULT '',
    Index2Name2 VARCHAR(250) NOT NULL DEFAULT '',
    Index1ID    VARCHAR(10)  NOT NULL DEFAULT '',
    IsLocked    BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HK_tblIndex3 (
    Index3ID    VARCHAR(10)  NOT NULL PRIMARY KEY,
    Index3Name1 VARCHAR(250) NOT NULL DEFAULT '',
    Index3Name2 VARCHAR(250) NOT NULL DEFAULT '',
    Index2ID    VARCHAR(10)  NOT NULL DEFAULT '',
    IsLocked    BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HK_tblIndex4 (
    Index4ID    VARCHAR(10)  NOT NULL PRIMARY KEY,
    Index4Name1 VARCHAR(250) NOT NULL DEFAULT '',
    Index4Name2 VARCHAR(250) NOT NULL DEFAULT '',
    Index3ID    VARCHAR(10)  NOT NULL DEFAULT '',
    UMName      VARCHAR(20)  NOT NULL DEFAULT '',
    Periodic    VARCHAR(10)  NOT NULL DEFAULT 'M',
    Trend       VARCHAR(10)  NOT NULL DEFAULT '',
    MultiRule   VARCHAR(10)  NOT NULL DEFAULT '',
    ValueRule   VARCHAR(10)  NOT NULL DEFAULT '',
    ScoreRule   VARCHAR(10)  NOT NULL DEFAULT '',
    Remark      VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked    BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HK_tblIndex4Val (
    ValueID     VARCHAR(10)   NOT NULL PRIMARY KEY,
    ValueName1  VARCHAR(250)  NOT NULL DEFAULT '',
    ValueName2  VARCHAR(250)  NOT NULL DEFAULT '',
    Index4ID    VARCHAR(10)   NOT NULL DEFAULT '',
    ValueX      DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsLocked    BOOLEAN       NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HK_tblRankList (
    RankID      VARCHAR(10)   NOT NULL PRIMARY KEY,
    RankName    VARCHAR(250)  NOT NULL DEFAULT '',
    ClassID     VARCHAR(10)   NOT NULL DEFAULT '',
    Score1      DECIMAL(18,4) NOT NULL DEFAULT 0,
    BonusRate   DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsLocked    BOOLEAN       NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- Runs a catalog query with the caller's filter text appended (the find bar's or a combo's WHERE).
CREATE PROCEDURE HK_spRunWhere(IN Qry TEXT, IN `Where` TEXT, IN OrderBy VARCHAR(200))
BEGIN
    SET @HK_sql = CONCAT(Qry, ' ', CL_fnWhere(`Where`), ' ORDER BY ', OrderBy);
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt;
    DEALLOCATE PREPARE HK_stmt;
END //

CREATE PROCEDURE HK_spClassList_Find(IN `Where` TEXT)
BEGIN
    CALL HK_spRunWhere('SELECT C.* FROM HK_tblClassList C', `Where`, 'C.ClassID');
END //

CREATE PROCEDURE HK_spClassList_Save(IN ClassID VARCHAR(10), IN ClassName1 VARCHAR(250), IN ClassName2 VARCHAR(250), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO HK_tblClassList (ClassID, ClassName1, ClassName2, IsLocked, CreatorID)
    VALUES (ClassID, IFNULL(ClassName1, ''), IFNULL(ClassName2, ''), IFNULL(IsLocked, 0), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE ClassName1 = VALUES(ClassName1), ClassName2 = VALUES(ClassName2), IsLocked = VALUES(IsLocked);
END //

CREATE PROCEDURE HK_spClassList_Del(IN MenuID VARCHAR(10), IN ClassID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    DELETE c FROM HK_tblClassList c WHERE c.ClassID = ClassID;
END //

CREATE PROCEDURE HK_spClassList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HK_spImport('HK_tblClassList', 'ClassID', CreatorID, OutputName);
END //

-- Adds the rows of the sheet that AP_ImportExcel saved as z<OutputName>_HK_tmp<X> to HK_tbl<X> (the columns both have),
-- keeping the rows already there; returns the sheet's rows.
CREATE PROCEDURE HK_spImport(IN TblName VARCHAR(64), IN KeyName VARCHAR(64), IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE tmp VARCHAR(200) DEFAULT CONCAT('z', OutputName, '_', REPLACE(TblName, 'HK_tbl', 'HK_tmp'));
    DECLARE cols TEXT;
    SELECT GROUP_CONCAT(CONCAT('`', c.COLUMN_NAME, '`')) INTO cols
      FROM information_schema.COLUMNS c
     WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = tmp AND c.COLUMN_NAME NOT IN ('CreatorID', 'CreatedDate')
       AND EXISTS (SELECT 1 FROM information_schema.COLUMNS k
                    WHERE k.TABLE_SCHEMA = DATABASE() AND k.TABLE_NAME = TblName AND k.COLUMN_NAME = c.COLUMN_NAME);
    IF cols IS NULL THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Bảng Excel không có cột nào khớp với danh mục.';
    END IF;
    SET @HK_sql = CONCAT('INSERT IGNORE INTO ', TblName, ' (', cols, ', CreatorID) SELECT ', cols, ', ? FROM `', tmp, '`');
    SET @HK_creator = IFNULL(CreatorID, '');
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt USING @HK_creator;
    DEALLOCATE PREPARE HK_stmt;
    SET @HK_sql = CONCAT('SELECT t.* FROM ', TblName, ' t WHERE t.`', KeyName, '` IN (SELECT s.`', KeyName, '` FROM `', tmp, '` s) ORDER BY t.`', KeyName, '`');
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt;
    DEALLOCATE PREPARE HK_stmt;
END //

CREATE PROCEDURE HK_spIndex1_Find(IN `Where` TEXT)
BEGIN
    CALL HK_spRunWhere('SELECT I1.* FROM HK_tblIndex1 I1', `Where`, 'I1.Index1ID');
END //

CREATE PROCEDURE HK_spIndex1_Save(IN Index1ID VARCHAR(10), IN Index1Name1 VARCHAR(250), IN Index1Name2 VARCHAR(250), IN IsLocked BOOLEAN,
                                  IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10))
BEGIN
    INSERT INTO HK_tblIndex1 (Index1ID, Index1Name1, Index1Name2, IsLocked, CreatorID)
    VALUES (Index1ID, IFNULL(Index1Name1, ''), IFNULL(Index1Name2, ''), IFNULL(IsLocked, 0), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE Index1Name1 = VALUES(Index1Name1), Index1Name2 = VALUES(Index1Name2), IsLocked = VALUES(IsLocked);
END //

-- A level that still has indicators under it is kept.
CREATE PROCEDURE HK_spIndex1_Del(IN MenuID VARCHAR(10), IN Index1ID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    IF EXISTS (SELECT 1 FROM HK_tblIndex2 c WHERE c.Index1ID = Index1ID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Chỉ tiêu đang được sử dụng.';
    END IF;
    DELETE i FROM HK_tblIndex1 i WHERE i.Index1ID = Index1ID;
END //

CREATE PROCEDURE HK_spIndex1_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HK_spImport('HK_tblIndex1', 'Index1ID', CreatorID, OutputName);
END //

CREATE PROCEDURE HK_spIndex2_Find(IN `Where` TEXT)
BEGIN
    CALL HK_spRunWhere('SELECT I2.*, IFNULL(I1.Index1Name1, '''') AS Index1Name1 FROM HK_tblIndex2 I2 LEFT JOIN HK_tblIndex1 I1 ON I1.Index1ID = I2.Index1ID',
                       `Where`, 'I2.Index2ID');
END //

CREATE PROCEDURE HK_spIndex2_Save(IN Index2ID VARCHAR(10), IN Index2Name1 VARCHAR(250), IN Index2Name2 VARCHAR(250), IN Index1ID VARCHAR(10),
                                  IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10))
BEGIN
    INSERT INTO HK_tblIndex2 (Index2ID, Index2Name1, Index2Name2, Index1ID, IsLocked, CreatorID)
    VALUES (Index2ID, IFNULL(Index2Name1, ''), IFNULL(Index2Name2, ''), IFNULL(Index1ID, ''), IFNULL(IsLocked, 0), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE Index2Name1 = VALUES(Index2Name1), Index2Name2 = VALUES(Index2Name2), Index1ID = VALUES(Index1ID), IsLocked = VALUES(IsLocked);
END //

CREATE PROCEDURE HK_spIndex2_Del(IN MenuID VARCHAR(10), IN Index2ID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    IF EXISTS (SELECT 1 FROM HK_tblIndex3 c WHERE c.Index2ID = Index2ID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Chỉ tiêu đang được sử dụng.';
    END IF;
    DELETE i FROM HK_tblIndex2 i WHERE i.Index2ID = Index2ID;
END //

CREATE PROCEDURE HK_spIndex2_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HK_spImport('HK_tblIndex2', 'Index2ID', CreatorID, OutputName);
END //

CREATE PROCEDURE HK_spIndex3_Find(IN `Where` TEXT)
BEGIN
    CALL HK_spRunWhere('SELECT I3.*, IFNULL(I2.Index2Name1, '''') AS Index2Name1 FROM HK_tblIndex3 I3 LEFT JOIN HK_tblIndex2 I2 ON I2.Index2ID = I3.Index2ID',
                       `Where`, 'I3.Index3ID');
END //

CREATE PROCEDURE HK_spIndex3_Save(IN Index3ID VARCHAR(10), IN Index3Name1 VARCHAR(250), IN Index3Name2 VARCHAR(250), IN Index2ID VARCHAR(10),
                                  IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10))
BEGIN
    INSERT INTO HK_tblIndex3 (Index3ID, Index3Name1, Index3Name2, Index2ID, IsLocked, CreatorID)
    VALUES (Index3ID, IFNULL(Index3Name1, ''), IFNULL(Index3Name2, ''), IFNULL(Index2ID, ''), IFNULL(IsLocked, 0), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE Index3Name1 = VALUES(Index3Name1), Index3Name2 = VALUES(Index3Name2), Index2ID = VALUES(Index2ID), IsLocked = VALUES(IsLocked);
END //

CREATE PROCEDURE HK_spIndex3_Del(IN MenuID VARCHAR(10), IN Index3ID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    IF EXISTS (SELECT 1 FROM HK_tblIndex4 c WHERE c.Index3ID = Index3ID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Chỉ tiêu đang được sử dụng.';
    END IF;
    DELETE i FROM HK_tblIndex3 i WHERE i.Index3ID = Index3ID;
END //

CREATE PROCEDURE HK_spIndex3_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HK_spImport('HK_tblIndex3', 'Index3ID', CreatorID, OutputName);
END //

CREATE PROCEDURE HK_spIndex4_Find(IN `Where` TEXT)
BEGIN
    CALL HK_spRunWhere('SELECT I4.*, IFNULL(I3.Index3Name1, '''') AS Index3Name1 FROM HK_tblIndex4 I4 LEFT JOIN HK_tblIndex3 I3 ON I3.Index3ID = I4.Index3ID',
                       `Where`, 'I4.Index4ID');
END //

CREATE PROCEDURE HK_spIndex4_Save(IN Index4ID VARCHAR(10), IN Index4Name1 VARCHAR(250), IN Index4Name2 VARCHAR(250), IN Index3ID VARCHAR(10),
                                  IN UMName VARCHAR(20), IN Periodic VARCHAR(10), IN Trend VARCHAR(10), IN MultiRule VARCHAR(10),
                                  IN ValueRule VARCHAR(10), IN ScoreRule VARCHAR(10), IN Remark VARCHAR(250), IN IsLocked BOOLEAN,
                                  IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10))
BEGIN
    INSERT INTO HK_tblIndex4 (Index4ID, Index4Name1, Index4Name2, Index3ID, UMName, Periodic, Trend, MultiRule, ValueRule, ScoreRule, Remark, IsLocked, CreatorID)
    VALUES (Index4ID, IFNULL(Index4Name1, ''), IFNULL(Index4Name2, ''), IFNULL(Index3ID, ''), IFNULL(UMName, ''), IFNULL(Periodic, 'M'),
            IFNULL(Trend, ''), IFNULL(MultiRule, ''), IFNULL(ValueRule, ''), IFNULL(ScoreRule, ''), IFNULL(Remark, ''), IFNULL(IsLocked, 0), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE Index4Name1 = VALUES(Index4Name1), Index4Name2 = VALUES(Index4Name2), Index3ID = VALUES(Index3ID),
        UMName = VALUES(UMName), Periodic = VALUES(Periodic), Trend = VALUES(Trend), MultiRule = VALUES(MultiRule),
        ValueRule = VALUES(ValueRule), ScoreRule = VALUES(ScoreRule), Remark = VALUES(Remark), IsLocked = VALUES(IsLocked);
END //

CREATE PROCEDURE HK_spIndex4_Del(IN MenuID VARCHAR(10), IN Index4ID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    DELETE v FROM HK_tblIndex4Val v WHERE v.Index4ID = Index4ID;
    DELETE i FROM HK_tblIndex4 i WHERE i.Index4ID = Index4ID;
END //

CREATE PROCEDURE HK_spIndex4_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HK_spImport('HK_tblIndex4', 'Index4ID', CreatorID, OutputName);
END //

-- The indicator list for the HKI4 report, with each level's name.
CREATE PROCEDURE HK_prtIndex4(IN OutputName VARCHAR(100))
BEGIN
    SET @HK_sql = CONCAT('CREATE OR REPLACE TABLE `z', REPLACE(OutputName, '`', ''), '_HK_prtIndex4` AS ',
        'SELECT I4.*, IFNULL(I3.Index3Name1, '''') AS Index3Name1, IFNULL(I2.Index2ID, '''') AS Index2ID, IFNULL(I2.Index2Name1, '''') AS Index2Name1, ',
        'IFNULL(I1.Index1ID, '''') AS Index1ID, IFNULL(I1.Index1Name1, '''') AS Index1Name1 FROM HK_tblIndex4 I4 ',
        'LEFT JOIN HK_tblIndex3 I3 ON I3.Index3ID = I4.Index3ID LEFT JOIN HK_tblIndex2 I2 ON I2.Index2ID = I3.Index2ID ',
        'LEFT JOIN HK_tblIndex1 I1 ON I1.Index1ID = I2.Index1ID');
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt;
    DEALLOCATE PREPARE HK_stmt;
END //

CREATE PROCEDURE HK_spIndex4Val_Get(IN Index4ID VARCHAR(10))
BEGIN
    SELECT v.* FROM HK_tblIndex4Val v WHERE v.Index4ID = Index4ID ORDER BY v.ValueID;
END //

CREATE PROCEDURE HK_spIndex4Val_Save(IN ValueID VARCHAR(10), IN ValueName1 VARCHAR(250), IN ValueName2 VARCHAR(250), IN Index4ID VARCHAR(10),
                                     IN ValueX DECIMAL(18,4), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO HK_tblIndex4Val (ValueID, ValueName1, ValueName2, Index4ID, ValueX, IsLocked, CreatorID)
    VALUES (ValueID, IFNULL(ValueName1, ''), IFNULL(ValueName2, ''), IFNULL(Index4ID, ''), IFNULL(ValueX, 0), IFNULL(IsLocked, 0), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE ValueName1 = VALUES(ValueName1), ValueName2 = VALUES(ValueName2), Index4ID = VALUES(Index4ID),
        ValueX = VALUES(ValueX), IsLocked = VALUES(IsLocked);
END //

CREATE PROCEDURE HK_spIndex4Val_Del(IN MenuID VARCHAR(10), IN ValueID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    DELETE v FROM HK_tblIndex4Val v WHERE v.ValueID = ValueID;
END //

CREATE PROCEDURE HK_spIndex4Val_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HK_spImport('HK_tblIndex4Val', 'ValueID', CreatorID, OutputName);
END //

CREATE PROCEDURE HK_spRankList_Find(IN `Where` TEXT)
BEGIN
    CALL HK_spRunWhere('SELECT R.*, IFNULL(C.ClassName1, '''') AS ClassName1 FROM HK_tblRankList R LEFT JOIN HK_tblClassList C ON C.ClassID = R.ClassID',
                       `Where`, 'R.ClassID, R.Score1');
END //

CREATE PROCEDURE HK_spRanking_Find(IN `Where` TEXT)
BEGIN
    CALL HK_spRunWhere('SELECT R.RankID, R.RankName, R.ClassID, R.Score1, R.BonusRate, R.IsLocked FROM HK_tblRankList R', `Where`, 'R.RankID');
END //

CREATE PROCEDURE HK_spRankList_Save(IN ClassID VARCHAR(10), IN RankID VARCHAR(10), IN RankName VARCHAR(250), IN Score1 DECIMAL(18,4),
                                    IN BonusRate DECIMAL(18,4), IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10))
BEGIN
    INSERT INTO HK_tblRankList (RankID, RankName, ClassID, Score1, BonusRate, CreatorID)
    VALUES (RankID, IFNULL(RankName, ''), IFNULL(ClassID, ''), IFNULL(Score1, 0), IFNULL(BonusRate, 0), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE RankName = VALUES(RankName), ClassID = VALUES(ClassID), Score1 = VALUES(Score1), BonusRate = VALUES(BonusRate);
END //

CREATE PROCEDURE HK_spRankList_Del(IN RankID VARCHAR(10), IN MenuID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    DELETE r FROM HK_tblRankList r WHERE r.RankID = RankID;
END //

DELIMITER ;

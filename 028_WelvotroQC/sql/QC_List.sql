-- QC catalogs (QC_clsErrorLevel/ErrorGrp/ErrorList/QCMode/Standard and their combos): defect levels, groups, codes, check kinds, standards.

CREATE TABLE QC_tblErrorLevel (
    ErrorLevelID    VARCHAR(50)  NOT NULL PRIMARY KEY,
    ErrorLevelName1 VARCHAR(250) NOT NULL DEFAULT '',
    ErrorLevelName2 VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked        BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID       VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate     DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE QC_tblErrorGrp (
    ErrorGrpID    VARCHAR(50)  NOT NULL PRIMARY KEY,
    ErrorGrpName1 VARCHAR(250) NOT NULL DEFAULT '',
    ErrorGrpName2 VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked      BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID     VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate   DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE QC_tblErrorList (
    ErrorID      VARCHAR(50)  NOT NULL PRIMARY KEY,
    ErrorName1   VARCHAR(250) NOT NULL DEFAULT '',
    ErrorName2   VARCHAR(250) NOT NULL DEFAULT '',
    ErrorGrpID   VARCHAR(50)  NOT NULL DEFAULT '',
    ErrorLevelID VARCHAR(50)  NOT NULL DEFAULT '',
    IsLocked     BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID    VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate  DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE QC_tblQCMode (
    QCModeID    VARCHAR(50)  NOT NULL PRIMARY KEY,
    QCModeName1 VARCHAR(250) NOT NULL DEFAULT '',
    QCModeName2 VARCHAR(250) NOT NULL DEFAULT '',
    IsErrRatio  BOOLEAN      NOT NULL DEFAULT 0,
    IsErrDebt   BOOLEAN      NOT NULL DEFAULT 0,
    IsLocked    BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE QC_tblStandard (
    StandardID    VARCHAR(50)  NOT NULL PRIMARY KEY,
    StandardName1 VARCHAR(250) NOT NULL DEFAULT '',
    StandardName2 VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked      BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID     VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate   DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- Lines staged by a save carry its SessionID and an empty StandardID until the header save takes them.
CREATE TABLE QC_tblStandardDetail (
    RowID      INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    StandardID VARCHAR(50)   NOT NULL DEFAULT '',
    SessionID  VARCHAR(20)   NOT NULL DEFAULT '',
    Target     VARCHAR(250)  NOT NULL DEFAULT '',
    Method     VARCHAR(250)  NOT NULL DEFAULT '',
    Standard   VARCHAR(250)  NOT NULL DEFAULT '',
    Margin     VARCHAR(250)  NOT NULL DEFAULT '',
    Frequency  VARCHAR(250)  NOT NULL DEFAULT '',
    SamplePer  DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (StandardID),
    KEY (SessionID)
);

DELIMITER //

-- Adds the rows of the sheet that AP_ImportExcel saved as z<OutputName>_QC_tmp<X> (the columns it shares with QC_tbl<X>)
-- to QC_tbl<X>, keeping the rows already there; returns those rows.
CREATE PROCEDURE QC_spImport(IN TblName VARCHAR(64), IN KeyName VARCHAR(64), IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE tmp VARCHAR(200) DEFAULT CONCAT('z', IFNULL(OutputName, ''), '_', REPLACE(TblName, 'QC_tbl', 'QC_tmp'));
    DECLARE cols TEXT;
    SELECT GROUP_CONCAT(CONCAT('`', c.COLUMN_NAME, '`')) INTO cols
      FROM information_schema.COLUMNS c
     WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = tmp AND c.COLUMN_NAME NOT IN ('CreatorID', 'CreatedDate')
       AND EXISTS (SELECT 1 FROM information_schema.COLUMNS k
                    WHERE k.TABLE_SCHEMA = DATABASE() AND k.TABLE_NAME = TblName AND k.COLUMN_NAME = c.COLUMN_NAME);
    IF cols IS NULL THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Bảng Excel không có cột nào khớp với danh mục.';
    END IF;
    SET @QC_sql = CONCAT('INSERT IGNORE INTO ', TblName, ' (', cols, ', CreatorID) SELECT ', cols, ', ? FROM `', REPLACE(tmp, '`', '``'), '`');
    SET @QC_creator = IFNULL(CreatorID, '');
    PREPARE QC_stmt FROM @QC_sql;
    EXECUTE QC_stmt USING @QC_creator;
    DEALLOCATE PREPARE QC_stmt;
    SET @QC_sql = CONCAT('SELECT t.* FROM ', TblName, ' t WHERE t.`', KeyName, '` IN (SELECT s.`', KeyName, '` FROM `', REPLACE(tmp, '`', '``'),
                         '` s) ORDER BY t.`', KeyName, '`');
    PREPARE QC_stmt FROM @QC_sql;
    EXECUTE QC_stmt;
    DEALLOCATE PREPARE QC_stmt;
END //

CREATE PROCEDURE QC_spErrorLevel_Find(IN `Where` TEXT)
BEGIN
    SET @QC_sql = CONCAT('SELECT Q.* FROM (SELECT t.ErrorLevelID, t.ErrorLevelName1, t.ErrorLevelName2, t.IsLocked, t.CreatorID, t.CreatedDate ',
                         'FROM QC_tblErrorLevel t) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.ErrorLevelID');
    PREPARE QC_stmt FROM @QC_sql;
    EXECUTE QC_stmt;
    DEALLOCATE PREPARE QC_stmt;
END //

-- iSave 2 adds the code; any other value changes it.
CREATE PROCEDURE QC_spErrorLevel_Save(IN ErrorLevelID VARCHAR(50), IN ErrorLevelName1 VARCHAR(250), IN ErrorLevelName2 VARCHAR(250),
    IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10))
BEGIN
    IF iSave = 2 THEN
        INSERT INTO QC_tblErrorLevel (ErrorLevelID, CreatorID) VALUES (ErrorLevelID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE QC_tblErrorLevel t
       SET t.ErrorLevelName1 = IFNULL(ErrorLevelName1, ''), t.ErrorLevelName2 = IFNULL(ErrorLevelName2, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ErrorLevelID = ErrorLevelID;
END //

CREATE PROCEDURE QC_spErrorLevel_Del(IN MenuID VARCHAR(10), IN ErrorLevelID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM QC_tblErrorList u WHERE u.ErrorLevelID = ErrorLevelID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM QC_tblErrorLevel t WHERE t.ErrorLevelID = ErrorLevelID;
END //

CREATE PROCEDURE QC_spErrorLevel_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL QC_spImport('QC_tblErrorLevel', 'ErrorLevelID', CreatorID, OutputName);
END //

CREATE PROCEDURE QC_spErrorGrp_Find(IN `Where` TEXT)
BEGIN
    SET @QC_sql = CONCAT('SELECT Q.* FROM (SELECT t.ErrorGrpID, t.ErrorGrpName1, t.ErrorGrpName2, t.IsLocked, t.CreatorID, t.CreatedDate ',
                         'FROM QC_tblErrorGrp t) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.ErrorGrpID');
    PREPARE QC_stmt FROM @QC_sql;
    EXECUTE QC_stmt;
    DEALLOCATE PREPARE QC_stmt;
END //

CREATE PROCEDURE QC_spErrorGrp_Save(IN ErrorGrpID VARCHAR(50), IN ErrorGrpName1 VARCHAR(250), IN ErrorGrpName2 VARCHAR(250),
    IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10))
BEGIN
    IF iSave = 2 THEN
        INSERT INTO QC_tblErrorGrp (ErrorGrpID, CreatorID) VALUES (ErrorGrpID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE QC_tblErrorGrp t
       SET t.ErrorGrpName1 = IFNULL(ErrorGrpName1, ''), t.ErrorGrpName2 = IFNULL(ErrorGrpName2, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ErrorGrpID = ErrorGrpID;
END //

CREATE PROCEDURE QC_spErrorGrp_Del(IN MenuID VARCHAR(10), IN ErrorGrpID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM QC_tblErrorList u WHERE u.ErrorGrpID = ErrorGrpID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM QC_tblErrorGrp t WHERE t.ErrorGrpID = ErrorGrpID;
END //

CREATE PROCEDURE QC_spErrorGrp_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL QC_spImport('QC_tblErrorGrp', 'ErrorGrpID', CreatorID, OutputName);
END //

CREATE PROCEDURE QC_spErrorList_Find(IN `Where` TEXT)
BEGIN
    SET @QC_sql = CONCAT('SELECT Q.* FROM (SELECT t.ErrorID, t.ErrorName1, t.ErrorName2, t.ErrorGrpID, IFNULL(g.ErrorGrpName1, '''') AS ErrorGrpName1, ',
                         't.ErrorLevelID, IFNULL(l.ErrorLevelName1, '''') AS ErrorLevelName1, t.IsLocked, t.CreatorID, t.CreatedDate ',
                         'FROM QC_tblErrorList t LEFT JOIN QC_tblErrorGrp g ON g.ErrorGrpID = t.ErrorGrpID ',
                         'LEFT JOIN QC_tblErrorLevel l ON l.ErrorLevelID = t.ErrorLevelID) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.ErrorID');
    PREPARE QC_stmt FROM @QC_sql;
    EXECUTE QC_stmt;
    DEALLOCATE PREPARE QC_stmt;
END //

CREATE PROCEDURE QC_spErrorList_Save(IN ErrorID VARCHAR(50), IN ErrorName1 VARCHAR(250), IN ErrorName2 VARCHAR(250), IN ErrorGrpID VARCHAR(50),
    IN ErrorLevelID VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10))
BEGIN
    IF iSave = 2 THEN
        INSERT INTO QC_tblErrorList (ErrorID, CreatorID) VALUES (ErrorID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE QC_tblErrorList t
       SET t.ErrorName1 = IFNULL(ErrorName1, ''), t.ErrorName2 = IFNULL(ErrorName2, ''), t.ErrorGrpID = IFNULL(ErrorGrpID, ''),
           t.ErrorLevelID = IFNULL(ErrorLevelID, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ErrorID = ErrorID;
END //

CREATE PROCEDURE QC_spErrorList_Del(IN MenuID VARCHAR(10), IN ErrorID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM QC_tblCheckDetail u WHERE u.ErrorID = ErrorID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM QC_tblErrorList t WHERE t.ErrorID = ErrorID;
END //

CREATE PROCEDURE QC_spErrorList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL QC_spImport('QC_tblErrorList', 'ErrorID', CreatorID, OutputName);
END //

CREATE PROCEDURE QC_spQCMode_Find(IN `Where` TEXT)
BEGIN
    SET @QC_sql = CONCAT('SELECT Q.* FROM (SELECT t.QCModeID, t.QCModeName1, t.QCModeName2, t.IsErrRatio, t.IsErrDebt, t.IsLocked, ',
                         't.CreatorID, t.CreatedDate FROM QC_tblQCMode t) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.QCModeID');
    PREPARE QC_stmt FROM @QC_sql;
    EXECUTE QC_stmt;
    DEALLOCATE PREPARE QC_stmt;
END //

CREATE PROCEDURE QC_spQCMode_Save(IN QCModeID VARCHAR(50), IN QCModeName1 VARCHAR(250), IN QCModeName2 VARCHAR(250), IN IsErrRatio BOOLEAN,
    IN IsErrDebt BOOLEAN, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10))
BEGIN
    IF iSave = 2 THEN
        INSERT INTO QC_tblQCMode (QCModeID, CreatorID) VALUES (QCModeID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE QC_tblQCMode t
       SET t.QCModeName1 = IFNULL(QCModeName1, ''), t.QCModeName2 = IFNULL(QCModeName2, ''), t.IsErrRatio = IFNULL(IsErrRatio, 0),
           t.IsErrDebt = IFNULL(IsErrDebt, 0), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.QCModeID = QCModeID;
END //

CREATE PROCEDURE QC_spQCMode_Del(IN MenuID VARCHAR(10), IN QCModeID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM QC_tblCheck u WHERE u.QCModeID = QCModeID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM QC_tblQCMode t WHERE t.QCModeID = QCModeID;
END //

CREATE PROCEDURE QC_spQCMode_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL QC_spImport('QC_tblQCMode', 'QCModeID', CreatorID, OutputName);
END //

-- MRowID is the standard's code under the name that QC_clsStandard.ListEdit filters on.
CREATE PROCEDURE QC_spStandard_Find(IN `Where` TEXT)
BEGIN
    SET @QC_sql = CONCAT('SELECT Q.* FROM (SELECT t.StandardID AS MRowID, t.StandardID, t.StandardName1, t.StandardName2, t.IsLocked, ',
                         't.CreatorID, t.CreatedDate FROM QC_tblStandard t) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.StandardID');
    PREPARE QC_stmt FROM @QC_sql;
    EXECUTE QC_stmt;
    DEALLOCATE PREPARE QC_stmt;
END //

-- Saves the header and puts the lines staged under SessionID in place of its old ones.
CREATE PROCEDURE QC_spStandard_Save(IN StandardID VARCHAR(50), IN StandardName1 VARCHAR(250), IN StandardName2 VARCHAR(250),
    IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    IF iSave = 2 THEN
        INSERT INTO QC_tblStandard (StandardID, CreatorID) VALUES (StandardID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE QC_tblStandard t
       SET t.StandardName1 = IFNULL(StandardName1, ''), t.StandardName2 = IFNULL(StandardName2, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.StandardID = StandardID;
    DELETE d FROM QC_tblStandardDetail d WHERE d.StandardID = StandardID;
    UPDATE QC_tblStandardDetail d SET d.StandardID = StandardID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.StandardID = '';
END //

CREATE PROCEDURE QC_spStandard_Del(IN MenuID VARCHAR(10), IN StandardID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM QC_tblCheck u WHERE u.StandardID = StandardID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE d FROM QC_tblStandardDetail d WHERE d.StandardID = StandardID;
    DELETE t FROM QC_tblStandard t WHERE t.StandardID = StandardID;
END //

-- IsTemp 1 reads the lines staged under the session StandardID names.
CREATE PROCEDURE QC_spStandardDetail_Load(IN StandardID VARCHAR(50), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.Target, d.Method, d.Standard, d.Margin, d.Frequency, d.SamplePer
      FROM QC_tblStandardDetail d
     WHERE (IFNULL(IsTemp, 0) = 0 AND d.StandardID = StandardID AND d.StandardID <> '')
        OR (IFNULL(IsTemp, 0) = 1 AND d.SessionID = StandardID AND d.StandardID = '')
     ORDER BY d.RowID;
END //

CREATE PROCEDURE QC_spStandardDetail_Save(IN SessionID VARCHAR(20), IN Target VARCHAR(250), IN Method VARCHAR(250), IN Standard VARCHAR(250),
    IN Margin VARCHAR(250), IN Frequency VARCHAR(250), IN SamplePer DECIMAL(18,4))
BEGIN
    INSERT INTO QC_tblStandardDetail (SessionID, Target, Method, Standard, Margin, Frequency, SamplePer)
    VALUES (SessionID, IFNULL(Target, ''), IFNULL(Method, ''), IFNULL(Standard, ''), IFNULL(Margin, ''), IFNULL(Frequency, ''), IFNULL(SamplePer, 0));
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_QC_tmpStandardDetail.
CREATE PROCEDURE QC_spStandardDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @QC_sql = CONCAT('SELECT 0 AS RowID, IFNULL(s.Target, '''') AS Target, IFNULL(s.Method, '''') AS Method, IFNULL(s.Standard, '''') AS Standard, ',
                         'IFNULL(s.Margin, '''') AS Margin, IFNULL(s.Frequency, '''') AS Frequency, IFNULL(s.SamplePer, 0) AS SamplePer FROM `',
                         REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_QC_tmpStandardDetail'), '`', '``'), '` s');
    PREPARE QC_stmt FROM @QC_sql;
    EXECUTE QC_stmt;
    DEALLOCATE PREPARE QC_stmt;
END //

DELIMITER ;

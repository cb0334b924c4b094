-- Production: progress, stages, steps, versions, packs and scraps.

CREATE TABLE CL_tblPMProgr (
    ProgrID        VARCHAR(50) NOT NULL PRIMARY KEY,
    ProgrName1     VARCHAR(250) NOT NULL DEFAULT '',
    ProgrName2     VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblPMStage (
    StageID        VARCHAR(50) NOT NULL PRIMARY KEY,
    StageName1     VARCHAR(250) NOT NULL DEFAULT '',
    StageName2     VARCHAR(250) NOT NULL DEFAULT '',
    iStage         TINYINT UNSIGNED NOT NULL DEFAULT 0,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblPMStep (
    StepID         VARCHAR(50) NOT NULL PRIMARY KEY,
    StageID        VARCHAR(50) NOT NULL DEFAULT '',
    StepName1      VARCHAR(250) NOT NULL DEFAULT '',
    StepName2      VARCHAR(250) NOT NULL DEFAULT '',
    UMID           VARCHAR(50) NOT NULL DEFAULT '',
    CheckText      VARCHAR(500) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblPMVer (
    VerID          VARCHAR(50) NOT NULL PRIMARY KEY,
    VerName1       VARCHAR(250) NOT NULL DEFAULT '',
    VerName2       VARCHAR(250) NOT NULL DEFAULT '',
    IsDefault      BOOLEAN NOT NULL DEFAULT 0,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblPMpack (
    PackID         VARCHAR(50) NOT NULL PRIMARY KEY,
    PackName1      VARCHAR(250) NOT NULL DEFAULT '',
    PackName2      VARCHAR(250) NOT NULL DEFAULT '',
    TagsName       VARCHAR(250) NOT NULL DEFAULT '',
    WeightKG       DECIMAL(18,4) NOT NULL DEFAULT 0,
    MaxQty         DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsExclude      BOOLEAN NOT NULL DEFAULT 0,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblPMscrap (
    ScrapID        VARCHAR(50) NOT NULL PRIMARY KEY,
    ScrapName1     VARCHAR(250) NOT NULL DEFAULT '',
    ScrapName2     VARCHAR(250) NOT NULL DEFAULT '',
    StageID        VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE PROCEDURE CL_spPMProgr_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblPMProgr t) q ', CL_fnWhere(`Where`), ' ORDER BY q.ProgrID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spPMProgr_Save(IN ProgrID VARCHAR(50), IN ProgrName1 VARCHAR(250), IN ProgrName2 VARCHAR(250), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblPMProgr x WHERE x.ProgrID = ProgrID) THEN
        INSERT INTO CL_tblPMProgr (ProgrID, CreatorID) VALUES (ProgrID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblPMProgr t
       SET t.ProgrName1 = IFNULL(ProgrName1, ''), t.ProgrName2 = IFNULL(ProgrName2, ''),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ProgrID = ProgrID;
END //

CREATE PROCEDURE CL_spPMProgr_Del(IN ProgrID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblPMProgr t WHERE t.ProgrID = ProgrID;
END //

CREATE PROCEDURE CL_spPMProgr_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblPMProgr', 'ProgrID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spPMStage_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblPMStage t) q ', CL_fnWhere(`Where`), ' ORDER BY q.StageID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spPMStage_Save(IN StageID VARCHAR(50), IN StageName1 VARCHAR(250), IN StageName2 VARCHAR(250), IN iStage TINYINT UNSIGNED, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblPMStage x WHERE x.StageID = StageID) THEN
        INSERT INTO CL_tblPMStage (StageID, CreatorID) VALUES (StageID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblPMStage t
       SET t.StageName1 = IFNULL(StageName1, ''), t.StageName2 = IFNULL(StageName2, ''), t.iStage = IFNULL(iStage, 0),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.StageID = StageID;
END //

CREATE PROCEDURE CL_spPMStage_Del(IN StageID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblPMStep u WHERE u.StageID = StageID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblItemList u WHERE u.StageID = StageID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblPMStage t WHERE t.StageID = StageID;
END //

CREATE PROCEDURE CL_spPMStage_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblPMStage', 'StageID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spPMStep_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblPMStep t) q ', CL_fnWhere(`Where`), ' ORDER BY q.StepID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spPMStep_Save(IN StepID VARCHAR(50), IN StageID VARCHAR(50), IN StepName1 VARCHAR(250), IN StepName2 VARCHAR(250), IN UMID VARCHAR(50), IN CheckText VARCHAR(500), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblPMStep x WHERE x.StepID = StepID) THEN
        INSERT INTO CL_tblPMStep (StepID, CreatorID) VALUES (StepID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblPMStep t
       SET t.StageID = IFNULL(StageID, ''), t.StepName1 = IFNULL(StepName1, ''), t.StepName2 = IFNULL(StepName2, ''),
           t.UMID = IFNULL(UMID, ''), t.CheckText = IFNULL(CheckText, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.StepID = StepID;
END //

CREATE PROCEDURE CL_spPMStep_Del(IN StepID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblPMStep t WHERE t.StepID = StepID;
END //

CREATE PROCEDURE CL_spPMStep_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblPMStep', 'StepID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spPMVer_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblPMVer t) q ', CL_fnWhere(`Where`), ' ORDER BY q.VerID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spPMVer_Save(IN VerID VARCHAR(50), IN VerName1 VARCHAR(250), IN VerName2 VARCHAR(250), IN IsDefault BOOLEAN, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblPMVer x WHERE x.VerID = VerID) THEN
        INSERT INTO CL_tblPMVer (VerID, CreatorID) VALUES (VerID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblPMVer t
       SET t.VerName1 = IFNULL(VerName1, ''), t.VerName2 = IFNULL(VerName2, ''), t.IsDefault = IFNULL(IsDefault, 0),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.VerID = VerID;
END //

CREATE PROCEDURE CL_spPMVer_Del(IN VerID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblPMVer t WHERE t.VerID = VerID;
END //

CREATE PROCEDURE CL_spPMVer_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblPMVer', 'VerID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spPMpack_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblPMpack t) q ', CL_fnWhere(`Where`), ' ORDER BY q.PackID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spPMpack_Save(IN PackID VARCHAR(50), IN PackName1 VARCHAR(250), IN PackName2 VARCHAR(250), IN TagsName VARCHAR(250), IN WeightKG DECIMAL(18,4), IN MaxQty DECIMAL(18,4), IN IsExclude BOOLEAN, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblPMpack x WHERE x.PackID = PackID) THEN
        INSERT INTO CL_tblPMpack (PackID, CreatorID) VALUES (PackID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblPMpack t
       SET t.PackName1 = IFNULL(PackName1, ''), t.PackName2 = IFNULL(PackName2, ''), t.TagsName = IFNULL(TagsName, ''),
           t.WeightKG = IFNULL(WeightKG, 0), t.MaxQty = IFNULL(MaxQty, 0), t.IsExclude = IFNULL(IsExclude, 0),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.PackID = PackID;
END //

CREATE PROCEDURE CL_spPMpack_Del(IN PackID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblPMpack t WHERE t.PackID = PackID;
END //

CREATE PROCEDURE CL_spPMpack_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblPMpack', 'PackID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spPMscrap_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblPMscrap t) q ', CL_fnWhere(`Where`), ' ORDER BY q.ScrapID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spPMscrap_Save(IN ScrapID VARCHAR(50), IN ScrapName1 VARCHAR(250), IN ScrapName2 VARCHAR(250), IN StageID VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblPMscrap x WHERE x.ScrapID = ScrapID) THEN
        INSERT INTO CL_tblPMscrap (ScrapID, CreatorID) VALUES (ScrapID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblPMscrap t
       SET t.ScrapName1 = IFNULL(ScrapName1, ''), t.ScrapName2 = IFNULL(ScrapName2, ''),
           t.StageID = IFNULL(StageID, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ScrapID = ScrapID;
END //

CREATE PROCEDURE CL_spPMscrap_Del(IN ScrapID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblPMscrap t WHERE t.ScrapID = ScrapID;
END //

CREATE PROCEDURE CL_spPMscrap_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblPMscrap', 'ScrapID', CreatorID, OutputName);
END //

DELIMITER ;

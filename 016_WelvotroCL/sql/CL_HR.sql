-- The HR lists: academic levels, ethnics, marital states, maternity kinds, religions, sexes, job titles, quit reasons.

CREATE TABLE CL_tblAcademic (
    AcademicID     VARCHAR(50) NOT NULL PRIMARY KEY,
    AcademicName1  VARCHAR(250) NOT NULL DEFAULT '',
    AcademicName2  VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblEthnicList (
    EthnicID       VARCHAR(50) NOT NULL PRIMARY KEY,
    EthnicName1    VARCHAR(250) NOT NULL DEFAULT '',
    EthnicName2    VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblMaritalList (
    MaritalID      VARCHAR(50) NOT NULL PRIMARY KEY,
    MaritalName1   VARCHAR(250) NOT NULL DEFAULT '',
    MaritalName2   VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblMaternity (
    MaternityID    VARCHAR(50) NOT NULL PRIMARY KEY,
    MaternityName1 VARCHAR(250) NOT NULL DEFAULT '',
    MaternityName2 VARCHAR(250) NOT NULL DEFAULT '',
    FromDay        DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblReligionList (
    ReligionID     VARCHAR(50) NOT NULL PRIMARY KEY,
    ReligionName1  VARCHAR(250) NOT NULL DEFAULT '',
    ReligionName2  VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblSexList (
    SexID          VARCHAR(50) NOT NULL PRIMARY KEY,
    SexName1       VARCHAR(250) NOT NULL DEFAULT '',
    SexName2       VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblJobTitle (
    JobTitleID     VARCHAR(50) NOT NULL PRIMARY KEY,
    JobTitleName1  VARCHAR(250) NOT NULL DEFAULT '',
    JobTitleName2  VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblQuitList (
    QuitID         VARCHAR(50) NOT NULL PRIMARY KEY,
    QuitName1      VARCHAR(250) NOT NULL DEFAULT '',
    QuitName2      VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE PROCEDURE CL_spAcademic_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblAcademic t) q ', CL_fnWhere(`Where`), ' ORDER BY q.AcademicID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spAcademic_Save(IN AcademicID VARCHAR(50), IN AcademicName1 VARCHAR(250), IN AcademicName2 VARCHAR(250), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblAcademic x WHERE x.AcademicID = AcademicID) THEN
        INSERT INTO CL_tblAcademic (AcademicID, CreatorID) VALUES (AcademicID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblAcademic t
       SET t.AcademicName1 = IFNULL(AcademicName1, ''), t.AcademicName2 = IFNULL(AcademicName2, ''),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.AcademicID = AcademicID;
END //

CREATE PROCEDURE CL_spAcademic_Del(IN AcademicID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblAcademic t WHERE t.AcademicID = AcademicID;
END //

CREATE PROCEDURE CL_spEthnicList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblEthnicList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.EthnicID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spEthnicList_Save(IN EthnicID VARCHAR(50), IN EthnicName1 VARCHAR(250), IN EthnicName2 VARCHAR(250), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblEthnicList x WHERE x.EthnicID = EthnicID) THEN
        INSERT INTO CL_tblEthnicList (EthnicID, CreatorID) VALUES (EthnicID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblEthnicList t
       SET t.EthnicName1 = IFNULL(EthnicName1, ''), t.EthnicName2 = IFNULL(EthnicName2, ''),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.EthnicID = EthnicID;
END //

CREATE PROCEDURE CL_spEthnicList_Del(IN EthnicID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblEthnicList t WHERE t.EthnicID = EthnicID;
END //

CREATE PROCEDURE CL_spMaritalList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblMaritalList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.MaritalID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spMaritalList_Save(IN MaritalID VARCHAR(50), IN MaritalName1 VARCHAR(250), IN MaritalName2 VARCHAR(250), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblMaritalList x WHERE x.MaritalID = MaritalID) THEN
        INSERT INTO CL_tblMaritalList (MaritalID, CreatorID) VALUES (MaritalID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblMaritalList t
       SET t.MaritalName1 = IFNULL(MaritalName1, ''), t.MaritalName2 = IFNULL(MaritalName2, ''),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.MaritalID = MaritalID;
END //

CREATE PROCEDURE CL_spMaritalList_Del(IN MaritalID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblMaritalList t WHERE t.MaritalID = MaritalID;
END //

CREATE PROCEDURE CL_spMaternity_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblMaternity t) q ', CL_fnWhere(`Where`), ' ORDER BY q.MaternityID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spMaternity_Save(IN MaternityID VARCHAR(50), IN MaternityName1 VARCHAR(250), IN MaternityName2 VARCHAR(250), IN FromDay DECIMAL(18,4), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblMaternity x WHERE x.MaternityID = MaternityID) THEN
        INSERT INTO CL_tblMaternity (MaternityID, CreatorID) VALUES (MaternityID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblMaternity t
       SET t.MaternityName1 = IFNULL(MaternityName1, ''), t.MaternityName2 = IFNULL(MaternityName2, ''),
           t.FromDay = IFNULL(FromDay, 0), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.MaternityID = MaternityID;
END //

CREATE PROCEDURE CL_spMaternity_Del(IN MaternityID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblMaternity t WHERE t.MaternityID = MaternityID;
END //

CREATE PROCEDURE CL_spReligionList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblReligionList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.ReligionID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spReligionList_Save(IN ReligionID VARCHAR(50), IN ReligionName1 VARCHAR(250), IN ReligionName2 VARCHAR(250), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblReligionList x WHERE x.ReligionID = ReligionID) THEN
        INSERT INTO CL_tblReligionList (ReligionID, CreatorID) VALUES (ReligionID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblReligionList t
       SET t.ReligionName1 = IFNULL(ReligionName1, ''), t.ReligionName2 = IFNULL(ReligionName2, ''),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ReligionID = ReligionID;
END //

CREATE PROCEDURE CL_spReligionList_Del(IN ReligionID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblReligionList t WHERE t.ReligionID = ReligionID;
END //

CREATE PROCEDURE CL_spSexList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblSexList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.SexID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spSexList_Save(IN SexID VARCHAR(50), IN SexName1 VARCHAR(250), IN SexName2 VARCHAR(250), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblSexList x WHERE x.SexID = SexID) THEN
        INSERT INTO CL_tblSexList (SexID, CreatorID) VALUES (SexID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblSexList t
       SET t.SexName1 = IFNULL(SexName1, ''), t.SexName2 = IFNULL(SexName2, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.SexID = SexID;
END //

CREATE PROCEDURE CL_spSexList_Del(IN SexID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblSexList t WHERE t.SexID = SexID;
END //

CREATE PROCEDURE CL_spJobTitle_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblJobTitle t) q ', CL_fnWhere(`Where`), ' ORDER BY q.JobTitleID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spJobTitle_Save(IN JobTitleID VARCHAR(50), IN JobTitleName1 VARCHAR(250), IN JobTitleName2 VARCHAR(250), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblJobTitle x WHERE x.JobTitleID = JobTitleID) THEN
        INSERT INTO CL_tblJobTitle (JobTitleID, CreatorID) VALUES (JobTitleID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblJobTitle t
       SET t.JobTitleName1 = IFNULL(JobTitleName1, ''), t.JobTitleName2 = IFNULL(JobTitleName2, ''),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.JobTitleID = JobTitleID;
END //

CREATE PROCEDURE CL_spJobTitle_Del(IN JobTitleID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblJobTitle t WHERE t.JobTitleID = JobTitleID;
END //

CREATE PROCEDURE CL_spJobTitle_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblJobTitle', 'JobTitleID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spQuitList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblQuitList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.QuitID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spQuitList_Save(IN QuitID VARCHAR(50), IN QuitName1 VARCHAR(250), IN QuitName2 VARCHAR(250), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblQuitList x WHERE x.QuitID = QuitID) THEN
        INSERT INTO CL_tblQuitList (QuitID, CreatorID) VALUES (QuitID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblQuitList t
       SET t.QuitName1 = IFNULL(QuitName1, ''), t.QuitName2 = IFNULL(QuitName2, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.QuitID = QuitID;
END //

CREATE PROCEDURE CL_spQuitList_Del(IN QuitID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblQuitList t WHERE t.QuitID = QuitID;
END //

DELIMITER ;

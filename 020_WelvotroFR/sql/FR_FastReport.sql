-- Report templates (FR_clsFastReport, FR_clsFastReportSQL/Lang/Sign/Signed, FR_clsWord, FR_cmbReportList): rows written by FR_frmFastReport, FR_frmManager and FR_frmWordReport.

CREATE TABLE FR_tblFastReport (
    MRowID       VARCHAR(20)  NOT NULL PRIMARY KEY,
    ReportID     VARCHAR(20)  NOT NULL DEFAULT '',
    ReportName1  VARCHAR(250) NOT NULL DEFAULT '',
    ReportName2  VARCHAR(250) NOT NULL DEFAULT '',
    ReportTitle1 VARCHAR(250) NOT NULL DEFAULT '',
    ReportTitle2 VARCHAR(250) NOT NULL DEFAULT '',
    FolderName   VARCHAR(100) NOT NULL DEFAULT '',
    FileName     VARCHAR(250) NOT NULL DEFAULT '',
    FileSource   LONGBLOB     NULL,
    CZID         VARCHAR(20)  NOT NULL DEFAULT '',
    iRow         TINYINT UNSIGNED NOT NULL DEFAULT 1,
    KEY (ReportID)
);

CREATE TABLE FR_tblFastReportUser (
    iRowID      INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID      VARCHAR(20)  NOT NULL,
    UserID      VARCHAR(20)  NOT NULL,
    Printer     VARCHAR(200) NOT NULL DEFAULT '',
    PaperSizeH  INT          NOT NULL DEFAULT 0,
    PaperSizeW  INT          NOT NULL DEFAULT 0,
    PaperLeft   INT          NOT NULL DEFAULT 0,
    PaperSource INT          NOT NULL DEFAULT 0,
    iRow        TINYINT UNSIGNED NOT NULL DEFAULT 1,
    UNIQUE KEY (MRowID, UserID)
);

CREATE TABLE FR_tblFastReportSQL (
    iRowID   INT         NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID   VARCHAR(20) NOT NULL,
    DataID   VARCHAR(20) NOT NULL DEFAULT 'DT1',
    SQLQuery LONGTEXT    NOT NULL,
    IsPivot  BOOLEAN     NOT NULL DEFAULT 0,
    KEY (MRowID)
);

CREATE TABLE FR_tblFastReportLang (
    MRowID      VARCHAR(20)  NOT NULL,
    ObjectName  VARCHAR(50)  NOT NULL,
    ObjectText1 VARCHAR(250) NOT NULL DEFAULT '',
    ObjectText2 VARCHAR(250) NOT NULL DEFAULT '',
    PRIMARY KEY (MRowID, ObjectName)
);

CREATE TABLE FR_tblFastReportSign (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    ReportTitle VARCHAR(250) NOT NULL DEFAULT '',
    Title1      VARCHAR(100) NOT NULL DEFAULT '',
    Title2      VARCHAR(100) NOT NULL DEFAULT '',
    Title3      VARCHAR(100) NOT NULL DEFAULT '',
    Title4      VARCHAR(100) NOT NULL DEFAULT '',
    Title5      VARCHAR(100) NOT NULL DEFAULT '',
    Signer1     VARCHAR(100) NOT NULL DEFAULT '',
    Signer2     VARCHAR(100) NOT NULL DEFAULT '',
    Signer3     VARCHAR(100) NOT NULL DEFAULT '',
    Signer4     VARCHAR(100) NOT NULL DEFAULT '',
    Signer5     VARCHAR(100) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- The signatures on one document (MRowID of the printed entry), one slot per signer title.
CREATE TABLE FR_tblFastReportSigned (
    MRowID      VARCHAR(20) NOT NULL PRIMARY KEY,
    Signed1ID   VARCHAR(20) NOT NULL DEFAULT '',
    Signed2ID   VARCHAR(20) NOT NULL DEFAULT '',
    Signed3ID   VARCHAR(20) NOT NULL DEFAULT '',
    Signed4ID   VARCHAR(20) NOT NULL DEFAULT '',
    Signed5ID   VARCHAR(20) NOT NULL DEFAULT '',
    Signed1Date DATETIME    NULL,
    Signed2Date DATETIME    NULL,
    Signed3Date DATETIME    NULL,
    Signed4Date DATETIME    NULL,
    Signed5Date DATETIME    NULL
);

CREATE TABLE FR_tblWordReport (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    ReportID    VARCHAR(20)  NOT NULL DEFAULT '',
    ReportName  VARCHAR(250) NOT NULL DEFAULT '',
    ReportTitle VARCHAR(250) NOT NULL DEFAULT '',
    SQLQuery    LONGTEXT     NOT NULL,
    FolderName  VARCHAR(100) NOT NULL DEFAULT '',
    FileName    VARCHAR(250) NOT NULL DEFAULT '',
    FileSource  LONGBLOB     NULL,
    CZID        VARCHAR(20)  NOT NULL DEFAULT '',
    iRow        TINYINT UNSIGNED NOT NULL DEFAULT 1,
    KEY (ReportID)
);

CREATE VIEW FR_vwFastReportSigned AS
SELECT s.MRowID, s.Signed1ID, s.Signed2ID, s.Signed3ID, s.Signed4ID, s.Signed5ID,
       IF(s.Signed1ID = '', '', CONCAT(COALESCE(NULLIF(u1.UserName, ''), s.Signed1ID), ' ', DATE_FORMAT(s.Signed1Date, '%d/%m/%Y %H:%i'))) AS Signed1Text,
       IF(s.Signed2ID = '', '', CONCAT(COALESCE(NULLIF(u2.UserName, ''), s.Signed2ID), ' ', DATE_FORMAT(s.Signed2Date, '%d/%m/%Y %H:%i'))) AS Signed2Text,
       IF(s.Signed3ID = '', '', CONCAT(COALESCE(NULLIF(u3.UserName, ''), s.Signed3ID), ' ', DATE_FORMAT(s.Signed3Date, '%d/%m/%Y %H:%i'))) AS Signed3Text,
       IF(s.Signed4ID = '', '', CONCAT(COALESCE(NULLIF(u4.UserName, ''), s.Signed4ID), ' ', DATE_FORMAT(s.Signed4Date, '%d/%m/%Y %H:%i'))) AS Signed4Text,
       IF(s.Signed5ID = '', '', CONCAT(COALESCE(NULLIF(u5.UserName, ''), s.Signed5ID), ' ', DATE_FORMAT(s.Signed5Date, '%d/%m/%Y %H:%i'))) AS Signed5Text,
       u1.Signature AS Signed1Pic, u2.Signature AS Signed2Pic, u3.Signature AS Signed3Pic, u4.Signature AS Signed4Pic, u5.Signature AS Signed5Pic
  FROM FR_tblFastReportSigned s
  LEFT JOIN AD_tblUserList u1 ON u1.UserID = s.Signed1ID AND s.Signed1ID <> ''
  LEFT JOIN AD_tblUserList u2 ON u2.UserID = s.Signed2ID AND s.Signed2ID <> ''
  LEFT JOIN AD_tblUserList u3 ON u3.UserID = s.Signed3ID AND s.Signed3ID <> ''
  LEFT JOIN AD_tblUserList u4 ON u4.UserID = s.Signed4ID AND s.Signed4ID <> ''
  LEFT JOIN AD_tblUserList u5 ON u5.UserID = s.Signed5ID AND s.Signed5ID <> '';

DELIMITER //

-- The templates of ReportID (all of them for an empty ReportID); the user's own order (FR_frmFastReportUser) comes first.
CREATE PROCEDURE FR_spFastReport_List(IN ReportID VARCHAR(20), IN LangID VARCHAR(5), IN UserID VARCHAR(20), IN IsWelvotro BOOLEAN)
BEGIN
    SELECT r.MRowID, r.ReportID,
           IF(LangID = 'EG' AND r.ReportName2 <> '', r.ReportName2, r.ReportName1) AS ReportName, r.ReportName1, r.ReportName2,
           IF(LangID = 'EG' AND r.ReportTitle2 <> '', r.ReportTitle2, r.ReportTitle1) AS ReportTitle, r.ReportTitle1, r.ReportTitle2,
           r.FolderName, r.FileName, r.CZID, r.iRow
      FROM FR_tblFastReport r
      LEFT JOIN FR_tblFastReportUser u ON u.MRowID = r.MRowID AND u.UserID = UserID
     WHERE IFNULL(ReportID, '') = '' OR r.ReportID = ReportID
     ORDER BY r.ReportID, IFNULL(u.iRow, 255), r.iRow, r.MRowID;
END //

CREATE PROCEDURE FR_spFastReport_Get(IN MRowID VARCHAR(20), IN LangID VARCHAR(5), IN UserID VARCHAR(20))
BEGIN
    SELECT r.MRowID, r.ReportID,
           IF(LangID = 'EG' AND r.ReportName2 <> '', r.ReportName2, r.ReportName1) AS ReportName, r.ReportName1, r.ReportName2,
           IF(LangID = 'EG' AND r.ReportTitle2 <> '', r.ReportTitle2, r.ReportTitle1) AS ReportTitle, r.ReportTitle1, r.ReportTitle2,
           r.FolderName, r.FileName, r.FileSource, r.CZID, r.iRow,
           IFNULL(u.Printer, '') AS Printer, IFNULL(u.PaperSizeH, 0) AS PaperSizeH, IFNULL(u.PaperSizeW, 0) AS PaperSizeW,
           IFNULL(u.PaperLeft, 0) AS PaperLeft, IFNULL(u.PaperSource, 0) AS PaperSource
      FROM FR_tblFastReport r
      LEFT JOIN FR_tblFastReportUser u ON u.MRowID = r.MRowID AND u.UserID = UserID
     WHERE r.MRowID = MRowID;
END //

-- IsUpdate: a new file comes with the row (FileName and FileSource); otherwise the stored file stays.
CREATE PROCEDURE FR_spFastReport_Save(IN MRowID VARCHAR(20), IN ReportID VARCHAR(20), IN ReportName1 VARCHAR(250), IN ReportName2 VARCHAR(250),
    IN ReportTitle1 VARCHAR(250), IN ReportTitle2 VARCHAR(250), IN FolderName VARCHAR(100), IN FileName VARCHAR(250), IN FileSource LONGBLOB,
    IN CZID VARCHAR(20), IN iRow TINYINT UNSIGNED, IN IsUpdate BOOLEAN)
BEGIN
    INSERT IGNORE INTO FR_tblFastReport (MRowID, ReportID) VALUES (MRowID, IFNULL(ReportID, ''));
    UPDATE FR_tblFastReport r
       SET r.ReportID = IFNULL(ReportID, ''), r.ReportName1 = IFNULL(ReportName1, ''), r.ReportName2 = IFNULL(ReportName2, ''),
           r.ReportTitle1 = IFNULL(ReportTitle1, ''), r.ReportTitle2 = IFNULL(ReportTitle2, ''), r.FolderName = IFNULL(FolderName, ''),
           r.CZID = IFNULL(CZID, ''), r.iRow = IFNULL(iRow, 1),
           r.FileName = IF(IsUpdate, IFNULL(FileName, ''), r.FileName), r.FileSource = IF(IsUpdate, FileSource, r.FileSource)
     WHERE r.MRowID = MRowID;
END //

CREATE PROCEDURE FR_spFastReport_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE FROM FR_tblFastReportSQL WHERE FR_tblFastReportSQL.MRowID = MRowID;
    DELETE FROM FR_tblFastReportLang WHERE FR_tblFastReportLang.MRowID = MRowID;
    DELETE FROM FR_tblFastReportUser WHERE FR_tblFastReportUser.MRowID = MRowID;
    DELETE FROM FR_tblFastReportSign WHERE FR_tblFastReportSign.MRowID = MRowID;
    DELETE FROM FR_tblFastReport WHERE FR_tblFastReport.MRowID = MRowID;
END //

-- Every template of ReportID with the user's printer, paper and order for it (iRowID 0 where the user has none yet).
CREATE PROCEDURE FR_spFastReportUser_Load(IN ReportID VARCHAR(20), IN UserID VARCHAR(20))
BEGIN
    SELECT IFNULL(u.iRowID, 0) AS iRowID, r.MRowID, UserID AS UserID, r.ReportName1 AS ReportName, r.FileName,
           IFNULL(u.Printer, '') AS Printer, IFNULL(u.PaperSizeH, 0) AS PaperSizeH, IFNULL(u.PaperSizeW, 0) AS PaperSizeW,
           IFNULL(u.PaperLeft, 0) AS PaperLeft, IFNULL(u.PaperSource, 0) AS PaperSource, IFNULL(u.iRow, r.iRow) AS iRow
      FROM FR_tblFastReport r
      LEFT JOIN FR_tblFastReportUser u ON u.MRowID = r.MRowID AND u.UserID = UserID
     WHERE r.ReportID = ReportID
     ORDER BY IFNULL(u.iRow, r.iRow), r.MRowID;
END //

CREATE PROCEDURE FR_spFastReportUser_Save(IN iRowID INT, IN MRowID VARCHAR(20), IN UserID VARCHAR(20), IN Printer VARCHAR(200),
    IN PaperSizeH INT, IN PaperSizeW INT, IN PaperLeft INT, IN PaperSource INT, IN iRow TINYINT UNSIGNED)
BEGIN
    INSERT IGNORE INTO FR_tblFastReportUser (MRowID, UserID) VALUES (MRowID, UserID);
    UPDATE FR_tblFastReportUser u
       SET u.Printer = IFNULL(Printer, ''), u.PaperSizeH = IFNULL(PaperSizeH, 0), u.PaperSizeW = IFNULL(PaperSizeW, 0),
           u.PaperLeft = IFNULL(PaperLeft, 0), u.PaperSource = IFNULL(PaperSource, 0), u.iRow = IFNULL(iRow, 1)
     WHERE u.MRowID = MRowID AND u.UserID = UserID;
END //

CREATE PROCEDURE FR_spFastReportUser_Del(IN ReportID VARCHAR(20), IN UserID VARCHAR(20))
BEGIN
    DELETE u FROM FR_tblFastReportUser u JOIN FR_tblFastReport r ON r.MRowID = u.MRowID
     WHERE r.ReportID = ReportID AND u.UserID = UserID;
END //

CREATE PROCEDURE FR_spFastReportSQL_List(IN MRowID VARCHAR(20))
BEGIN
    SELECT q.iRowID, q.MRowID, q.DataID, q.SQLQuery, q.IsPivot FROM FR_tblFastReportSQL q WHERE q.MRowID = MRowID ORDER BY q.DataID, q.iRowID;
END //

CREATE PROCEDURE FR_spFastReportSQL_Get(IN iRowID INT)
BEGIN
    SELECT q.iRowID, q.MRowID, q.DataID, q.SQLQuery, q.IsPivot FROM FR_tblFastReportSQL q WHERE q.iRowID = iRowID;
END //

-- iRowID 0 adds the query; another changes that row.
CREATE PROCEDURE FR_spFastReportSQL_Save(IN iRowID INT, IN MRowID VARCHAR(20), IN DataID VARCHAR(20), IN SQLQuery LONGTEXT, IN IsPivot BOOLEAN)
BEGIN
    IF IFNULL(iRowID, 0) = 0 THEN
        INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES (MRowID, IFNULL(DataID, 'DT1'), IFNULL(SQLQuery, ''), IFNULL(IsPivot, 0));
    ELSE
        UPDATE FR_tblFastReportSQL q SET q.MRowID = MRowID, q.DataID = IFNULL(DataID, 'DT1'), q.SQLQuery = IFNULL(SQLQuery, ''), q.IsPivot = IFNULL(IsPivot, 0)
         WHERE q.iRowID = iRowID;
    END IF;
END //

CREATE PROCEDURE FR_spFastReportSQL_Del(IN iRowID INT)
BEGIN
    DELETE FROM FR_tblFastReportSQL WHERE FR_tblFastReportSQL.iRowID = iRowID;
END //

CREATE PROCEDURE FR_spFastReportLang_Get(IN MRowID VARCHAR(20))
BEGIN
    SELECT l.MRowID, l.ObjectName, l.ObjectText1, l.ObjectText2 FROM FR_tblFastReportLang l WHERE l.MRowID = MRowID ORDER BY l.ObjectName;
END //

CREATE PROCEDURE FR_spFastReportLang_Save(IN MRowID VARCHAR(20), IN ObjectName VARCHAR(50), IN ObjectText1 VARCHAR(250), IN ObjectText2 VARCHAR(250))
BEGIN
    INSERT IGNORE INTO FR_tblFastReportLang (MRowID, ObjectName) VALUES (MRowID, ObjectName);
    UPDATE FR_tblFastReportLang l SET l.ObjectText1 = IFNULL(ObjectText1, ''), l.ObjectText2 = IFNULL(ObjectText2, '')
     WHERE l.MRowID = MRowID AND l.ObjectName = ObjectName;
END //

CREATE PROCEDURE FR_spFastReportLang_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE FROM FR_tblFastReportLang WHERE FR_tblFastReportLang.MRowID = MRowID;
END //

CREATE PROCEDURE FR_spFastReportSign_Save(IN MRowID VARCHAR(20), IN ReportTitle VARCHAR(250), IN Title1 VARCHAR(100), IN Title2 VARCHAR(100),
    IN Title3 VARCHAR(100), IN Title4 VARCHAR(100), IN Title5 VARCHAR(100), IN Signer1 VARCHAR(100), IN Signer2 VARCHAR(100),
    IN Signer3 VARCHAR(100), IN Signer4 VARCHAR(100), IN Signer5 VARCHAR(100), IN CreatorID VARCHAR(20))
BEGIN
    REPLACE INTO FR_tblFastReportSign (MRowID, ReportTitle, Title1, Title2, Title3, Title4, Title5, Signer1, Signer2, Signer3, Signer4, Signer5, CreatorID, CreatedDate)
    VALUES (MRowID, IFNULL(ReportTitle, ''), IFNULL(Title1, ''), IFNULL(Title2, ''), IFNULL(Title3, ''), IFNULL(Title4, ''), IFNULL(Title5, ''),
            IFNULL(Signer1, ''), IFNULL(Signer2, ''), IFNULL(Signer3, ''), IFNULL(Signer4, ''), IFNULL(Signer5, ''), IFNULL(CreatorID, ''), NOW());
END //

CREATE PROCEDURE FR_spFastReportSign_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE FROM FR_tblFastReportSign WHERE FR_tblFastReportSign.MRowID = MRowID;
END //

-- Always one row: a document nobody signed yet has empty slots.
CREATE PROCEDURE FR_spFastReportSigned_Load(IN MRowID VARCHAR(20))
BEGIN
    SELECT k.MRowID, IFNULL(v.Signed1ID, '') AS Signed1ID, IFNULL(v.Signed2ID, '') AS Signed2ID, IFNULL(v.Signed3ID, '') AS Signed3ID,
           IFNULL(v.Signed4ID, '') AS Signed4ID, IFNULL(v.Signed5ID, '') AS Signed5ID,
           IFNULL(v.Signed1Text, '') AS Signed1Text, IFNULL(v.Signed2Text, '') AS Signed2Text, IFNULL(v.Signed3Text, '') AS Signed3Text,
           IFNULL(v.Signed4Text, '') AS Signed4Text, IFNULL(v.Signed5Text, '') AS Signed5Text,
           v.Signed1Pic, v.Signed2Pic, v.Signed3Pic, v.Signed4Pic, v.Signed5Pic
      FROM (SELECT MRowID AS MRowID) k LEFT JOIN FR_vwFastReportSigned v ON v.MRowID = k.MRowID;
END //

-- SignedCol is the slot (1-5); SignedID the signer, or empty to take the signature off.
CREATE PROCEDURE FR_spFastReportSigned_Save(IN MRowID VARCHAR(20), IN SignedCol TINYINT, IN SignedID VARCHAR(20))
BEGIN
    DECLARE d DATETIME DEFAULT IF(IFNULL(SignedID, '') = '', NULL, NOW());
    INSERT IGNORE INTO FR_tblFastReportSigned (MRowID) VALUES (MRowID);
    UPDATE FR_tblFastReportSigned s
       SET s.Signed1ID = IF(SignedCol = 1, IFNULL(SignedID, ''), s.Signed1ID), s.Signed1Date = IF(SignedCol = 1, d, s.Signed1Date),
           s.Signed2ID = IF(SignedCol = 2, IFNULL(SignedID, ''), s.Signed2ID), s.Signed2Date = IF(SignedCol = 2, d, s.Signed2Date),
           s.Signed3ID = IF(SignedCol = 3, IFNULL(SignedID, ''), s.Signed3ID), s.Signed3Date = IF(SignedCol = 3, d, s.Signed3Date),
           s.Signed4ID = IF(SignedCol = 4, IFNULL(SignedID, ''), s.Signed4ID), s.Signed4Date = IF(SignedCol = 4, d, s.Signed4Date),
           s.Signed5ID = IF(SignedCol = 5, IFNULL(SignedID, ''), s.Signed5ID), s.Signed5Date = IF(SignedCol = 5, d, s.Signed5Date)
     WHERE s.MRowID = MRowID;
END //

-- The signatures as the reports read them (data source DT9): z<OutputName>_FR_tmpSigned.
CREATE PROCEDURE FR_spFastReportSigned_Print(IN SessionID VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    SET @FR_sql = CONCAT('DROP TABLE IF EXISTS `z', OutputName, '_FR_tmpSigned`');
    PREPARE FR_stmt FROM @FR_sql; EXECUTE FR_stmt; DEALLOCATE PREPARE FR_stmt;
    SET @FR_sql = CONCAT('CREATE TABLE `z', OutputName, '_FR_tmpSigned` AS SELECT * FROM FR_vwFastReportSigned');
    PREPARE FR_stmt FROM @FR_sql; EXECUTE FR_stmt; DEALLOCATE PREPARE FR_stmt;
END //

-- Column captions of a grid (JS_ExcelTabular, SqlSvr.ExcelPivotAdd): the pivot caption, else the grid caption.
CREATE PROCEDURE FR_spFastDist_Get(IN MenuID VARCHAR(50))
BEGIN
    SELECT c.ColName, COALESCE(NULLIF(c.PivotCaption, ''), NULLIF(c.GridCaption, ''), c.ColName) AS ColText
      FROM AP_tblGridColu c WHERE c.GridID = MenuID ORDER BY c.ColIndex, c.iRowID;
END //

CREATE PROCEDURE FR_spWordReport_List(IN ReportID VARCHAR(20))
BEGIN
    SELECT w.MRowID, w.ReportID, w.ReportName, w.ReportTitle, w.SQLQuery, w.FolderName, w.FileName, w.CZID, w.iRow
      FROM FR_tblWordReport w WHERE w.ReportID = ReportID ORDER BY w.iRow, w.MRowID;
END //

CREATE PROCEDURE FR_spWordReport_Get(IN MRowID VARCHAR(20))
BEGIN
    SELECT w.MRowID, w.ReportID, w.FolderName, w.FileName, w.FileSource FROM FR_tblWordReport w WHERE w.MRowID = MRowID;
END //

-- IsUpdate: a new file comes with the row; otherwise the stored file stays.
CREATE PROCEDURE FR_spWordReport_Save(IN MRowID VARCHAR(20), IN ReportID VARCHAR(20), IN ReportName VARCHAR(250), IN ReportTitle VARCHAR(250),
    IN SQLQuery LONGTEXT, IN FolderName VARCHAR(100), IN FileName VARCHAR(250), IN FileSource LONGBLOB, IN CZID VARCHAR(20),
    IN iRow TINYINT UNSIGNED, IN IsUpdate BOOLEAN)
BEGIN
    INSERT IGNORE INTO FR_tblWordReport (MRowID, ReportID, SQLQuery) VALUES (MRowID, IFNULL(ReportID, ''), '');
    UPDATE FR_tblWordReport w
       SET w.ReportID = IFNULL(ReportID, ''), w.ReportName = IFNULL(ReportName, ''), w.ReportTitle = IFNULL(ReportTitle, ''),
           w.SQLQuery = IFNULL(SQLQuery, ''), w.FolderName = IFNULL(FolderName, ''), w.FileName = IFNULL(FileName, ''),
           w.CZID = IFNULL(CZID, ''), w.iRow = IFNULL(iRow, 1), w.FileSource = IF(IsUpdate, FileSource, w.FileSource)
     WHERE w.MRowID = MRowID;
END //

CREATE PROCEDURE FR_spWordReport_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE FROM FR_tblWordReport WHERE FR_tblWordReport.MRowID = MRowID;
END //

DELIMITER ;

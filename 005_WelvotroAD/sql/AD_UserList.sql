-- Users (AD_clsUserList): the table and its procedures; the logins now connected, the users each manager manages, the users' lines.
-- Passwords are stored as SHA2(text, 256); the code sends the typed text.

CREATE TABLE AD_tblUserList (
    UserID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    UserName    VARCHAR(100) NOT NULL DEFAULT '',
    DepartID    VARCHAR(20)  NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    UserPass    CHAR(64)     NOT NULL DEFAULT '',
    EmailAddr   VARCHAR(100) NOT NULL DEFAULT '',
    EmailPass   VARCHAR(250) NOT NULL DEFAULT '',
    EmailHost   VARCHAR(100) NOT NULL DEFAULT '',
    EmailPort   INT          NOT NULL DEFAULT 587,
    IsSSL       BOOLEAN      NOT NULL DEFAULT 1,
    IsAdmin     BOOLEAN      NOT NULL DEFAULT 0,
    IsRoot      BOOLEAN      NOT NULL DEFAULT 0,
    IsGroup     BOOLEAN      NOT NULL DEFAULT 0,
    IsLocked    BOOLEAN      NOT NULL DEFAULT 0,
    SkinName    VARCHAR(50)  NOT NULL DEFAULT '',
    iMenu       TINYINT UNSIGNED NOT NULL DEFAULT 1,
    Signature   LONGBLOB     NULL,
    LineID1     VARCHAR(3)   NOT NULL DEFAULT '',
    LineID2     VARCHAR(3)   NOT NULL DEFAULT '',
    LineID3     VARCHAR(3)   NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- A verified login on a server connection (LineID: CONNECTION_ID()); it counts as online while that connection lives.
CREATE TABLE AD_tblUserOnline (
    LineID       BIGINT UNSIGNED NOT NULL PRIMARY KEY,
    UserID       VARCHAR(20)  NOT NULL,
    Connect_time DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE AD_tblUserMng (
    MngerID VARCHAR(20) NOT NULL,
    UserID  VARCHAR(20) NOT NULL,
    PRIMARY KEY (MngerID, UserID)
);

CREATE TABLE AD_tblUserLine (
    LineID   VARCHAR(3)   NOT NULL PRIMARY KEY,
    LineName VARCHAR(100) NOT NULL DEFAULT ''
);

DELIMITER //

-- The list, filtered by a where clause the code builds (" WHERE (IsLocked=0)", or "").
CREATE PROCEDURE AD_spUserList_Find(IN `Where` TEXT)
BEGIN
    SET @AD_sql = CONCAT('SELECT UserID, UserName, DepartID, BranchID, EmailAddr, IsAdmin, IsRoot, IsGroup, IsLocked, ',
                         'SkinName, iMenu, Signature, CreatorID, CreatedDate FROM AD_tblUserList ',
                         IFNULL(`Where`, ''), ' ORDER BY UserID');
    PREPARE AD_stmt FROM @AD_sql;
    EXECUTE AD_stmt;
    DEALLOCATE PREPARE AD_stmt;
END //

-- iSave 2 adds the user with its password; any other value changes the user and keeps the password.
CREATE PROCEDURE AD_spUserList_Save(IN UserID VARCHAR(20), IN UserName VARCHAR(100), IN DepartID VARCHAR(20),
    IN BranchID VARCHAR(10), IN UserPass VARCHAR(100), IN EmailAddr VARCHAR(100), IN IsAdmin BOOLEAN,
    IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT)
BEGIN
    IF iSave = 2 THEN
        INSERT INTO AD_tblUserList (UserID, UserName, DepartID, BranchID, UserPass, EmailAddr, IsAdmin, IsLocked, CreatorID)
        VALUES (UserID, IFNULL(UserName, ''), IFNULL(DepartID, ''), IFNULL(BranchID, ''), SHA2(IFNULL(UserPass, ''), 256),
                IFNULL(EmailAddr, ''), IFNULL(IsAdmin, 0), IFNULL(IsLocked, 0), IFNULL(CreatorID, ''));
    ELSE
        UPDATE AD_tblUserList u
           SET u.UserName = IFNULL(UserName, ''), u.DepartID = IFNULL(DepartID, ''), u.BranchID = IFNULL(BranchID, ''),
               u.EmailAddr = IFNULL(EmailAddr, ''), u.IsAdmin = IFNULL(IsAdmin, 0), u.IsLocked = IFNULL(IsLocked, 0)
         WHERE u.UserID = UserID;
    END IF;
END //

CREATE PROCEDURE AD_spUserList_Del(IN UserID VARCHAR(20))
BEGIN
    DELETE a FROM AD_tblMenuAllow a WHERE a.UserID = UserID;
    DELETE d FROM AD_tblDateLocked d WHERE d.UserID = UserID;
    DELETE u FROM AD_tblUserList u WHERE u.UserID = UserID;
END //

-- One row: the stored UserID and whether the password fits (a locked user does not verify); a verified login is online on this connection.
CREATE PROCEDURE AD_spUserList_Veri(IN UserID VARCHAR(20), IN PassText VARCHAR(100))
BEGIN
    IF EXISTS (SELECT 1 FROM AD_tblUserList u WHERE u.UserID = UserID AND u.UserPass = SHA2(IFNULL(PassText, ''), 256) AND NOT u.IsLocked) THEN
        REPLACE INTO AD_tblUserOnline (LineID, UserID, Connect_time) SELECT CONNECTION_ID(), u.UserID, NOW() FROM AD_tblUserList u WHERE u.UserID = UserID;
    END IF;
    SELECT u.UserID, (u.UserPass = SHA2(IFNULL(PassText, ''), 256) AND NOT u.IsLocked) AS IsVerified
      FROM AD_tblUserList u
     WHERE u.UserID = UserID;
END //

-- The sessions connected to this database now: the login verified on each connection, else the server account.
CREATE PROCEDURE AD_spUserList_Online()
BEGIN
    DELETE o FROM AD_tblUserOnline o
     WHERE NOT EXISTS (SELECT 1 FROM information_schema.PROCESSLIST p WHERE p.ID = o.LineID);
    SELECT IFNULL(o.UserID, p.`USER`) AS UserID, IFNULL(u.UserName, '') AS UserName, p.HOST AS HostName,
           IFNULL(o.Connect_time, NOW() - INTERVAL p.TIME SECOND) AS Connect_time, CAST(NULL AS DATETIME) AS AppDate,
           CAST(p.ID AS CHAR(20)) AS LineID
      FROM information_schema.PROCESSLIST p
      LEFT JOIN AD_tblUserOnline o ON o.LineID = p.ID
      LEFT JOIN AD_tblUserList u ON u.UserID = o.UserID
     WHERE p.DB = DATABASE() AND p.COMMAND <> 'Daemon'
     ORDER BY UserID, p.ID;
END //

CREATE PROCEDURE AD_spUserList_Reset(IN UserID VARCHAR(20), IN UserName VARCHAR(100), IN PassText VARCHAR(100))
BEGIN
    UPDATE AD_tblUserList u
       SET u.UserPass = SHA2(IFNULL(PassText, ''), 256), u.UserName = IFNULL(UserName, u.UserName)
     WHERE u.UserID = UserID;
END //

CREATE PROCEDURE AD_spUserList_Sign(IN UserID VARCHAR(20), IN Signature LONGBLOB)
BEGIN
    UPDATE AD_tblUserList u SET u.Signature = Signature WHERE u.UserID = UserID;
END //

CREATE PROCEDURE AD_spUserList_Root(IN UserID VARCHAR(20))
BEGIN
    UPDATE AD_tblUserList u SET u.IsRoot = 1 WHERE u.UserID = UserID;
END //

-- Every other user, IsSelected when the manager manages them.
CREATE PROCEDURE AD_spUserMng_Get(IN MngerID VARCHAR(20))
BEGIN
    SELECT u.UserID, u.UserName, u.DepartID, u.BranchID, (m.UserID IS NOT NULL) AS IsSelected
      FROM AD_tblUserList u
      LEFT JOIN AD_tblUserMng m ON m.MngerID = MngerID AND m.UserID = u.UserID
     WHERE u.UserID <> IFNULL(MngerID, '')
     ORDER BY u.UserID;
END //

CREATE PROCEDURE AD_spUserMng_Save(IN MngerID VARCHAR(20), IN UserID VARCHAR(20), IN IsSelected BOOLEAN, IN RowState VARCHAR(20))
BEGIN
    IF IFNULL(IsSelected, 0) = 1 AND IFNULL(RowState, '') <> 'Deleted' THEN
        INSERT IGNORE INTO AD_tblUserMng (MngerID, UserID) VALUES (MngerID, UserID);
    ELSE
        DELETE m FROM AD_tblUserMng m WHERE m.MngerID = MngerID AND m.UserID = UserID;
    END IF;
END //

-- The user's own mail account (AP_clsSender): address, password, server.
CREATE PROCEDURE AD_spUserEmail_Get(IN UserID VARCHAR(20), IN CheckID VARCHAR(100))
BEGIN
    SELECT u.UserID, u.EmailAddr, u.EmailPass, u.EmailHost, u.EmailPort, u.IsSSL FROM AD_tblUserList u WHERE u.UserID = UserID;
END //

CREATE PROCEDURE AD_spUserEmail_Save(IN UserID VARCHAR(20), IN EmailAddr VARCHAR(100), IN EmailText VARCHAR(250), IN EmailHost VARCHAR(100),
    IN EmailPort INT, IN IsSSL BOOLEAN)
BEGIN
    UPDATE AD_tblUserList u
       SET u.EmailAddr = IFNULL(EmailAddr, ''), u.EmailPass = IFNULL(EmailText, ''), u.EmailHost = IFNULL(EmailHost, ''),
           u.EmailPort = IFNULL(EmailPort, 587), u.IsSSL = IFNULL(IsSSL, 0)
     WHERE u.UserID = UserID;
END //

-- Each user with the three lines set for them.
CREATE PROCEDURE AD_spUserLine_Get()
BEGIN
    SELECT u.UserID, u.UserName, u.LineID1, u.LineID2, u.LineID3 FROM AD_tblUserList u ORDER BY u.UserID;
END //

CREATE PROCEDURE AD_spUserLine_Save(IN UserID VARCHAR(20), IN LineID1 VARCHAR(3), IN LineID2 VARCHAR(3), IN LineID3 VARCHAR(3))
BEGIN
    UPDATE AD_tblUserList u SET u.LineID1 = IFNULL(LineID1, ''), u.LineID2 = IFNULL(LineID2, ''), u.LineID3 = IFNULL(LineID3, '')
     WHERE u.UserID = UserID;
END //

DELIMITER ;

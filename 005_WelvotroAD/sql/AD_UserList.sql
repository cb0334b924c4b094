-- Users (AD_clsUserList): the table and its procedures.
-- Passwords are stored as SHA2(text, 256); the code sends the typed text.

CREATE TABLE AD_tblUserList (
    UserID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    UserName    VARCHAR(100) NOT NULL DEFAULT '',
    DepartID    VARCHAR(20)  NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    UserPass    CHAR(64)     NOT NULL DEFAULT '',
    EmailAddr   VARCHAR(100) NOT NULL DEFAULT '',
    IsAdmin     BOOLEAN      NOT NULL DEFAULT 0,
    IsRoot      BOOLEAN      NOT NULL DEFAULT 0,
    IsGroup     BOOLEAN      NOT NULL DEFAULT 0,
    IsLocked    BOOLEAN      NOT NULL DEFAULT 0,
    SkinName    VARCHAR(50)  NOT NULL DEFAULT '',
    iMenu       TINYINT UNSIGNED NOT NULL DEFAULT 1,
    Signature   LONGBLOB     NULL,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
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
    DELETE u FROM AD_tblUserList u WHERE u.UserID = UserID;
END //

-- One row: the stored UserID and whether the password fits (a locked user does not verify).
CREATE PROCEDURE AD_spUserList_Veri(IN UserID VARCHAR(20), IN PassText VARCHAR(100))
BEGIN
    SELECT u.UserID, (u.UserPass = SHA2(IFNULL(PassText, ''), 256) AND NOT u.IsLocked) AS IsVerified
      FROM AD_tblUserList u
     WHERE u.UserID = UserID;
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

DELIMITER ;

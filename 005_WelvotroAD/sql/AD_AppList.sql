-- Approval rules with their approvers and notified users (AD_clsAppList); the detail rows are staged under a session key.

CREATE TABLE AD_tblAppList (
    mRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    MenuID      VARCHAR(10)  NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    ApplyID     VARCHAR(10)  NOT NULL DEFAULT '',
    iLevel      TINYINT UNSIGNED NOT NULL DEFAULT 0,
    Memo        VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE AD_tblAppDetail (
    mRowID  VARCHAR(20)   NOT NULL,
    UserID  VARCHAR(25)   NOT NULL DEFAULT '',
    AmtMax  DECIMAL(18,2) NOT NULL DEFAULT 0,
    iOrder  TINYINT UNSIGNED NOT NULL DEFAULT 0,
    IsOW    BOOLEAN       NOT NULL DEFAULT 0,
    IsAP    BOOLEAN       NOT NULL DEFAULT 0,
    IsRL    BOOLEAN       NOT NULL DEFAULT 0,
    Remark  VARCHAR(200)  NOT NULL DEFAULT '',
    SessionID VARCHAR(20) NOT NULL DEFAULT ''
);

CREATE TABLE AD_tblAppUser (
    mRowID  VARCHAR(20)  NOT NULL,
    UserID  VARCHAR(20)  NOT NULL DEFAULT '',
    Remark  VARCHAR(200) NOT NULL DEFAULT '',
    SessionID VARCHAR(20) NOT NULL DEFAULT ''
);

DELIMITER //

-- The rules, filtered by a where clause on alias A (" WHERE (A.mRowID='...')", or "").
CREATE PROCEDURE AD_spAppList_Find(IN `Where` TEXT)
BEGIN
    SET @AD_sql = CONCAT('SELECT A.mRowID, A.MenuID, IFNULL(L.MenuName1, '''') AS MenuName, A.BranchID, A.ApplyID, A.iLevel, A.Memo, ',
                         'A.CreatorID, A.CreatedDate FROM AD_tblAppList A LEFT JOIN AD_tblMenuList L ON L.MenuID = A.MenuID ',
                         IFNULL(`Where`, ''), ' ORDER BY A.MenuID, A.BranchID, A.iLevel');
    PREPARE AD_stmt FROM @AD_sql;
    EXECUTE AD_stmt;
    DEALLOCATE PREPARE AD_stmt;
END //

-- Saves the rule (a new one gets its key here) and puts the approvers and users staged under SessionID in place of its old ones.
CREATE PROCEDURE AD_spAppList_Save(IN mRowID VARCHAR(20), IN MenuID VARCHAR(10), IN BranchID VARCHAR(10), IN ApplyID VARCHAR(10),
    IN iLevel TINYINT, IN Memo VARCHAR(250), IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(mRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM AD_tblAppList a WHERE a.mRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO AD_tblAppList (mRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE AD_tblAppList a
       SET a.MenuID = IFNULL(MenuID, ''), a.BranchID = IFNULL(BranchID, ''), a.ApplyID = IFNULL(ApplyID, ''),
           a.iLevel = IFNULL(iLevel, 0), a.Memo = IFNULL(Memo, '')
     WHERE a.mRowID = vID;
    DELETE d FROM AD_tblAppDetail d WHERE d.mRowID = vID;
    UPDATE AD_tblAppDetail d SET d.mRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.mRowID = '';
    DELETE u FROM AD_tblAppUser u WHERE u.mRowID = vID;
    UPDATE AD_tblAppUser u SET u.mRowID = vID, u.SessionID = '' WHERE u.SessionID = SessionID AND u.mRowID = '';
    SELECT vID AS mRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE AD_spAppList_Del(IN mRowID VARCHAR(20), IN UserID VARCHAR(20))
BEGIN
    DELETE d FROM AD_tblAppDetail d WHERE d.mRowID = mRowID;
    DELETE u FROM AD_tblAppUser u WHERE u.mRowID = mRowID;
    DELETE a FROM AD_tblAppList a WHERE a.mRowID = mRowID;
END //

CREATE PROCEDURE AD_spAppDetail_Get(IN mRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.UserID, IFNULL(u.UserName, '') AS UserName, d.AmtMax, d.iOrder, d.IsOW, d.IsAP, d.IsRL, d.Remark
      FROM AD_tblAppDetail d LEFT JOIN AD_tblUserList u ON u.UserID = d.UserID
     WHERE d.mRowID = IFNULL(mRowID, '') AND d.mRowID <> ''
     ORDER BY d.iOrder, d.UserID;
END //

CREATE PROCEDURE AD_spAppUser_Get(IN mRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT p.UserID, IFNULL(u.UserName, '') AS UserName, p.Remark
      FROM AD_tblAppUser p LEFT JOIN AD_tblUserList u ON u.UserID = p.UserID
     WHERE p.mRowID = IFNULL(mRowID, '') AND p.mRowID <> ''
     ORDER BY p.UserID;
END //

CREATE PROCEDURE AD_spAppZ1tmp_Save(IN SessionID VARCHAR(20), IN UserID VARCHAR(25), IN AmtMax DECIMAL(18,2), IN iOrder TINYINT,
    IN IsOW BOOLEAN, IN IsAP BOOLEAN, IN IsRL BOOLEAN, IN Remark VARCHAR(200))
BEGIN
    IF IFNULL(UserID, '') <> '' THEN
        INSERT INTO AD_tblAppDetail (mRowID, UserID, AmtMax, iOrder, IsOW, IsAP, IsRL, Remark, SessionID)
        VALUES ('', UserID, IFNULL(AmtMax, 0), IFNULL(iOrder, 0), IFNULL(IsOW, 0), IFNULL(IsAP, 0), IFNULL(IsRL, 0), IFNULL(Remark, ''), SessionID);
    END IF;
END //

CREATE PROCEDURE AD_spAppZ2tmp_Save(IN SessionID VARCHAR(20), IN UserID VARCHAR(20), IN Remark VARCHAR(200))
BEGIN
    IF IFNULL(UserID, '') <> '' THEN
        INSERT INTO AD_tblAppUser (mRowID, UserID, Remark, SessionID) VALUES ('', UserID, IFNULL(Remark, ''), SessionID);
    END IF;
END //

DELIMITER ;

-- E-invoice lists: distributions (EV_frmInvList), service accounts (EV_frmApiWS), setup (EV_frmSetup), look-up logins (EV_frmLoginList).

CREATE TABLE EV_tblInvList (
    InvID       VARCHAR(10)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    InvType     VARCHAR(100) NOT NULL DEFAULT '',
    InvForm     VARCHAR(20)  NOT NULL DEFAULT '',
    InvSeri     VARCHAR(20)  NOT NULL DEFAULT '',
    InvNo1      INT          NOT NULL DEFAULT 1,
    InvNo2      INT          NOT NULL DEFAULT 1,
    LastNo      INT          NOT NULL DEFAULT 0,
    BegDate     DATE         NULL,
    IsSplit     BOOLEAN      NOT NULL DEFAULT 0,
    IsLocked    BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE EV_tblApiWS (
    BranchID    VARCHAR(10)  NOT NULL PRIMARY KEY,
    ApiID       VARCHAR(50)  NOT NULL DEFAULT '',
    UrlWS       VARCHAR(500) NOT NULL DEFAULT '',
    Userid      VARCHAR(100) NOT NULL DEFAULT '',
    Userpass    VARCHAR(500) NOT NULL DEFAULT '',
    Taxcode     VARCHAR(50)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE EV_tblSetup (
    BranchID    VARCHAR(10)  NOT NULL PRIMARY KEY,
    Signer      VARCHAR(250) NOT NULL DEFAULT '',
    PinCode     VARCHAR(100) NOT NULL DEFAULT '',
    Provider    VARCHAR(250) NOT NULL DEFAULT '',
    Container   VARCHAR(250) NOT NULL DEFAULT '',
    InvRowID    VARCHAR(50)  NOT NULL DEFAULT '',
    AddSubj     VARCHAR(250) NOT NULL DEFAULT '',
    AddMsg      TEXT         NULL,
    AdjSubj     VARCHAR(250) NOT NULL DEFAULT '',
    AdjMsg      TEXT         NULL,
    RepSubj     VARCHAR(250) NOT NULL DEFAULT '',
    RepMsg      TEXT         NULL,
    DelSubj     VARCHAR(250) NOT NULL DEFAULT '',
    DelMsg      TEXT         NULL,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- Passwords are stored as SHA2(text, 256), as AD_tblUserList's.
CREATE TABLE EV_tblLoginList (
    LoginID     VARCHAR(50)  NOT NULL PRIMARY KEY,
    LoginName   VARCHAR(200) NOT NULL DEFAULT '',
    LoginPass   CHAR(64)     NOT NULL DEFAULT '',
    LoginEmail  VARCHAR(200) NOT NULL DEFAULT '',
    ObjectID    VARCHAR(50)  NOT NULL DEFAULT '',
    IsMailSend  BOOLEAN      NOT NULL DEFAULT 0,
    IsLocked    BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The find bar's Where uses G (a distribution with its branch name).
CREATE PROCEDURE EV_spInvList_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @EV_sql = CONCAT('SELECT G.* FROM (SELECT l.InvID, l.BranchID, IFNULL(b.BranchName1, '''') AS BranchName, l.InvType, l.InvForm, ',
        'l.InvSeri, l.InvNo1, l.InvNo2, l.LastNo, l.BegDate, l.IsSplit, l.IsLocked, l.CreatorID, l.CreatedDate ',
        'FROM EV_tblInvList l LEFT JOIN AD_tblBranchList b ON b.BranchID = l.BranchID) G ', IFNULL(`Where`, ''),
        ' ORDER BY G.BranchID, G.InvForm, G.InvSeri');
    PREPARE EV_stmt FROM @EV_sql;
    EXECUTE EV_stmt;
    DEALLOCATE PREPARE EV_stmt;
END //

-- iSave 2 adds the distribution; any other value changes it (LastNo is kept: issuing moves it).
CREATE PROCEDURE EV_spInvList_Save(IN InvID VARCHAR(10), IN BranchID VARCHAR(10), IN InvType VARCHAR(100), IN InvForm VARCHAR(20),
    IN InvSeri VARCHAR(20), IN InvNo1 INT, IN InvNo2 INT, IN BegDate DATE, IN IsSplit BOOLEAN, IN IsLocked BOOLEAN,
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF iSave = 2 THEN
        INSERT INTO EV_tblInvList (InvID, CreatorID) VALUES (InvID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE EV_tblInvList l
       SET l.BranchID = IFNULL(BranchID, ''), l.InvType = IFNULL(InvType, ''), l.InvForm = IFNULL(InvForm, ''),
           l.InvSeri = IFNULL(InvSeri, ''), l.InvNo1 = IFNULL(InvNo1, 1), l.InvNo2 = IFNULL(InvNo2, 1), l.BegDate = BegDate,
           l.IsSplit = IFNULL(IsSplit, 0), l.IsLocked = IFNULL(IsLocked, 0)
     WHERE l.InvID = InvID;
END //

CREATE PROCEDURE EV_spInvList_Del(IN InvID VARCHAR(10))
BEGIN
    DELETE FROM EV_tblInvList WHERE EV_tblInvList.InvID = InvID;
END //

-- The unlocked distributions of a branch that still have numbers ('' or '%': every branch).
CREATE PROCEDURE EV_spInvList_Get(IN UserID VARCHAR(20), IN BranchID VARCHAR(10))
BEGIN
    SELECT l.InvID, l.InvForm, l.InvSeri, l.InvType, l.BranchID, l.LastNo, l.InvNo2
      FROM EV_tblInvList l
     WHERE l.IsLocked = 0 AND l.LastNo < l.InvNo2
       AND (IFNULL(BranchID, '') IN ('', '%') OR l.BranchID = BranchID)
     ORDER BY l.InvForm, l.InvSeri, l.InvID;
END //

-- The branch's account, else the common one (BranchID '').
CREATE PROCEDURE EV_spApiWS_Load(IN BranchID VARCHAR(10))
BEGIN
    SELECT a.BranchID, a.ApiID, a.UrlWS, a.Userid, a.Userpass, a.Taxcode
      FROM EV_tblApiWS a
     WHERE a.BranchID = IFNULL(BranchID, '') OR a.BranchID = ''
     ORDER BY (a.BranchID = IFNULL(BranchID, '')) DESC
     LIMIT 1;
END //

CREATE PROCEDURE EV_spApiWS_Save(IN BranchID VARCHAR(10), IN ApiID VARCHAR(50), IN UrlWS VARCHAR(500), IN Userid VARCHAR(100),
    IN Userpass VARCHAR(500), IN Taxcode VARCHAR(50), IN CreatorID VARCHAR(20))
BEGIN
    REPLACE INTO EV_tblApiWS (BranchID, ApiID, UrlWS, Userid, Userpass, Taxcode, CreatorID)
    VALUES (IFNULL(BranchID, ''), UPPER(IFNULL(ApiID, '')), IFNULL(UrlWS, ''), IFNULL(Userid, ''), IFNULL(Userpass, ''),
            IFNULL(Taxcode, ''), IFNULL(CreatorID, ''));
END //

CREATE PROCEDURE EV_spSetup_Load(IN BranchID VARCHAR(10))
BEGIN
    SELECT s.BranchID, s.Signer, s.PinCode, s.Provider, s.Container, s.InvRowID, s.AddSubj, IFNULL(s.AddMsg, '') AS AddMsg,
           s.AdjSubj, IFNULL(s.AdjMsg, '') AS AdjMsg, s.RepSubj, IFNULL(s.RepMsg, '') AS RepMsg, s.DelSubj, IFNULL(s.DelMsg, '') AS DelMsg
      FROM EV_tblSetup s
     WHERE s.BranchID = IFNULL(BranchID, '');
END //

CREATE PROCEDURE EV_spSetup_Save(IN BranchID VARCHAR(10), IN Signer VARCHAR(250), IN PinCode VARCHAR(100), IN Provider VARCHAR(250),
    IN Container VARCHAR(250), IN InvRowID VARCHAR(50), IN AddSubj VARCHAR(250), IN AddMsg TEXT, IN AdjSubj VARCHAR(250), IN AdjMsg TEXT,
    IN RepSubj VARCHAR(250), IN RepMsg TEXT, IN DelSubj VARCHAR(250), IN DelMsg TEXT, IN CreatorID VARCHAR(20))
BEGIN
    REPLACE INTO EV_tblSetup (BranchID, Signer, PinCode, Provider, Container, InvRowID, AddSubj, AddMsg, AdjSubj, AdjMsg,
                              RepSubj, RepMsg, DelSubj, DelMsg, CreatorID)
    VALUES (IFNULL(BranchID, ''), IFNULL(Signer, ''), IFNULL(PinCode, ''), IFNULL(Provider, ''), IFNULL(Container, ''),
            IFNULL(InvRowID, ''), IFNULL(AddSubj, ''), AddMsg, IFNULL(AdjSubj, ''), AdjMsg, IFNULL(RepSubj, ''), RepMsg,
            IFNULL(DelSubj, ''), DelMsg, IFNULL(CreatorID, ''));
END //

-- The find bar's Where uses G (a login with its customer's name).
CREATE PROCEDURE EV_spLoginList_Find(IN `Where` TEXT)
BEGIN
    SET @EV_sql = CONCAT('SELECT G.* FROM (SELECT l.LoginID, l.LoginName, l.LoginEmail, l.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName, ',
        'l.IsMailSend, l.IsLocked, l.CreatorID, l.CreatedDate FROM EV_tblLoginList l LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.ObjectID) G ',
        IFNULL(`Where`, ''), ' ORDER BY G.LoginID');
    PREPARE EV_stmt FROM @EV_sql;
    EXECUTE EV_stmt;
    DEALLOCATE PREPARE EV_stmt;
END //

-- A new login gets the password; an existing one keeps its password when LoginPass is empty.
CREATE PROCEDURE EV_spLoginList_Save(IN LoginID VARCHAR(50), IN LoginName VARCHAR(200), IN LoginPass VARCHAR(100),
    IN LoginEmail VARCHAR(200), IN ObjectID VARCHAR(50), IN IsMailSend BOOLEAN, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM EV_tblLoginList l WHERE l.LoginID = LoginID) THEN
        INSERT INTO EV_tblLoginList (LoginID, LoginPass, CreatorID) VALUES (LoginID, SHA2(IFNULL(LoginPass, ''), 256), IFNULL(CreatorID, ''));
    ELSEIF IFNULL(LoginPass, '') <> '' THEN
        UPDATE EV_tblLoginList l SET l.LoginPass = SHA2(LoginPass, 256) WHERE l.LoginID = LoginID;
    END IF;
    UPDATE EV_tblLoginList l
       SET l.LoginName = IFNULL(LoginName, ''), l.LoginEmail = IFNULL(LoginEmail, ''), l.ObjectID = IFNULL(ObjectID, ''),
           l.IsMailSend = IFNULL(IsMailSend, 0), l.IsLocked = IFNULL(IsLocked, 0)
     WHERE l.LoginID = LoginID;
END //

CREATE PROCEDURE EV_spLoginList_Del(IN LoginID VARCHAR(50))
BEGIN
    DELETE FROM EV_tblLoginList WHERE EV_tblLoginList.LoginID = LoginID;
END //

CREATE PROCEDURE EV_spLoginList_Reset(IN LoginID VARCHAR(50), IN LoginName VARCHAR(200), IN PassText VARCHAR(100))
BEGIN
    UPDATE EV_tblLoginList l
       SET l.LoginPass = SHA2(IFNULL(PassText, ''), 256), l.LoginName = IF(IFNULL(LoginName, '') = '', l.LoginName, LoginName)
     WHERE l.LoginID = LoginID;
END //

CREATE PROCEDURE EV_spLoginList_Veri(IN LoginID VARCHAR(50), IN PassText VARCHAR(100))
BEGIN
    SELECT l.LoginID, (l.LoginPass = SHA2(IFNULL(PassText, ''), 256) AND NOT l.IsLocked) AS IsVerified
      FROM EV_tblLoginList l
     WHERE l.LoginID = LoginID;
END //

DELIMITER ;

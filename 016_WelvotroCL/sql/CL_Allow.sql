-- Users' rights on catalog rows (departments ADD, stores CLS, accounts CLA), the pickers that obey them, locking, re-coding and merging of catalog codes, and the rest of CL's helpers.

-- Which table, key and name column a catalog menu code stands for (rows in rows/CL_IDMap.sql; other parts add theirs).
CREATE TABLE CL_tblIDMap (
    CLID           VARCHAR(20) NOT NULL PRIMARY KEY,
    TblName        VARCHAR(64) NOT NULL,
    KeyName        VARCHAR(64) NOT NULL,
    NameCol        VARCHAR(64) NOT NULL DEFAULT ''
);

CREATE TABLE CL_tblUserAllow (
    CLID           VARCHAR(20) NOT NULL,
    UserID         VARCHAR(20) NOT NULL,
    EntryID        VARCHAR(50) NOT NULL,
    IsWrite        BOOLEAN NOT NULL DEFAULT 0,
    IsView         BOOLEAN NOT NULL DEFAULT 0,
    PRIMARY KEY (CLID, UserID, EntryID)
);

CREATE TABLE CL_tmpUserAllow (
    SessionID      VARCHAR(50) NOT NULL,
    CLID           VARCHAR(20) NOT NULL,
    UserID         VARCHAR(20) NOT NULL,
    EntryID        VARCHAR(50) NOT NULL,
    IsWrite        BOOLEAN NOT NULL DEFAULT 0,
    IsView         BOOLEAN NOT NULL DEFAULT 0,
    PRIMARY KEY (SessionID, UserID, EntryID)
);

CREATE TABLE CL_tblStoreLess (
    StoreID        VARCHAR(50) NOT NULL,
    ItemGrpID      VARCHAR(50) NOT NULL,
    IsLess         BOOLEAN NOT NULL DEFAULT 0,
    PRIMARY KEY (StoreID, ItemGrpID)
);

CREATE TABLE CL_tblObjectLogin (
    ObjectID       VARCHAR(50) NOT NULL PRIMARY KEY,
    Email          VARCHAR(100) NOT NULL DEFAULT '',
    PassText       CHAR(64) NOT NULL DEFAULT '',
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblSigner (
    SignID         VARCHAR(20) NOT NULL PRIMARY KEY,
    SGSigner       VARCHAR(150) NOT NULL DEFAULT '',
    SGTitle        VARCHAR(150) NOT NULL DEFAULT '',
    SGGender       VARCHAR(50) NOT NULL DEFAULT '',
    SGBirthdate    DATE NULL,
    SGReligion     VARCHAR(50) NOT NULL DEFAULT '',
    SGEthnic       VARCHAR(50) NOT NULL DEFAULT '',
    SGIDNo         VARCHAR(20) NOT NULL DEFAULT '',
    SGIDDate       DATE NULL,
    SGIDPalce      VARCHAR(100) NOT NULL DEFAULT '',
    SGIDAddr       VARCHAR(250) NOT NULL DEFAULT '',
    SGRemark       VARCHAR(250) NOT NULL DEFAULT ''
);

DELIMITER //

-- May the user use the row? Always when IsAllow is off, the set-up doesn't restrict the catalog, or the user is an administrator.
CREATE FUNCTION CL_fnAllow(CLID VARCHAR(20), UserID VARCHAR(20), EntryID VARCHAR(50), IsAllow BOOLEAN) RETURNS BOOLEAN READS SQL DATA
BEGIN
    IF NOT IFNULL(IsAllow, 0) THEN RETURN 1; END IF;
    IF NOT IFNULL((SELECT CASE CLID WHEN 'ADD' THEN s.IsAllowADD WHEN 'CLS' THEN s.IsAllowCLS WHEN 'CLA' THEN s.IsAllowCLA ELSE 0 END
                     FROM CL_tblSetup s LIMIT 1), 0) THEN RETURN 1; END IF;
    IF EXISTS (SELECT 1 FROM AD_tblUserList u WHERE u.UserID = UserID AND u.IsAdmin = 1) THEN RETURN 1; END IF;
    RETURN EXISTS (SELECT 1 FROM CL_tblUserAllow a WHERE a.CLID = CLID AND a.UserID = UserID AND a.EntryID = EntryID AND (a.IsWrite = 1 OR a.IsView = 1));
END //

-- For one user (UserID given) every row of the catalog, or for one row (EntryID given) every user, with the rights.
CREATE PROCEDURE CL_spUserAllow_Load(IN CLID VARCHAR(20), IN UserID VARCHAR(20), IN EntryID VARCHAR(50))
BEGIN
    DECLARE tbl, k, nm VARCHAR(64);
    SELECT m.TblName, m.KeyName, IF(m.NameCol = '', m.KeyName, m.NameCol) INTO tbl, k, nm FROM CL_tblIDMap m WHERE m.CLID = CLID;
    IF tbl IS NULL THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Danh mục này chưa được khai báo phân quyền.';
    END IF;
    SET @CL_clid = CLID, @CL_user = IFNULL(UserID, ''), @CL_entry = IFNULL(EntryID, '');
    IF @CL_user <> '' THEN
        SET @CL_sql = CONCAT('SELECT u.UserID, u.UserName, e.`', k, '` AS EntryID, e.`', nm, '` AS EntryName, ',
                             'IFNULL(a.IsWrite, 0) AS IsWrite, IFNULL(a.IsView, 0) AS IsView FROM `', tbl, '` e ',
                             'JOIN AD_tblUserList u ON u.UserID = ? LEFT JOIN CL_tblUserAllow a ON a.CLID = ? AND a.UserID = u.UserID AND a.EntryID = e.`', k, '` ',
                             'ORDER BY e.`', k, '`');
        PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_user, @CL_clid; DEALLOCATE PREPARE CL_stmt;
    ELSE
        SET @CL_sql = CONCAT('SELECT u.UserID, u.UserName, e.`', k, '` AS EntryID, e.`', nm, '` AS EntryName, ',
                             'IFNULL(a.IsWrite, 0) AS IsWrite, IFNULL(a.IsView, 0) AS IsView FROM AD_tblUserList u ',
                             'JOIN `', tbl, '` e ON e.`', k, '` = ? LEFT JOIN CL_tblUserAllow a ON a.CLID = ? AND a.UserID = u.UserID AND a.EntryID = e.`', k, '` ',
                             'ORDER BY u.UserID');
        PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_entry, @CL_clid; DEALLOCATE PREPARE CL_stmt;
    END IF;
END //

CREATE PROCEDURE CL_spUserAllow_Save1(IN SessionID VARCHAR(50), IN CLID VARCHAR(20), IN EntryID VARCHAR(50), IN UserID VARCHAR(20), IN IsWrite BOOLEAN, IN IsView BOOLEAN)
BEGIN
    INSERT INTO CL_tmpUserAllow (SessionID, CLID, UserID, EntryID, IsWrite, IsView)
    VALUES (SessionID, CLID, UserID, EntryID, IFNULL(IsWrite, 0), IFNULL(IsView, 0))
    ON DUPLICATE KEY UPDATE IsWrite = VALUES(IsWrite), IsView = VALUES(IsView);
END //

-- The session's rows replace the user's (or the row's) rights.
CREATE PROCEDURE CL_spUserAllow_Save2(IN SessionID VARCHAR(50), IN CLID VARCHAR(20), IN UserID VARCHAR(20), IN EntryID VARCHAR(50))
BEGIN
    DELETE a FROM CL_tblUserAllow a
     WHERE a.CLID = CLID AND ((IFNULL(UserID, '') <> '' AND a.UserID = UserID) OR (IFNULL(UserID, '') = '' AND a.EntryID = EntryID));
    INSERT INTO CL_tblUserAllow (CLID, UserID, EntryID, IsWrite, IsView)
    SELECT s.CLID, s.UserID, s.EntryID, s.IsWrite, s.IsView FROM CL_tmpUserAllow s
     WHERE s.SessionID = SessionID AND (s.IsWrite = 1 OR s.IsView = 1);
    DELETE s FROM CL_tmpUserAllow s WHERE s.SessionID = SessionID;
END //

CREATE PROCEDURE CL_spStoreList_Get(IN UserID VARCHAR(20), IN IsAllow BOOLEAN, IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblStoreList t WHERE CL_fnAllow(''CLS'', ?, t.StoreID, ?)) q ',
                         CL_fnWhere(`Where`), ' ORDER BY q.StoreID');
    SET @CL_user = IFNULL(UserID, ''), @CL_allow = IFNULL(IsAllow, 0);
    PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_user, @CL_allow; DEALLOCATE PREPARE CL_stmt;
END //

-- Cash and bank accounts (11x), those the user may use.
CREATE PROCEDURE CL_spCashList_Get(IN UserID VARCHAR(20), IN IsAllow BOOLEAN, IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblAccountList t WHERE t.AccountID LIKE ''11%'' AND t.IsParent = 0 ',
                         'AND CL_fnAllow(''CLA'', ?, t.AccountID, ?)) q ', CL_fnWhere(`Where`), ' ORDER BY q.AccountID');
    SET @CL_user = IFNULL(UserID, ''), @CL_allow = IFNULL(IsAllow, 0);
    PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_user, @CL_allow; DEALLOCATE PREPARE CL_stmt;
END //

-- The departments (objects marked IsDepartment) the user may use.
CREATE PROCEDURE CL_spObjectDepart_Load(IN UserID VARCHAR(20), IN IsAllow BOOLEAN)
BEGIN
    SELECT o.ObjectID, o.ObjectName1, o.ObjectName2, o.ObjectName1 AS ObjectName, IFNULL(d.BranchID, '') AS BranchID,
           IFNULL(d.SalaryAcctID, '') AS SalaryAcctID, IFNULL(d.ExpAcctID, '') AS ExpAcctID, o.IsLocked, CL_fnAllow('ADD', UserID, o.ObjectID, 1) AS IsAllow
      FROM CL_tblObjectList o LEFT JOIN CL_tblObjectDepart d ON d.ObjectID = o.ObjectID
     WHERE o.IsDepartment = 1 AND o.IsLocked = 0 AND CL_fnAllow('ADD', UserID, o.ObjectID, IsAllow)
     ORDER BY o.ObjectID;
END //

-- Every item group, marked where the store may go below zero for it.
CREATE PROCEDURE CL_spStoreLess_Get(IN StoreID VARCHAR(50))
BEGIN
    SELECT g.ItemGrpID, g.ItemGrpName1, IFNULL(l.IsLess, 0) AS IsLess
      FROM CL_tblItemGrp g LEFT JOIN CL_tblStoreLess l ON l.StoreID = StoreID AND l.ItemGrpID = g.ItemGrpID
     ORDER BY g.ItemGrpID;
END //

CREATE PROCEDURE CL_spStoreLess_Save(IN StoreID VARCHAR(50), IN ItemGrpID VARCHAR(50), IN IsLess BOOLEAN)
BEGIN
    INSERT INTO CL_tblStoreLess (StoreID, ItemGrpID, IsLess) VALUES (StoreID, ItemGrpID, IFNULL(IsLess, 0))
    ON DUPLICATE KEY UPDATE IsLess = VALUES(IsLess);
END //

CREATE PROCEDURE CL_spIDLock_Set(IN UserID VARCHAR(20), IN CLID VARCHAR(20), IN EntryID VARCHAR(50), IN IsLocked BOOLEAN)
BEGIN
    DECLARE tbl, k VARCHAR(64);
    SELECT m.TblName, m.KeyName INTO tbl, k FROM CL_tblIDMap m WHERE m.CLID = CLID;
    IF tbl IS NULL THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Danh mục này chưa được khai báo để khóa mã.';
    END IF;
    SET @CL_sql = CONCAT('UPDATE `', tbl, '` t SET t.IsLocked = ? WHERE t.`', k, '` = ?');
    SET @CL_lock = IFNULL(IsLocked, 0), @CL_entry = EntryID;
    PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_lock, @CL_entry; DEALLOCATE PREPARE CL_stmt;
END //

-- How many rows of the catalog already have the new code.
CREATE PROCEDURE CL_spIDMove_Chk(IN CLID VARCHAR(20), IN ID2 VARCHAR(50))
BEGIN
    DECLARE tbl, k VARCHAR(64);
    SELECT m.TblName, m.KeyName INTO tbl, k FROM CL_tblIDMap m WHERE m.CLID = CLID;
    IF tbl IS NULL THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Danh mục này chưa được khai báo để đổi mã.';
    END IF;
    SET @CL_sql = CONCAT('SELECT COUNT(*) AS iCount FROM `', tbl, '` t WHERE t.`', k, '` = ?');
    SET @CL_id = ID2;
    PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_id; DEALLOCATE PREPARE CL_stmt;
END //

-- Code ID1 becomes ID2 in the catalog and in every table with a column of the key's name; where ID2 is
-- already there (merge), ID1's row goes. A screen may name the row by the catalog's own key (FL: the card's CardID,
-- while the map names the code column AssetID): the code moved is then that row's.
CREATE PROCEDURE CL_spIDMove_Move(IN UserID VARCHAR(20), IN CLID VARCHAR(20), IN ID1 VARCHAR(50), IN ID2 VARCHAR(50), IN IsDel BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE tbl, k, other, pk VARCHAR(64);
    DECLARE done BOOLEAN DEFAULT 0;
    DECLARE cur CURSOR FOR
        SELECT c.TABLE_NAME FROM information_schema.COLUMNS c JOIN information_schema.TABLES x
            ON x.TABLE_SCHEMA = c.TABLE_SCHEMA AND x.TABLE_NAME = c.TABLE_NAME AND x.TABLE_TYPE = 'BASE TABLE'
         WHERE c.TABLE_SCHEMA = DATABASE() AND c.COLUMN_NAME = k AND c.TABLE_NAME <> tbl AND c.TABLE_NAME NOT LIKE 'z%';
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET done = 1;
    SELECT m.TblName, m.KeyName INTO tbl, k FROM CL_tblIDMap m WHERE m.CLID = CLID;
    IF tbl IS NULL OR IFNULL(ID2, '') = '' THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Danh mục này chưa được khai báo để đổi mã.';
    END IF;
    SET @CL_id1 = ID1, @CL_id2 = ID2;
    SELECT IF(COUNT(*) = 1, MIN(c.COLUMN_NAME), NULL) INTO pk FROM information_schema.COLUMNS c
     WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = tbl AND c.COLUMN_KEY = 'PRI';
    IF pk <> k THEN
        SET @CL_sql = CONCAT('SELECT IFNULL((SELECT t.`', k, '` FROM `', tbl, '` t WHERE t.`', pk, '` = ?), ?) INTO @CL_id1');
        PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_id1, @CL_id1; DEALLOCATE PREPARE CL_stmt;
    END IF;
    SET @CL_sql = CONCAT('SELECT COUNT(*) INTO @CL_n FROM `', tbl, '` t WHERE t.`', k, '` = ?');
    PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_id2; DEALLOCATE PREPARE CL_stmt;
    IF @CL_n > 0 THEN
        IF IFNULL(IsDel, 1) THEN
            SET @CL_sql = CONCAT('DELETE t FROM `', tbl, '` t WHERE t.`', k, '` = ?');
            PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_id1; DEALLOCATE PREPARE CL_stmt;
        END IF;
    ELSE
        SET @CL_sql = CONCAT('UPDATE `', tbl, '` t SET t.`', k, '` = ? WHERE t.`', k, '` = ?');
        PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_id2, @CL_id1; DEALLOCATE PREPARE CL_stmt;
    END IF;
    OPEN cur;
    refs: LOOP
        FETCH cur INTO other;
        IF done THEN LEAVE refs; END IF;
        SET @CL_sql = CONCAT('UPDATE IGNORE `', other, '` t SET t.`', k, '` = ? WHERE t.`', k, '` = ?');
        PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_id2, @CL_id1; DEALLOCATE PREPARE CL_stmt;
    END LOOP;
    CLOSE cur;
END //

CREATE PROCEDURE CL_spObjectLogin_Get(IN ObjectID VARCHAR(50))
BEGIN
    SELECT l.ObjectID, o.ObjectName1, IFNULL(l.Email, o.Email) AS Email
      FROM CL_tblObjectList o LEFT JOIN CL_tblObjectLogin l ON l.ObjectID = o.ObjectID
     WHERE o.ObjectID = ObjectID;
END //

-- Sets the object's login e-mail and a new password (kept as its SHA-256).
CREATE PROCEDURE CL_spObjectLogin_Reset(IN ObjectID VARCHAR(50), IN Email VARCHAR(100), IN PassText VARCHAR(100), IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO CL_tblObjectLogin (ObjectID, Email, PassText, CreatorID)
    VALUES (ObjectID, IFNULL(Email, ''), SHA2(IFNULL(PassText, ''), 256), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE Email = VALUES(Email), PassText = VALUES(PassText), CreatorID = VALUES(CreatorID), CreatedDate = CURRENT_TIMESTAMP;
END //

CREATE PROCEDURE CL_spSigner_Save(IN SignID VARCHAR(20), IN SGSigner VARCHAR(150), IN SGTitle VARCHAR(150), IN SGGender VARCHAR(50), IN SGBirthdate DATE, IN SGReligion VARCHAR(50), IN SGEthnic VARCHAR(50), IN SGIDNo VARCHAR(20), IN SGIDDate DATE, IN SGIDPalce VARCHAR(100), IN SGIDAddr VARCHAR(250), IN SGRemark VARCHAR(250))
BEGIN
    INSERT INTO CL_tblSigner (SignID, SGSigner, SGTitle, SGGender, SGBirthdate, SGReligion, SGEthnic, SGIDNo, SGIDDate, SGIDPalce, SGIDAddr, SGRemark)
    VALUES (SignID, IFNULL(SGSigner, ''), IFNULL(SGTitle, ''), IFNULL(SGGender, ''), SGBirthdate, IFNULL(SGReligion, ''), IFNULL(SGEthnic, ''),
            IFNULL(SGIDNo, ''), SGIDDate, IFNULL(SGIDPalce, ''), IFNULL(SGIDAddr, ''), IFNULL(SGRemark, ''))
    ON DUPLICATE KEY UPDATE SGSigner = VALUES(SGSigner), SGTitle = VALUES(SGTitle), SGGender = VALUES(SGGender), SGBirthdate = VALUES(SGBirthdate),
                            SGReligion = VALUES(SGReligion), SGEthnic = VALUES(SGEthnic), SGIDNo = VALUES(SGIDNo), SGIDDate = VALUES(SGIDDate),
                            SGIDPalce = VALUES(SGIDPalce), SGIDAddr = VALUES(SGIDAddr), SGRemark = VALUES(SGRemark);
END //

-- A job for each (semi-)finished item (iItem 7, 8) that has none; returns the job list.
CREATE PROCEDURE CL_spJobList_FI(IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO CL_tblJobList (JobID, JobName1, JobName2, IsProduct, CreatorID)
    SELECT i.ItemID, i.ItemName1, i.ItemName2, 1, IFNULL(CreatorID, '') FROM CL_tblItemList i
     WHERE i.iItem IN (7, 8) AND i.IsLocked = 0 AND NOT EXISTS (SELECT 1 FROM CL_tblJobList j WHERE j.JobID = i.ItemID);
    SELECT t.* FROM CL_tblJobList t ORDER BY t.JobID;
END //

CREATE PROCEDURE CL_spPMpack_Tags()
BEGIN
    SELECT DISTINCT p.TagsName FROM CL_tblPMpack p WHERE p.TagsName <> '' AND p.IsLocked = 0 ORDER BY p.TagsName;
END //

-- The objects (filter on the list's columns), into z<OutputName>_CL_prtObjectList for the report.
CREATE PROCEDURE CL_prtObjectList(IN iSPC TINYINT UNSIGNED, IN `Where` TEXT, IN OutputName VARCHAR(100))
BEGIN
    SET @CL_tbl = CONCAT('`z', REPLACE(OutputName, '`', ''), '_CL_prtObjectList`');
    SET @CL_sql = CONCAT('DROP TABLE IF EXISTS ', @CL_tbl);
    PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt; DEALLOCATE PREPARE CL_stmt;
    SET @CL_sql = CONCAT('CREATE TABLE ', @CL_tbl, ' AS SELECT q.* FROM (SELECT t.*, g.ObjGrpName1 AS ObjGrpName FROM CL_tblObjectList t ',
                         'LEFT JOIN CL_tblObjectGrp g ON g.ObjGrpID = t.ObjGrpID) q ', CL_fnWhere(`Where`), ' ORDER BY q.ObjectID');
    PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt; DEALLOCATE PREPARE CL_stmt;
END //

-- A job for each numbered sales order that has none (JobID: the order's number, SOMRowID: the order); returns the job list.
CREATE PROCEDURE CL_spJobList_SO(IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO CL_tblJobList (JobID, JobName1, JobName2, SOMRowID, CreatorID)
    SELECT o.OrderID, IF(MIN(o.Memo1) <> '', MIN(o.Memo1), IFNULL(MIN(b.ObjectName1), '')), MIN(o.Memo2), MIN(o.MRowID), IFNULL(CreatorID, '')
      FROM SM_tblOrder o LEFT JOIN CL_tblObjectList b ON b.ObjectID = o.ObjectID
     WHERE o.OrderID <> '' AND NOT EXISTS (SELECT 1 FROM CL_tblJobList j WHERE j.JobID = o.OrderID OR j.SOMRowID = o.MRowID)
     GROUP BY o.OrderID;
    SELECT t.* FROM CL_tblJobList t ORDER BY t.JobID;
END //

DELIMITER ;

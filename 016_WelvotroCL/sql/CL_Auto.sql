-- Code numbering rules (CLW1): a rule's parts, the lists of fixed texts a part picks from, and the codes given out.

CREATE TABLE CL_tblAuto (
    AutoID         VARCHAR(50) NOT NULL PRIMARY KEY,
    AutoName1      VARCHAR(250) NOT NULL DEFAULT '',
    iGroup         TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iChar          TINYINT UNSIGNED NOT NULL DEFAULT 12,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblAutoDetail (
    RowID          VARCHAR(50) NOT NULL PRIMARY KEY,
    AutoID         VARCHAR(50) NOT NULL DEFAULT '',
    AutoType       TINYINT UNSIGNED NOT NULL DEFAULT 1,
    iChar          TINYINT UNSIGNED NOT NULL DEFAULT 0,
    AutoText       VARCHAR(50) NOT NULL DEFAULT '',
    Remark         VARCHAR(250) NOT NULL DEFAULT '',
    iRow           TINYINT UNSIGNED NOT NULL DEFAULT 0,
    KEY (AutoID)
);

CREATE TABLE CL_tblAutoText (
    RowID          VARCHAR(50) NOT NULL PRIMARY KEY,
    AutoText       VARCHAR(50) NOT NULL DEFAULT '',
    ListID         VARCHAR(50) NOT NULL DEFAULT '',
    ListName       VARCHAR(250) NOT NULL DEFAULT '',
    KEY (AutoText)
);

CREATE TABLE CL_tblAutoLog (
    iRowID         INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID         VARCHAR(50) NOT NULL DEFAULT '',
    MenuID         VARCHAR(20) NOT NULL DEFAULT '',
    AutoID         VARCHAR(50) NOT NULL DEFAULT '',
    EntryID        VARCHAR(100) NOT NULL DEFAULT '',
    ARowID         VARCHAR(50) NOT NULL DEFAULT '',
    ListID         VARCHAR(50) NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (MenuID, EntryID)
);

DELIMITER //

CREATE PROCEDURE CL_spAuto_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblAuto t) q ', CL_fnWhere(`Where`), ' ORDER BY q.AutoID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

-- The rule's parts follow (CL_spAutoDetail_Save gets every one of them), so the old parts go.
CREATE PROCEDURE CL_spAuto_Save(IN AutoID VARCHAR(50), IN AutoName1 VARCHAR(250), IN iGroup TINYINT UNSIGNED, IN iChar TINYINT UNSIGNED)
BEGIN
    INSERT INTO CL_tblAuto (AutoID, AutoName1, iGroup, iChar) VALUES (AutoID, IFNULL(AutoName1, ''), IFNULL(iGroup, 3), IFNULL(iChar, 12))
    ON DUPLICATE KEY UPDATE AutoName1 = VALUES(AutoName1), iGroup = VALUES(iGroup), iChar = VALUES(iChar);
    DELETE d FROM CL_tblAutoDetail d WHERE d.AutoID = AutoID;
END //

CREATE PROCEDURE CL_spAuto_Del(IN AutoID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblAutoLog u WHERE u.AutoID = AutoID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE d FROM CL_tblAutoDetail d WHERE d.AutoID = AutoID;
    DELETE t FROM CL_tblAuto t WHERE t.AutoID = AutoID;
END //

CREATE PROCEDURE CL_spAutoDetail_Load(IN AutoID VARCHAR(50))
BEGIN
    SELECT d.RowID, d.AutoID, d.AutoType, '' AS AutoTypeName, d.iChar, d.AutoText, d.Remark, d.iRow
      FROM CL_tblAutoDetail d
     WHERE d.AutoID = AutoID ORDER BY d.iRow;
END //

CREATE PROCEDURE CL_spAutoDetail_Save(IN AutoID VARCHAR(50), IN RowID VARCHAR(50), IN AutoType TINYINT UNSIGNED, IN iChar TINYINT UNSIGNED, IN AutoText VARCHAR(50), IN Remark VARCHAR(250), IN iRow TINYINT UNSIGNED, IN RowState VARCHAR(10))
BEGIN
    IF RowState = 'Deleted' THEN
        DELETE d FROM CL_tblAutoDetail d WHERE d.RowID = RowID;
    ELSE
        INSERT INTO CL_tblAutoDetail (RowID, AutoID, AutoType, iChar, AutoText, Remark, iRow)
        VALUES (IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), AutoID, IFNULL(AutoType, 1), IFNULL(iChar, 0),
                IFNULL(AutoText, ''), IFNULL(Remark, ''), IFNULL(iRow, 0))
        ON DUPLICATE KEY UPDATE AutoID = VALUES(AutoID), AutoType = VALUES(AutoType), iChar = VALUES(iChar),
                                AutoText = VALUES(AutoText), Remark = VALUES(Remark), iRow = VALUES(iRow);
    END IF;
END //

CREATE PROCEDURE CL_spAutoText_Get(IN AutoText VARCHAR(50))
BEGIN
    SELECT t.RowID, t.AutoText, t.ListID, t.ListName FROM CL_tblAutoText t WHERE t.AutoText = AutoText ORDER BY t.ListID;
END //

-- A row without RowID is the text's row with that ListID, or a new one.
CREATE PROCEDURE CL_spAutoText_Save(IN AutoText VARCHAR(50), IN RowID VARCHAR(50), IN ListID VARCHAR(50), IN ListName VARCHAR(250))
BEGIN
    DECLARE id VARCHAR(50) DEFAULT IFNULL(RowID, '');
    IF id = '' THEN
        SELECT IFNULL(MAX(t.RowID), '') INTO id FROM CL_tblAutoText t WHERE t.AutoText = AutoText AND t.ListID = ListID;
    END IF;
    IF id = '' THEN SET id = REPLACE(UUID(), '-', ''); END IF;
    INSERT INTO CL_tblAutoText (RowID, AutoText, ListID, ListName) VALUES (id, IFNULL(AutoText, ''), IFNULL(ListID, ''), IFNULL(ListName, ''))
    ON DUPLICATE KEY UPDATE AutoText = VALUES(AutoText), ListID = VALUES(ListID), ListName = VALUES(ListName);
END //

CREATE PROCEDURE CL_spAutoText_Del(IN RowID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblAutoText t WHERE t.RowID = RowID;
END //

-- The rule's parts, each with an empty ListID for the user to fill (ARowID: the part).
CREATE PROCEDURE CL_spAutoLog_Load(IN AutoID VARCHAR(50))
BEGIN
    SELECT d.RowID AS ARowID, d.AutoType, '' AS AutoTypeName, d.iChar, d.AutoText, d.Remark, d.iRow,
           IF(d.AutoType = 1, d.AutoText, '') AS ListID
      FROM CL_tblAutoDetail d
     WHERE d.AutoID = AutoID ORDER BY d.iRow;
END //

-- The parts of the highest code given out under the rule that fits the pattern (% stands for the running numbers).
CREATE PROCEDURE CL_spAutoLog_Last(IN MenuID VARCHAR(20), IN AutoID VARCHAR(50), IN EntryID VARCHAR(100))
BEGIN
    DECLARE m VARCHAR(50);
    SELECT l.MRowID INTO m FROM CL_tblAutoLog l
     WHERE l.MenuID = MenuID AND l.AutoID = AutoID AND l.EntryID LIKE EntryID
     ORDER BY l.EntryID DESC, l.iRowID DESC LIMIT 1;
    SELECT l.ARowID, l.ListID FROM CL_tblAutoLog l JOIN CL_tblAutoDetail d ON d.RowID = l.ARowID
     WHERE l.MRowID = m ORDER BY d.iRow;
END //

-- The codes already given out on the menu that fit the code or pattern.
CREATE PROCEDURE CL_spAutoLog_Chk(IN MenuID VARCHAR(20), IN EntryID VARCHAR(100))
BEGIN
    SELECT DISTINCT l.MenuID, l.AutoID, l.EntryID, l.MRowID, l.CreatedDate FROM CL_tblAutoLog l
     WHERE l.MenuID = MenuID AND l.EntryID LIKE EntryID ORDER BY l.EntryID;
END //

CREATE PROCEDURE CL_spAutoLog_Save(IN MRowID VARCHAR(50), IN MenuID VARCHAR(20), IN AutoID VARCHAR(50), IN EntryID VARCHAR(100), IN ARowID VARCHAR(50), IN ListID VARCHAR(50))
BEGIN
    INSERT INTO CL_tblAutoLog (MRowID, MenuID, AutoID, EntryID, ARowID, ListID)
    VALUES (MRowID, IFNULL(MenuID, ''), IFNULL(AutoID, ''), IFNULL(EntryID, ''), IFNULL(ARowID, ''), IFNULL(ListID, ''));
END //

DELIMITER ;

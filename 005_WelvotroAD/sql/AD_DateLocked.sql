-- Transactions and the per-user date locks (AD_cmbTransList, AD_clsDateLocked, AD_frmDateLockedCopy, JS_DateLocked).

CREATE TABLE AD_tblTransList (
    TransID    VARCHAR(10)  NOT NULL PRIMARY KEY,
    TransName1 VARCHAR(200) NOT NULL DEFAULT '',
    TransName2 VARCHAR(200) NOT NULL DEFAULT '',
    ModuleID   VARCHAR(10)  NOT NULL DEFAULT '',
    iRow       INT          NOT NULL DEFAULT 0
);

-- iLocked 0: open; 1: open from iDate1 days before today to iDate2 days after it; 2: closed.
CREATE TABLE AD_tblDateLocked (
    RowID     VARCHAR(20) NOT NULL,
    UserID    VARCHAR(20) NOT NULL,
    TransID   VARCHAR(10) NOT NULL,
    iLocked   TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iDate1    TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iDate2    TINYINT UNSIGNED NOT NULL DEFAULT 0,
    PRIMARY KEY (UserID, TransID)
);

DELIMITER //

CREATE PROCEDURE AD_spTransList_Find(IN `Where` TEXT, IN LangID VARCHAR(5))
BEGIN
    SET @AD_sql = CONCAT('SELECT TransID, IF(? = ''EG'' AND TransName2 <> '''', TransName2, TransName1) AS TransName, ModuleID ',
                         'FROM AD_tblTransList ', IFNULL(`Where`, ''), ' ORDER BY iRow, TransID');
    SET @AD_lang = IFNULL(LangID, 'VN');
    PREPARE AD_stmt FROM @AD_sql;
    EXECUTE AD_stmt USING @AD_lang;
    DEALLOCATE PREPARE AD_stmt;
END //

-- Every transaction with the user's lock on it (none set: open).
CREATE PROCEDURE AD_spDateLocked_Load(IN UserID VARCHAR(20))
BEGIN
    SELECT IFNULL(d.RowID, CONCAT(UserID, '.', t.TransID)) AS RowID, t.ModuleID, t.TransID, t.TransName1 AS TransName,
           IFNULL(d.iLocked, 0) AS iLocked, IFNULL(d.iDate1, 0) AS iDate1, IFNULL(d.iDate2, 0) AS iDate2
      FROM AD_tblTransList t
      LEFT JOIN AD_tblDateLocked d ON d.UserID = UserID AND d.TransID = t.TransID
     ORDER BY t.ModuleID, t.iRow, t.TransID;
END //

CREATE PROCEDURE AD_spDateLocked_Del(IN UserID VARCHAR(20))
BEGIN
    DELETE d FROM AD_tblDateLocked d WHERE d.UserID = UserID;
END //

CREATE PROCEDURE AD_spDateLocked_Save(IN RowID VARCHAR(20), IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN iLocked TINYINT,
    IN iDate1 TINYINT, IN iDate2 TINYINT)
BEGIN
    INSERT INTO AD_tblDateLocked (RowID, UserID, TransID, iLocked, iDate1, iDate2)
    VALUES (IFNULL(RowID, ''), UserID, TransID, IFNULL(iLocked, 0), IFNULL(iDate1, 0), IFNULL(iDate2, 0))
    ON DUPLICATE KEY UPDATE iLocked = VALUES(iLocked), iDate1 = VALUES(iDate1), iDate2 = VALUES(iDate2);
END //

CREATE PROCEDURE AD_spDateLocked_Copy(IN UserID1 VARCHAR(20), IN UserID2 VARCHAR(20))
BEGIN
    DELETE d FROM AD_tblDateLocked d WHERE d.UserID = UserID2;
    INSERT INTO AD_tblDateLocked (RowID, UserID, TransID, iLocked, iDate1, iDate2)
    SELECT CONCAT(UserID2, '.', d.TransID), UserID2, d.TransID, d.iLocked, d.iDate1, d.iDate2 FROM AD_tblDateLocked d WHERE d.UserID = UserID1;
END //

-- Whether the user may enter a document of TransID dated Date: IsLocked with the open range Date1..Date2.
CREATE PROCEDURE AD_spDateLocked_Get1(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN iRange TINYINT, IN `Date` DATETIME)
BEGIN
    SELECT (d.iLocked = 2 OR (d.iLocked = 1 AND DATE(`Date`) NOT BETWEEN CURDATE() - INTERVAL d.iDate1 DAY AND CURDATE() + INTERVAL d.iDate2 DAY)) AS IsLocked,
           IF(d.iLocked = 2, CURDATE(), CURDATE() - INTERVAL d.iDate1 DAY) AS Date1,
           IF(d.iLocked = 2, CURDATE(), CURDATE() + INTERVAL d.iDate2 DAY) AS Date2
      FROM AD_tblDateLocked d
     WHERE d.UserID = UserID AND d.TransID = TransID;
END //

DELIMITER ;

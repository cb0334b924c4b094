-- Transactions, their setup (JS_clsTrans, AD_frmTransSetup), the per-user date locks (AD_cmbTransList, AD_clsDateLocked, AD_frmDateLockedCopy, JS_DateLocked) and the period lock (JS_PeriodLocked).

CREATE TABLE AD_tblTransList (
    TransID    VARCHAR(10)  NOT NULL PRIMARY KEY,
    TransName1 VARCHAR(200) NOT NULL DEFAULT '',
    TransName2 VARCHAR(200) NOT NULL DEFAULT '',
    ModuleID   VARCHAR(10)  NOT NULL DEFAULT '',
    IsTrans    BOOLEAN      NOT NULL DEFAULT 1,
    IsInventory BOOLEAN     NOT NULL DEFAULT 0,
    IsJournal  BOOLEAN      NOT NULL DEFAULT 0,
    iRow       INT          NOT NULL DEFAULT 0
);

CREATE TABLE AD_tblTransSetup (
    TransID  VARCHAR(10) NOT NULL PRIMARY KEY,
    CodeID   VARCHAR(10) NOT NULL DEFAULT '',
    iData    TINYINT UNSIGNED NOT NULL DEFAULT 1,
    IsAuto   BOOLEAN     NOT NULL DEFAULT 1,
    IsApp    BOOLEAN     NOT NULL DEFAULT 1,
    iMsg     TINYINT UNSIGNED NOT NULL DEFAULT 1,
    iLoad    TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iInherit TINYINT UNSIGNED NOT NULL DEFAULT 0,
    AutoText VARCHAR(50) NOT NULL DEFAULT ''
);

-- A number's [Custom] part (AD_clsTransCode): the code of a transaction's custom value (SO, PO: "1" with the parent box ticked).
CREATE TABLE AD_tblTransCZ (
    TransID  VARCHAR(10) NOT NULL,
    CustomID VARCHAR(20) NOT NULL,
    CodeID   VARCHAR(10) NOT NULL DEFAULT '',
    PRIMARY KEY (TransID, CustomID)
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

-- Whether period PeriodID lies outside the open window of module group iRange (AD_tblSetup: 1 PeriodID1..2, 2 PeriodID3..4, 3 PeriodID5..6).
CREATE PROCEDURE AD_spDateLocked_Get2(IN PeriodID VARCHAR(10), IN iRange TINYINT)
BEGIN
    SELECT w.PeriodID1, w.PeriodID2,
           ((w.PeriodID1 <> '' AND PeriodID < w.PeriodID1) OR (w.PeriodID2 <> '' AND PeriodID > w.PeriodID2)) AS IsLocked
      FROM (SELECT CASE iRange WHEN 2 THEN s.PeriodID3 WHEN 3 THEN s.PeriodID5 ELSE s.PeriodID1 END AS PeriodID1,
                   CASE iRange WHEN 2 THEN s.PeriodID4 WHEN 3 THEN s.PeriodID6 ELSE s.PeriodID2 END AS PeriodID2
              FROM AD_tblSetup s LIMIT 1) w;
END //

-- Every transaction with its setup (where none is saved, the code and pattern that AD_clsTransCode numbers it by).
CREATE PROCEDURE AD_spTransSetup_Load(IN LangID VARCHAR(5))
BEGIN
    SELECT t.TransID, IF(LangID = 'EG' AND t.TransName2 <> '', t.TransName2, t.TransName1) AS TransName, t.ModuleID, t.IsTrans,
           IFNULL(s.CodeID, t.TransID) AS CodeID, IFNULL(s.iData, 1) AS iData, IFNULL(s.IsAuto, TRUE) AS IsAuto, IFNULL(s.IsApp, TRUE) AS IsApp,
           IFNULL(s.iMsg, 1) AS iMsg, IFNULL(s.iLoad, 0) AS iLoad, IFNULL(s.iInherit, 0) AS iInherit,
           IFNULL(s.AutoText, '[Branch]|[Trans]|[Data]|[yyMM]|-|####') AS AutoText
      FROM AD_tblTransList t
      LEFT JOIN AD_tblTransSetup s ON s.TransID = t.TransID
     ORDER BY t.ModuleID, t.iRow, t.TransID;
END //

CREATE PROCEDURE AD_spTransSetup_Get(IN TransID VARCHAR(10))
BEGIN
    SELECT t.TransID, IFNULL(s.CodeID, '') AS CodeID, IFNULL(s.iData, 1) AS iData, IFNULL(s.IsAuto, TRUE) AS IsAuto,
           IFNULL(s.IsApp, TRUE) AS IsApp, IFNULL(s.iMsg, 1) AS iMsg, IFNULL(s.iLoad, 0) AS iLoad, IFNULL(s.iInherit, 0) AS iInherit,
           IFNULL(s.AutoText, '') AS AutoText
      FROM AD_tblTransList t
      LEFT JOIN AD_tblTransSetup s ON s.TransID = t.TransID
     WHERE t.TransID = TransID;
END //

-- One grid row: saved (a deleted row drops the transaction's setup).
CREATE PROCEDURE AD_spTransSetup_Save(IN TransID VARCHAR(10), IN CodeID VARCHAR(10), IN iData TINYINT, IN IsAuto BOOLEAN, IN IsApp BOOLEAN,
    IN iMsg TINYINT, IN iLoad TINYINT, IN iInherit TINYINT, IN AutoText VARCHAR(50), IN RowState VARCHAR(20))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        DELETE s FROM AD_tblTransSetup s WHERE s.TransID = TransID;
    ELSE
        INSERT INTO AD_tblTransSetup (TransID, CodeID, iData, IsAuto, IsApp, iMsg, iLoad, iInherit, AutoText)
        VALUES (TransID, IFNULL(CodeID, ''), IFNULL(iData, 1), IFNULL(IsAuto, 0), IFNULL(IsApp, 0), IFNULL(iMsg, 0), IFNULL(iLoad, 0),
                IFNULL(iInherit, 0), IFNULL(AutoText, ''))
        ON DUPLICATE KEY UPDATE CodeID = VALUES(CodeID), iData = VALUES(iData), IsAuto = VALUES(IsAuto), IsApp = VALUES(IsApp),
                iMsg = VALUES(iMsg), iLoad = VALUES(iLoad), iInherit = VALUES(iInherit), AutoText = VALUES(AutoText);
    END IF;
END //

DELIMITER ;

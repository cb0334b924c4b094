-- AP's shared lookups over every part's documents (the task panel's notices and references, the barcode bar's entry code,
-- Func.AP_EntryUpd), the users running a processing job (Func.AP_spExec) and the voucher rules (AP_clsFramework).

-- A user running a processing job of MenuID's group (ERP: costing, HRM: payroll) while the row stands.
CREATE TABLE AD_tblUserExec (
    MenuID   VARCHAR(10) NOT NULL,
    UserID   VARCHAR(20) NOT NULL,
    ExecDate DATETIME    NOT NULL DEFAULT CURRENT_TIMESTAMP,
    PRIMARY KEY (MenuID, UserID)
);

-- The voucher rules a TransID (per user) and a rule code (CodeID, e.g. PO2); u<name> tells whether f<name> applies to the code.
CREATE TABLE AP_tblFrame2List (
    TransID      VARCHAR(10) NOT NULL,
    CreatorID    VARCHAR(20) NOT NULL,
    tChangeQty   TINYINT UNSIGNED NOT NULL DEFAULT 0,
    tChangeUnit  TINYINT UNSIGNED NOT NULL DEFAULT 0,
    tPerClosed   TINYINT UNSIGNED NOT NULL DEFAULT 0,
    tClosedSO    TINYINT UNSIGNED NOT NULL DEFAULT 0,
    cFarDueDebt  TINYINT UNSIGNED NOT NULL DEFAULT 0,
    vPrintMenu   TINYINT UNSIGNED NOT NULL DEFAULT 0,
    vPrintStatus TINYINT UNSIGNED NOT NULL DEFAULT 0,
    PRIMARY KEY (TransID, CreatorID)
);

CREATE TABLE AP_tblFrame2Sub (
    CodeID       VARCHAR(10)  NOT NULL PRIMARY KEY,
    TransID      VARCHAR(10)  NOT NULL,
    CodeName     VARCHAR(250) NOT NULL DEFAULT '',
    IsDisable    BOOLEAN      NOT NULL DEFAULT 0,
    fQtyLess     DECIMAL(18,4) NOT NULL DEFAULT 0,
    fQtyMore     DECIMAL(18,4) NOT NULL DEFAULT 0,
    fMarginPlus  TINYINT UNSIGNED NOT NULL DEFAULT 0,
    fChangeItem  TINYINT UNSIGNED NOT NULL DEFAULT 0,
    fChangeUnit  TINYINT UNSIGNED NOT NULL DEFAULT 0,
    fFarDevDate  INT          NOT NULL DEFAULT 0,
    fFarDeadDate INT          NOT NULL DEFAULT 0,
    uQtyLess     BOOLEAN      NOT NULL DEFAULT 0,
    uQtyMore     BOOLEAN      NOT NULL DEFAULT 0,
    uMarginPlus  BOOLEAN      NOT NULL DEFAULT 0,
    uChangeItem  BOOLEAN      NOT NULL DEFAULT 0,
    uChangeUnit  BOOLEAN      NOT NULL DEFAULT 0,
    uFarDevDate  BOOLEAN      NOT NULL DEFAULT 0,
    uFarDeadDate BOOLEAN      NOT NULL DEFAULT 0,
    KEY (TransID)
);

DELIMITER //

-- The other users running a job of MenuID (the second column names the user).
CREATE PROCEDURE AD_spUserExec_Get(IN MenuID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    SELECT x.MenuID, CONCAT(x.UserID, ' - ', IFNULL(u.UserName, '')) AS UserName, x.UserID, x.ExecDate
      FROM AD_tblUserExec x LEFT JOIN AD_tblUserList u ON u.UserID = x.UserID
     WHERE x.MenuID = MenuID AND x.UserID <> IFNULL(UserID, '');
END //

-- The notices sent on the document MRowID of MenuID, with their recipients.
CREATE PROCEDURE AP_spMsg_Load(IN MenuID VARCHAR(10), IN MRowID VARCHAR(20), IN EntryID VARCHAR(50))
BEGIN
    SELECT m.MRowID, m.PRowID, m.MenuID, IFNULL(l.MenuName1, '') AS MenuName, m.RMRowID, m.EntryID, m.SenderID,
           IFNULL(u.UserName, '') AS SenderName, m.SubjText, m.MsgText,
           IFNULL((SELECT GROUP_CONCAT(r.RecipientID ORDER BY r.RecipientID SEPARATOR ', ') FROM AP_tblMsgRec r WHERE r.MRowID = m.MRowID), '') AS Recipients,
           m.CreatedDate
      FROM AP_tblMsg m
      LEFT JOIN AD_tblMenuList l ON l.MenuID = m.MenuID
      LEFT JOIN AD_tblUserList u ON u.UserID = m.SenderID
     WHERE m.MenuID = MenuID AND m.RMRowID = MRowID
     ORDER BY m.CreatedDate DESC, m.MRowID DESC;
END //

-- The documents MRowID inherits from or passes on to: a line (any table with MRowID and an <X>MRowID column) of one names
-- the other; the documents are found in the tables of AP_tblEntryMap.
CREATE PROCEDURE AP_spEntryID_Ref(IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN EntryID VARCHAR(50))
BEGIN
    DECLARE done INT DEFAULT 0;
    DECLARE t, c, k, d VARCHAR(64);
    DECLARE links CURSOR FOR
        SELECT x.TABLE_NAME, x.COLUMN_NAME FROM information_schema.COLUMNS x
         WHERE x.TABLE_SCHEMA = DATABASE() AND x.COLUMN_NAME LIKE '%MRowID' AND x.COLUMN_NAME <> 'MRowID' AND x.TABLE_NAME <> 'AP_tblMsg'
           AND EXISTS (SELECT 1 FROM information_schema.COLUMNS y WHERE y.TABLE_SCHEMA = x.TABLE_SCHEMA AND y.TABLE_NAME = x.TABLE_NAME AND y.COLUMN_NAME = 'MRowID');
    DECLARE docs CURSOR FOR
        SELECT DISTINCT m.TblName, m.IDName, m.DateName FROM AP_tblEntryMap m
         WHERE (SELECT COUNT(*) FROM information_schema.COLUMNS c WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = m.TblName
                   AND c.COLUMN_NAME IN ('MRowID', 'TransID', 'Memo1', m.IDName, m.DateName)) = 5;
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET done = 1;
    DROP TEMPORARY TABLE IF EXISTS AP_tmpRef;
    CREATE TEMPORARY TABLE AP_tmpRef (MRowID VARCHAR(20) NOT NULL PRIMARY KEY);
    DROP TEMPORARY TABLE IF EXISTS AP_tmpRefDoc;
    CREATE TEMPORARY TABLE AP_tmpRefDoc (TransID VARCHAR(10), MRowID VARCHAR(20), EntryID VARCHAR(50), EntryDate DATE, Memo1 VARCHAR(250));
    SET @AP_m = MRowID;
    OPEN links;
    read_links: LOOP
        FETCH links INTO t, c;
        IF done THEN LEAVE read_links; END IF;
        SET @AP_sql = CONCAT('INSERT IGNORE INTO AP_tmpRef SELECT DISTINCT l.MRowID FROM `', t, '` l WHERE l.`', c, '` = ? AND l.MRowID <> ''''');
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_m; DEALLOCATE PREPARE AP_stmt;
        SET @AP_sql = CONCAT('INSERT IGNORE INTO AP_tmpRef SELECT DISTINCT l.`', c, '` FROM `', t, '` l WHERE l.MRowID = ? AND l.`', c, '` <> ''''');
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_m; DEALLOCATE PREPARE AP_stmt;
    END LOOP;
    CLOSE links;
    SET done = 0;
    OPEN docs;
    read_docs: LOOP
        FETCH docs INTO t, k, d;
        IF done THEN LEAVE read_docs; END IF;
        SET @AP_sql = CONCAT('INSERT INTO AP_tmpRefDoc SELECT e.TransID, e.MRowID, e.`', k, '`, e.`', d, '`, e.Memo1 FROM `', t,
                             '` e JOIN AP_tmpRef r ON r.MRowID = e.MRowID');
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt; DEALLOCATE PREPARE AP_stmt;
    END LOOP;
    CLOSE docs;
    SELECT r.TransID, IFNULL(l.TransName1, '') AS TransName, r.MRowID, r.EntryID, r.EntryDate, r.Memo1
      FROM AP_tmpRefDoc r LEFT JOIN AD_tblTransList l ON l.TransID = r.TransID
     ORDER BY r.EntryDate, r.EntryID;
    DROP TEMPORARY TABLE AP_tmpRef;
    DROP TEMPORARY TABLE AP_tmpRefDoc;
END //

-- The document whose number (or MRowID) is the scanned entry code (AP_ucBarcode sends it as SessionID).
CREATE PROCEDURE AP_spShortcut(IN SessionID VARCHAR(50))
BEGIN
    DECLARE done INT DEFAULT 0;
    DECLARE t, k VARCHAR(64);
    DECLARE docs CURSOR FOR
        SELECT DISTINCT m.TblName, m.IDName FROM AP_tblEntryMap m
         WHERE (SELECT COUNT(*) FROM information_schema.COLUMNS c WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = m.TblName
                   AND c.COLUMN_NAME IN ('MRowID', 'TransID', m.IDName)) = 3;
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET done = 1;
    DROP TEMPORARY TABLE IF EXISTS AP_tmpShortcut;
    CREATE TEMPORARY TABLE AP_tmpShortcut (TransID VARCHAR(10), MRowID VARCHAR(20), EntryID VARCHAR(50));
    SET @AP_code = IFNULL(SessionID, '');
    OPEN docs;
    read_docs: LOOP
        FETCH docs INTO t, k;
        IF done THEN LEAVE read_docs; END IF;
        SET @AP_sql = CONCAT('INSERT INTO AP_tmpShortcut SELECT e.TransID, e.MRowID, e.`', k, '` FROM `', t, '` e WHERE e.`', k,
                             '` = ? OR e.MRowID = ?');
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_code, @AP_code; DEALLOCATE PREPARE AP_stmt;
    END LOOP;
    CLOSE docs;
    SELECT s.EntryID, s.TransID, s.MRowID FROM AP_tmpShortcut s WHERE @AP_code <> '';
    DROP TEMPORARY TABLE AP_tmpShortcut;
END //

-- Sets one column of the row MRowID of a table: the value of the column's type (text, number or date) is written.
CREATE PROCEDURE AP_spEntry_Upd(IN MRowID VARCHAR(20), IN TblName VARCHAR(64), IN ColName VARCHAR(64), IN ValText VARCHAR(4000),
    IN ValDec DECIMAL(18,4), IN ValDate DATETIME, IN UserID VARCHAR(20))
BEGIN
    DECLARE ty VARCHAR(64);
    SELECT c.DATA_TYPE INTO ty FROM information_schema.COLUMNS c
     WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = TblName AND c.COLUMN_NAME = ColName;
    IF ty IS NULL THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Cột cần cập nhật không có trong dữ liệu.';
    END IF;
    SET @AP_v = CASE WHEN ty IN ('date', 'datetime', 'timestamp') THEN ValDate
                     WHEN ty IN ('tinyint', 'smallint', 'mediumint', 'int', 'bigint', 'decimal', 'float', 'double') THEN ValDec
                     ELSE ValText END, @AP_m = MRowID;
    SET @AP_sql = CONCAT('UPDATE `', TblName, '` e SET e.`', ColName, '` = ? WHERE e.MRowID = ?');
    PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_v, @AP_m; DEALLOCATE PREPARE AP_stmt;
END //

-- The rules of TransID as CreatorID set them (0 where none is saved).
CREATE PROCEDURE AP_spFrame2List_Get(IN TransID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    SELECT x.TransID, IFNULL(l.TransName1, '') AS TransName1, IFNULL(f.tChangeQty, 0) AS tChangeQty, IFNULL(f.tChangeUnit, 0) AS tChangeUnit,
           IFNULL(f.tPerClosed, 0) AS tPerClosed, IFNULL(f.tClosedSO, 0) AS tClosedSO, IFNULL(f.cFarDueDebt, 0) AS cFarDueDebt,
           IFNULL(f.vPrintMenu, 0) AS vPrintMenu, IFNULL(f.vPrintStatus, 0) AS vPrintStatus
      FROM (SELECT IFNULL(TransID, '') AS TransID) x
      LEFT JOIN AD_tblTransList l ON l.TransID = x.TransID
      LEFT JOIN AP_tblFrame2List f ON f.TransID = x.TransID AND f.CreatorID = IFNULL(CreatorID, '');
END //

CREATE PROCEDURE AP_spFrame2List_Save(IN TransID VARCHAR(10), IN tChangeQty TINYINT, IN tChangeUnit TINYINT, IN tPerClosed TINYINT,
    IN tClosedSO TINYINT, IN cFarDueDebt TINYINT, IN vPrintMenu TINYINT, IN vPrintStatus TINYINT, IN CreatorID VARCHAR(20))
BEGIN
    REPLACE INTO AP_tblFrame2List (TransID, CreatorID, tChangeQty, tChangeUnit, tPerClosed, tClosedSO, cFarDueDebt, vPrintMenu, vPrintStatus)
    VALUES (TransID, IFNULL(CreatorID, ''), IFNULL(tChangeQty, 0), IFNULL(tChangeUnit, 0), IFNULL(tPerClosed, 0), IFNULL(tClosedSO, 0),
            IFNULL(cFarDueDebt, 0), IFNULL(vPrintMenu, 0), IFNULL(vPrintStatus, 0));
END //

CREATE PROCEDURE AP_spFrame2Sub_Get(IN TransID VARCHAR(10))
BEGIN
    SELECT s.CodeID, s.TransID, s.CodeName, s.IsDisable, s.fQtyLess, s.fQtyMore, s.fMarginPlus, s.fChangeItem, s.fChangeUnit,
           s.fFarDevDate, s.fFarDeadDate, s.uQtyLess, s.uQtyMore, s.uMarginPlus, s.uChangeItem, s.uChangeUnit, s.uFarDevDate, s.uFarDeadDate
      FROM AP_tblFrame2Sub s WHERE s.TransID = TransID ORDER BY s.CodeID;
END //

CREATE PROCEDURE AP_spFrame2Sub_Save(IN CodeID VARCHAR(10), IN TransID VARCHAR(10), IN IsDisable BOOLEAN, IN fQtyLess DECIMAL(18,4),
    IN fQtyMore DECIMAL(18,4), IN fMarginPlus TINYINT, IN fChangeItem TINYINT, IN fChangeUnit TINYINT, IN fFarDevDate INT, IN fFarDeadDate INT)
BEGIN
    UPDATE AP_tblFrame2Sub s
       SET s.IsDisable = IFNULL(IsDisable, 0), s.fQtyLess = IFNULL(fQtyLess, 0), s.fQtyMore = IFNULL(fQtyMore, 0),
           s.fMarginPlus = IFNULL(fMarginPlus, 0), s.fChangeItem = IFNULL(fChangeItem, 0), s.fChangeUnit = IFNULL(fChangeUnit, 0),
           s.fFarDevDate = IFNULL(fFarDevDate, 0), s.fFarDeadDate = IFNULL(fFarDeadDate, 0)
     WHERE s.CodeID = CodeID AND s.TransID = TransID;
END //

DELIMITER ;

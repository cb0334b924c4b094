-- The codes a report's picker offers (from the catalog CL_tblIDMap names for the list) and those picked for a session.
CREATE TABLE CZ_tblPrintListed (
    SessionID   VARCHAR(50) NOT NULL,
    ListID      VARCHAR(20) NOT NULL,
    PrintID     VARCHAR(30) NOT NULL,
    UserID      VARCHAR(20) NOT NULL DEFAULT '',
    MenuID      VARCHAR(10) NOT NULL DEFAULT '',
    PRIMARY KEY (SessionID, ListID, PrintID)
);

DELIMITER //

-- Not ticked, typed BOOLEAN: the screens read IsSelected as a Boolean (an INT 1 under Not stays true).
CREATE FUNCTION CZ_fnUnselected() RETURNS BOOLEAN DETERMINISTIC RETURN FALSE //

-- Whether a branch passes a branch picker (AP_ucBranch), kept under the report's session and the picker's list (ADB, or IM's
-- ADB1/ADB2): its text '' or '%' (or nothing kept) takes every branch; a typed code or pattern (* as %), or the codes picked, the
-- branches like it.
CREATE FUNCTION CZ_fnBranch(pSessionID VARCHAR(50), pListID VARCHAR(20), pBranchID VARCHAR(10)) RETURNS BOOLEAN READS SQL DATA
BEGIN
    RETURN NOT EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = IFNULL(pSessionID, '') AND p.ListID = pListID
                          AND p.PrintID NOT IN ('', '%', '*', '<Listed>'))
        OR EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = IFNULL(pSessionID, '') AND p.ListID = pListID
                      AND IFNULL(pBranchID, '') LIKE REPLACE(p.PrintID, '*', '%'));
END //

CREATE PROCEDURE CZ_spPrintListed_Find(IN FilterID VARCHAR(20), IN MenuID VARCHAR(10), IN UserID VARCHAR(20), IN `Where` TEXT)
BEGIN
    DECLARE t VARCHAR(64); DECLARE k VARCHAR(64); DECLARE n VARCHAR(64); DECLARE u VARCHAR(20) DEFAULT ''; DECLARE j VARCHAR(200) DEFAULT '';
    SELECT m.TblName, m.KeyName, IF(m.NameCol = '', m.KeyName, m.NameCol) INTO t, k, n FROM CL_tblIDMap m WHERE m.CLID = FilterID;
    -- An item catalog's unit comes along: the plans' Get (BMS, BMP) puts it on each line picked.
    IF EXISTS (SELECT 1 FROM information_schema.COLUMNS c WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = t AND c.COLUMN_NAME = 'UMID') THEN SET u = ', UMID'; END IF;
    -- An employee's row key comes along: the daily reports and work sheets put it on each worker picked.
    IF EXISTS (SELECT 1 FROM information_schema.COLUMNS c WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = t AND c.COLUMN_NAME = 'EmpRowID') THEN SET u = CONCAT(u, ', EmpRowID'); END IF;
    -- A work template's kind comes along: EO puts it on the order it fills (txtWorkID_ButtonClick).
    IF FilterID = 'EWL' THEN SET u = CONCAT(u, ', iWork'); END IF;
    -- The model and machine pickers filter on the row as M and on its category's flags as C (IsCap, IsMaint).
    IF FilterID IN ('EML', 'EEL') THEN SET j = ' M LEFT JOIN (SELECT c.MacCateID AS CateID, c.IsCap, c.IsMaint FROM EM_tblCategory c) C ON C.CateID = M.MacCateID'; END IF;
    -- MZJ's products filter on the row as F, and each product picked takes its unit 1.
    IF FilterID = 'MZJ' THEN SET u = ', UMID1', j = ' F'; END IF;
    IF t IS NULL THEN
        SELECT CAST('' AS CHAR(30)) AS PrintID, CAST('' AS CHAR(200)) AS PrintName, CZ_fnUnselected() AS IsSelected FROM DUAL WHERE 1 = 0;
    ELSE
        SET @CZ_sql = CONCAT('SELECT CAST(', k, ' AS CHAR(30)) AS PrintID, ', n, ' AS PrintName, CZ_fnUnselected() AS IsSelected', u, ' FROM ', t, j, ' ',
                             IFNULL(`Where`, ''), ' ORDER BY 1');
        PREPARE CZ_stmt FROM @CZ_sql;
        EXECUTE CZ_stmt;
        DEALLOCATE PREPARE CZ_stmt;
    END IF;
END //

CREATE PROCEDURE CZ_spPrintListed_Del(IN ListID VARCHAR(20), IN SessionID VARCHAR(50))
BEGIN
    DELETE p FROM CZ_tblPrintListed p WHERE p.ListID = ListID AND p.SessionID = SessionID;
END //

CREATE PROCEDURE CZ_spPrintListed_Save(IN SessionID VARCHAR(50), IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN ListID VARCHAR(20),
    IN PrintID VARCHAR(30), IN iSelected TINYINT, IN IsSelected BOOLEAN)
BEGIN
    INSERT IGNORE INTO CZ_tblPrintListed (SessionID, ListID, PrintID, UserID, MenuID)
    VALUES (SessionID, ListID, IFNULL(PrintID, ''), IFNULL(UserID, ''), IFNULL(MenuID, ''));
END //

DELIMITER ;

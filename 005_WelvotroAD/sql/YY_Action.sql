-- The action log's screens: the search list (AP_frmAuditLog), the users' actions report (YY_rptAction) and one entry's history (YY_rptViewLogs).

DELIMITER //

-- The actions, with the menu's and user's names, filtered by the search bar's where clause on these columns (RunDate: the day).
CREATE PROCEDURE YY_svAction_Find(IN `Where` TEXT)
BEGIN
    SET @YY_sql = CONCAT('SELECT * FROM (SELECT a.iRowID, a.LogsID, a.LoginID AS UserID, IFNULL(u.UserName, '''') AS UserName, a.MenuID, ',
                         'IFNULL(l.MenuName1, '''') AS MenuName, a.`Action`, a.MRowID, a.EntryID, a.Notes, DATE(a.CreatedDate) AS RunDate, a.CreatedDate ',
                         'FROM YY_tblAction a LEFT JOIN AD_tblUserList u ON u.UserID = a.LoginID LEFT JOIN AD_tblMenuList l ON l.MenuID = a.MenuID) t ',
                         IFNULL(`Where`, ''), ' ORDER BY t.CreatedDate DESC, t.iRowID DESC');
    PREPARE YY_stmt FROM @YY_sql;
    EXECUTE YY_stmt;
    DEALLOCATE PREPARE YY_stmt;
END //

-- The actions of user UserID ('%': every user; '<Listed>': those picked under SessionID) from Date1 to Date2, into z<OutputName>_YY_tmpAction
-- (pivot, printed report) and back to the grid.
CREATE PROCEDURE YY_rptAction(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN UserID VARCHAR(20), IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(50))
BEGIN
    SET @YY_tmp = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', ''), '_YY_tmpAction`');
    SET @YY_sql = CONCAT('DROP TABLE IF EXISTS ', @YY_tmp);
    PREPARE YY_stmt FROM @YY_sql; EXECUTE YY_stmt; DEALLOCATE PREPARE YY_stmt;
    SET @YY_sql = CONCAT('CREATE TABLE ', @YY_tmp, ' AS SELECT a.LoginID AS UserID, IFNULL(u.UserName, '''') AS UserName, a.MenuID, ',
                         'IFNULL(l.MenuName1, '''') AS MenuName, IFNULL(l.ModuleID, '''') AS ModuleID, a.`Action`, a.MRowID, a.EntryID, a.Notes, ',
                         'DATE(a.CreatedDate) AS RunDate, a.CreatedDate, 1 AS iCount ',
                         'FROM YY_tblAction a LEFT JOIN AD_tblUserList u ON u.UserID = a.LoginID LEFT JOIN AD_tblMenuList l ON l.MenuID = a.MenuID ',
                         'WHERE DATE(a.CreatedDate) BETWEEN ? AND ? ',
                         'AND IF(? = ''<Listed>'', a.LoginID IN (SELECT p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = ? AND p.ListID = ''ADU''), ',
                         'a.LoginID LIKE ?) ',
                         'ORDER BY a.LoginID, a.CreatedDate, a.iRowID');
    SET @YY_d1 = Date1, @YY_d2 = Date2, @YY_s = IFNULL(SessionID, ''), @YY_u = IF(IFNULL(UserID, '') = '', '%', UserID);
    PREPARE YY_stmt FROM @YY_sql; EXECUTE YY_stmt USING @YY_d1, @YY_d2, @YY_u, @YY_s, @YY_u; DEALLOCATE PREPARE YY_stmt;
    SET @YY_sql = CONCAT('SELECT * FROM ', @YY_tmp);
    PREPARE YY_stmt FROM @YY_sql; EXECUTE YY_stmt; DEALLOCATE PREPARE YY_stmt;
END //

-- One entry's history from the action log. LogsNo 1: the entry as it stands (its last action, created by its first);
-- 6: each logged action (LogsID); 2 and 7: their lines (the log keeps none); 3 and 8: no second level.
CREATE PROCEDURE YY_svViewLogs_Get(IN MenuID VARCHAR(10), IN MRowID VARCHAR(20), IN LogsNo TINYINT)
BEGIN
    IF LogsNo = 1 THEN
        SELECT a.MenuID, a.MRowID, a.EntryID, a.Notes, a.`Action`,
               (SELECT f.LoginID FROM YY_tblAction f WHERE f.MenuID = a.MenuID AND f.MRowID = a.MRowID ORDER BY f.iRowID LIMIT 1) AS CreatorID,
               (SELECT f.CreatedDate FROM YY_tblAction f WHERE f.MenuID = a.MenuID AND f.MRowID = a.MRowID ORDER BY f.iRowID LIMIT 1) AS CreatedDate
          FROM YY_tblAction a
         WHERE a.MenuID = MenuID AND a.MRowID = MRowID
         ORDER BY a.iRowID DESC LIMIT 1;
    ELSEIF LogsNo = 6 THEN
        SELECT a.iRowID, a.LogsID, a.`Action`, a.MenuID, a.MRowID, a.EntryID, a.Notes, a.LoginID AS ModifiedID, a.CreatedDate AS ModifiedDate
          FROM YY_tblAction a
         WHERE a.MenuID = MenuID AND a.MRowID = MRowID
         ORDER BY a.iRowID DESC;
    ELSEIF LogsNo IN (2, 7) THEN
        SELECT a.LogsID, a.MRowID, a.EntryID FROM YY_tblAction a WHERE FALSE;
    END IF;
END //

DELIMITER ;

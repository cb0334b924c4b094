-- The audit log of screens run and entries changed (AP_clsAuditLog, Func.AP_AuditLog) and the action log (YY_clsAction, Func.YY_ActionLogs), read by the task panel.

CREATE TABLE AP_tblAuditLog (
    iRowID      INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    UserID      VARCHAR(20)   NOT NULL DEFAULT '',
    MenuID      VARCHAR(10)   NOT NULL DEFAULT '',
    ActionID    VARCHAR(20)   NOT NULL DEFAULT '',
    MRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    EntryID     VARCHAR(50)   NOT NULL DEFAULT '',
    EntryValue  DECIMAL(18,4) NOT NULL DEFAULT 0,
    Notes       VARCHAR(500)  NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (MenuID, MRowID)
);

CREATE TABLE YY_tblAction (
    iRowID      INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    LogsID      VARCHAR(20)   NOT NULL DEFAULT '',
    MenuID      VARCHAR(10)   NOT NULL DEFAULT '',
    LoginID     VARCHAR(20)   NOT NULL DEFAULT '',
    `Action`    VARCHAR(50)   NOT NULL DEFAULT '',
    MRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    EntryID     VARCHAR(50)   NOT NULL DEFAULT '',
    Notes       VARCHAR(500)  NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (MenuID, MRowID)
);

DELIMITER //

CREATE PROCEDURE AP_spAuditLog_Save(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN ActionID VARCHAR(20), IN MRowID VARCHAR(20),
    IN EntryID VARCHAR(50), IN EntryValue DECIMAL(18,4), IN Notes VARCHAR(500), IN `Return` TINYINT)
BEGIN
    INSERT INTO AP_tblAuditLog (UserID, MenuID, ActionID, MRowID, EntryID, EntryValue, Notes)
    VALUES (IFNULL(UserID, ''), IFNULL(MenuID, ''), IFNULL(ActionID, ''), IFNULL(MRowID, ''), IFNULL(EntryID, ''), IFNULL(EntryValue, 0), IFNULL(Notes, ''));
END //

-- One entry's log, newest first (MRowID '' : the screen's).
CREATE PROCEDURE AP_spAuditLog_Get(IN MenuID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    SELECT l.iRowID, l.UserID, IFNULL(u.UserName, '') AS UserName, l.MenuID, l.ActionID, l.MRowID, l.EntryID, l.EntryValue, l.Notes, l.CreatedDate
      FROM AP_tblAuditLog l LEFT JOIN AD_tblUserList u ON u.UserID = l.UserID
     WHERE l.MenuID = MenuID AND l.MRowID = IFNULL(MRowID, '')
     ORDER BY l.CreatedDate DESC, l.iRowID DESC;
END //

CREATE PROCEDURE YY_svAction_Save(IN LogsID VARCHAR(20), IN MenuID VARCHAR(10), IN LoginID VARCHAR(20), IN `Action` VARCHAR(50),
    IN MRowID VARCHAR(20), IN EntryID VARCHAR(50), IN Notes VARCHAR(500), IN `Return` TINYINT)
BEGIN
    INSERT INTO YY_tblAction (LogsID, MenuID, LoginID, `Action`, MRowID, EntryID, Notes)
    VALUES (IFNULL(LogsID, ''), IFNULL(MenuID, ''), IFNULL(LoginID, ''), IFNULL(`Action`, ''), IFNULL(MRowID, ''), IFNULL(EntryID, ''), IFNULL(Notes, ''));
END //

-- One entry's actions and audit lines together, newest first.
CREATE PROCEDURE YY_svAction_Get(IN MenuID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    SELECT a.LoginID AS UserID, IFNULL(u.UserName, '') AS UserName, a.`Action` AS ActionID, a.EntryID, a.Notes, a.CreatedDate
      FROM YY_tblAction a LEFT JOIN AD_tblUserList u ON u.UserID = a.LoginID
     WHERE a.MenuID = MenuID AND a.MRowID = IFNULL(MRowID, '')
    UNION ALL
    SELECT l.UserID, IFNULL(u.UserName, ''), l.ActionID, l.EntryID, l.Notes, l.CreatedDate
      FROM AP_tblAuditLog l LEFT JOIN AD_tblUserList u ON u.UserID = l.UserID
     WHERE l.MenuID = MenuID AND l.MRowID = IFNULL(MRowID, '')
     ORDER BY CreatedDate DESC;
END //

DELIMITER ;

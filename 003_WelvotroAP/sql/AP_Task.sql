-- Tasks on an entry (AP_clsTasks rows: AssignTo, TaskText, TaskDate; AP_clsTask's tree: pRowID, Tasks, IsAlert, DeadLine).

CREATE TABLE AP_tblTask (
    RowID       INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    pRowID      INT          NOT NULL DEFAULT 0,
    MenuID      VARCHAR(10)  NOT NULL DEFAULT '',
    MRowID      VARCHAR(20)  NOT NULL DEFAULT '',
    AssignTo    VARCHAR(20)  NOT NULL DEFAULT '',
    TaskText    VARCHAR(500) NOT NULL DEFAULT '',
    TaskDate    DATETIME     NULL,
    IsAlert     BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (MenuID, MRowID)
);

DELIMITER //

CREATE PROCEDURE AP_spTask_Get(IN MenuID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    SELECT t.RowID, t.RowID AS iRowID, t.pRowID, t.MenuID, t.MRowID, t.AssignTo, IFNULL(u.UserName, '') AS AssignName,
           t.TaskText, t.TaskText AS Tasks, t.TaskDate, t.TaskDate AS DeadLine, t.IsAlert, t.CreatorID, t.CreatedDate
      FROM AP_tblTask t LEFT JOIN AD_tblUserList u ON u.UserID = t.AssignTo
     WHERE t.MenuID = MenuID AND t.MRowID = MRowID
     ORDER BY t.pRowID, t.RowID;
END //

-- A row (RowID, or the tree's iRowID) of 0 or none is added; another is changed. Both callers' parameter sets land in the same columns.
CREATE PROCEDURE AP_spTask_Save(IN iRowID INT, IN pRowID INT, IN MenuID VARCHAR(10), IN MRowID VARCHAR(20), IN Tasks VARCHAR(500),
    IN IsAlert BOOLEAN, IN DeadLine DATETIME, IN CreatorID VARCHAR(20), IN RowID INT, IN AssignTo VARCHAR(20), IN TaskText VARCHAR(500),
    IN TaskDate DATETIME)
BEGIN
    SET @AP_id = COALESCE(NULLIF(RowID, 0), NULLIF(iRowID, 0), 0);
    IF @AP_id = 0 THEN
        INSERT INTO AP_tblTask (pRowID, MenuID, MRowID, AssignTo, TaskText, TaskDate, IsAlert, CreatorID)
        VALUES (IFNULL(pRowID, 0), IFNULL(MenuID, ''), IFNULL(MRowID, ''), IFNULL(AssignTo, ''), COALESCE(TaskText, Tasks, ''),
                COALESCE(TaskDate, DeadLine), IFNULL(IsAlert, 0), IFNULL(CreatorID, ''));
    ELSE
        UPDATE AP_tblTask t
           SET t.pRowID = IFNULL(pRowID, t.pRowID), t.AssignTo = IFNULL(AssignTo, t.AssignTo), t.TaskText = COALESCE(TaskText, Tasks, t.TaskText),
               t.TaskDate = COALESCE(TaskDate, DeadLine, t.TaskDate), t.IsAlert = IFNULL(IsAlert, t.IsAlert)
         WHERE t.RowID = @AP_id;
    END IF;
END //

-- Moves a task under another (pRowID 0: to the top).
CREATE PROCEDURE AP_spTask_Tree(IN iRowID INT, IN pRowID INT)
BEGIN
    UPDATE AP_tblTask t SET t.pRowID = IFNULL(pRowID, 0) WHERE t.RowID = iRowID AND t.RowID <> IFNULL(pRowID, 0);
END //

DELIMITER ;

-- The users' own notes (AD_frmNoted, the dashboard's AD_ucNoted) and the automatic numbering of each run (AP_clsAutoSetup).

CREATE TABLE AP_tblNoted (
    iRowID      INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Remark1     VARCHAR(500)  NOT NULL DEFAULT '',
    Remark2     VARCHAR(2000) NOT NULL DEFAULT '',
    GroupText   VARCHAR(100)  NOT NULL DEFAULT '',
    Date1       DATE          NULL,
    Date2       DATE          NULL,
    IsHided     BOOLEAN       NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE AP_tblAutoSetup (
    RunID  VARCHAR(10) NOT NULL PRIMARY KEY,
    AutoID VARCHAR(5)  NOT NULL DEFAULT ''
);

DELIMITER //

-- The creator's notes; IsHide 1 keeps the hidden ones too. iColor (AD_ucNoted's colour): 5 past Date2, 4 from Date1 on.
CREATE PROCEDURE AP_spNoted_Load(IN CreatorID VARCHAR(20), IN IsHide BOOLEAN)
BEGIN
    SELECT n.iRowID, n.Remark1, n.Remark2, n.GroupText, n.Date1, n.Date2, n.IsHided, n.CreatorID, n.CreatedDate,
           IF(n.Date2 < CURDATE(), 5, IF(n.Date1 <= CURDATE(), 4, 0)) AS iColor
      FROM AP_tblNoted n
     WHERE n.CreatorID = CreatorID AND (IFNULL(IsHide, 0) = 1 OR n.IsHided = 0)
     ORDER BY n.GroupText, n.Date1, n.iRowID;
END //

-- iRowID 0 adds the note; the saved iRowID comes back.
CREATE PROCEDURE AP_spNoted_Save(IN iRowID INT, IN Remark1 VARCHAR(500), IN Remark2 VARCHAR(2000), IN Date1 DATE, IN Date2 DATE,
    IN GroupText VARCHAR(100), IN IsHided BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vID INT DEFAULT IFNULL(iRowID, 0);
    IF EXISTS (SELECT 1 FROM AP_tblNoted n WHERE n.iRowID = vID) THEN
        UPDATE AP_tblNoted n
           SET n.Remark1 = IFNULL(Remark1, ''), n.Remark2 = IFNULL(Remark2, ''), n.Date1 = Date1, n.Date2 = Date2,
               n.GroupText = IFNULL(GroupText, ''), n.IsHided = IFNULL(IsHided, 0)
         WHERE n.iRowID = vID;
    ELSE
        INSERT INTO AP_tblNoted (Remark1, Remark2, Date1, Date2, GroupText, IsHided, CreatorID)
        VALUES (IFNULL(Remark1, ''), IFNULL(Remark2, ''), Date1, Date2, IFNULL(GroupText, ''), IFNULL(IsHided, 0), IFNULL(CreatorID, ''));
        SET vID = LAST_INSERT_ID();
    END IF;
    SELECT vID AS iRowID;
END //

CREATE PROCEDURE AP_spNoted_Del(IN iRowID INT)
BEGIN
    DELETE n FROM AP_tblNoted n WHERE n.iRowID = iRowID;
END //

-- The note is done: it leaves the dashboard's list.
CREATE PROCEDURE AP_spNoted_Hide(IN iRowID INT)
BEGIN
    UPDATE AP_tblNoted n SET n.IsHided = 1 WHERE n.iRowID = iRowID;
END //

CREATE PROCEDURE AP_spAutoSetup_Load()
BEGIN
    SELECT s.RunID, s.AutoID FROM AP_tblAutoSetup s ORDER BY s.RunID;
END //

CREATE PROCEDURE AP_spAutoSetup_Get(IN RunID VARCHAR(10))
BEGIN
    SELECT s.RunID, s.AutoID FROM AP_tblAutoSetup s WHERE s.RunID = RunID;
END //

CREATE PROCEDURE AP_spAutoSetup_Save(IN RunID VARCHAR(10), IN AutoID VARCHAR(5), IN RowState VARCHAR(20))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        DELETE s FROM AP_tblAutoSetup s WHERE s.RunID = RunID;
    ELSE
        INSERT INTO AP_tblAutoSetup (RunID, AutoID) VALUES (RunID, IFNULL(AutoID, ''))
        ON DUPLICATE KEY UPDATE AutoID = VALUES(AutoID);
    END IF;
END //

DELIMITER ;

-- Notices about a document (AP_clsMsg, AP_frmMsg, the dashboard's AD_ucSch): the message, its recipients with their flag
-- IsCol (0 new, 1 read, 2 replied, 3 done) and each user's default recipients a menu.

CREATE TABLE AP_tblMsg (
    MRowID      VARCHAR(20)   NOT NULL PRIMARY KEY,
    PRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    SenderID    VARCHAR(20)   NOT NULL DEFAULT '',
    MenuID      VARCHAR(10)   NOT NULL DEFAULT '',
    RMRowID     VARCHAR(20)   NOT NULL DEFAULT '',
    EntryID     VARCHAR(50)   NOT NULL DEFAULT '',
    SubjText    VARCHAR(500)  NOT NULL DEFAULT '',
    MsgText     VARCHAR(4000) NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE AP_tblMsgRec (
    iRowID      INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID      VARCHAR(20)  NOT NULL,
    RecipientID VARCHAR(20)  NOT NULL,
    IsCol       TINYINT UNSIGNED NOT NULL DEFAULT 0,
    IsReaded    BOOLEAN      NOT NULL DEFAULT 0,
    UNIQUE KEY (MRowID, RecipientID),
    KEY (RecipientID)
);

CREATE TABLE AP_tblMsgDefault (
    MenuID      VARCHAR(10) NOT NULL,
    UserID      VARCHAR(20) NOT NULL,
    RecipientID VARCHAR(20) NOT NULL,
    PRIMARY KEY (MenuID, UserID, RecipientID)
);

DELIMITER //

-- The notices UserID received and has not marked done.
CREATE PROCEDURE AP_spMsg_Get(IN UserID VARCHAR(20), IN LangID VARCHAR(10))
BEGIN
    SELECT r.iRowID, m.MRowID, m.PRowID, m.MenuID, IFNULL(IF(IFNULL(LangID, 'VN') = 'VN', l.MenuName1, l.MenuName2), '') AS MenuName,
           m.RMRowID, m.EntryID, m.SenderID, IFNULL(u.UserName, '') AS SenderName, m.SubjText, m.MsgText, r.IsCol, r.IsReaded,
           m.CreatedDate
      FROM AP_tblMsgRec r
      JOIN AP_tblMsg m ON m.MRowID = r.MRowID
      LEFT JOIN AD_tblMenuList l ON l.MenuID = m.MenuID
      LEFT JOIN AD_tblUserList u ON u.UserID = m.SenderID
     WHERE r.RecipientID = UserID AND r.IsCol < 3
     ORDER BY m.CreatedDate DESC, r.iRowID DESC;
END //

CREATE PROCEDURE AP_spMsg_Save(IN MRowID VARCHAR(20), IN PRowID VARCHAR(20), IN SenderID VARCHAR(20), IN MenuID VARCHAR(10),
    IN RMRowID VARCHAR(20), IN EntryID VARCHAR(50), IN SubjText VARCHAR(500), IN MsgText VARCHAR(4000))
BEGIN
    REPLACE INTO AP_tblMsg (MRowID, PRowID, SenderID, MenuID, RMRowID, EntryID, SubjText, MsgText)
    VALUES (MRowID, IFNULL(PRowID, ''), IFNULL(SenderID, ''), IFNULL(MenuID, ''), IFNULL(RMRowID, ''), IFNULL(EntryID, ''),
            IFNULL(SubjText, ''), IFNULL(MsgText, ''));
END //

-- Flags a received notice: any flag also marks it read.
CREATE PROCEDURE AP_spMsgRec_Up(IN iRowID INT, IN IsCol TINYINT)
BEGIN
    UPDATE AP_tblMsgRec r SET r.IsCol = IsCol, r.IsReaded = 1 WHERE r.iRowID = iRowID;
END //

-- A recipient of MRowID, kept when Selected.
CREATE PROCEDURE AP_spMsgRec_Save(IN MRowID VARCHAR(20), IN RecipientID VARCHAR(20), IN Selected BOOLEAN)
BEGIN
    IF IFNULL(Selected, 0) THEN
        INSERT IGNORE INTO AP_tblMsgRec (MRowID, RecipientID) VALUES (MRowID, RecipientID);
    ELSE
        DELETE r FROM AP_tblMsgRec r WHERE r.MRowID = MRowID AND r.RecipientID = RecipientID;
    END IF;
END //

-- The users UserID can send to, Selected: the sender of the notice replied to (CreatorID), else UserID's defaults for MenuID.
CREATE PROCEDURE AP_spMsgRec_User(IN MenuID VARCHAR(10), IN UserID VARCHAR(20), IN PRowID VARCHAR(20), IN CreatorID VARCHAR(20))
BEGIN
    SELECT u.UserID, u.UserName, u.EmailAddr,
           IF(IFNULL(PRowID, '') <> '', u.UserID = IFNULL(CreatorID, ''),
              EXISTS (SELECT 1 FROM AP_tblMsgDefault d WHERE d.MenuID = IFNULL(MenuID, '') AND d.UserID = UserID AND d.RecipientID = u.UserID)) AS Selected
      FROM AD_tblUserList u
     WHERE u.IsLocked = 0 AND u.UserID <> IFNULL(UserID, '')
     ORDER BY u.UserID;
END //

CREATE PROCEDURE AP_spMsg_Default(IN MenuID VARCHAR(10), IN UserID VARCHAR(20), IN RecipientID VARCHAR(20), IN Selected BOOLEAN)
BEGIN
    IF IFNULL(Selected, 0) THEN
        INSERT IGNORE INTO AP_tblMsgDefault (MenuID, UserID, RecipientID) VALUES (IFNULL(MenuID, ''), UserID, RecipientID);
    ELSE
        DELETE d FROM AP_tblMsgDefault d WHERE d.MenuID = IFNULL(MenuID, '') AND d.UserID = UserID AND d.RecipientID = RecipientID;
    END IF;
END //

-- The mail addresses of MRowID's recipients.
CREATE PROCEDURE AP_spMsg_Email(IN MRowID VARCHAR(20))
BEGIN
    SELECT u.EmailAddr
      FROM AP_tblMsgRec r
      JOIN AD_tblUserList u ON u.UserID = r.RecipientID
     WHERE r.MRowID = MRowID AND u.EmailAddr <> '';
END //

DELIMITER ;

-- The rows a user picked on a list for printing or a batch action (CZ_clsSelectedList, Func.ListPrt), one set per SessionID.

CREATE TABLE CZ_tblSelectedList (
    SessionID   VARCHAR(20)  NOT NULL,
    UserID      VARCHAR(20)  NOT NULL DEFAULT '',
    MenuID      VARCHAR(10)  NOT NULL DEFAULT '',
    MRowID      VARCHAR(20)  NOT NULL,
    EntryID     VARCHAR(50)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    PRIMARY KEY (SessionID, MRowID, EntryID)
);

DELIMITER //

CREATE PROCEDURE CZ_spSelectedList_Save(IN SessionID VARCHAR(20), IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN MRowID VARCHAR(20), IN EntryID VARCHAR(50))
BEGIN
    REPLACE INTO CZ_tblSelectedList (SessionID, UserID, MenuID, MRowID, EntryID)
    VALUES (SessionID, IFNULL(UserID, ''), IFNULL(MenuID, ''), MRowID, IFNULL(EntryID, ''));
END //

CREATE PROCEDURE CZ_spSelectedList_Del(IN SessionID VARCHAR(20))
BEGIN
    DELETE s FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID;
END //

DELIMITER ;

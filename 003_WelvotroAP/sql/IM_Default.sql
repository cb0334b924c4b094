-- Each user's IM defaults (IM_clsDefault).

CREATE TABLE IM_tblDefault (
    UserID        VARCHAR(20)      NOT NULL PRIMARY KEY,
    IsOnlyQty     BOOLEAN          NOT NULL DEFAULT 0,
    StoreID       VARCHAR(20)      NOT NULL DEFAULT '',
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- One user's defaults; '' or '%' lists every user (with blank defaults where none are saved).
CREATE PROCEDURE IM_spDefault_Load(IN UserID VARCHAR(20))
BEGIN
    SELECT u.UserID, u.UserName, IFNULL(d.IsOnlyQty, 0) AS IsOnlyQty, IFNULL(d.StoreID, '') AS StoreID
      FROM AD_tblUserList u LEFT JOIN IM_tblDefault d ON d.UserID = u.UserID
     WHERE IFNULL(UserID, '') IN ('', '%') OR u.UserID = UserID
     ORDER BY u.UserID;
END //

CREATE PROCEDURE IM_spDefault_Save(IN UserID VARCHAR(20), IN IsOnlyQty BOOLEAN, IN StoreID VARCHAR(20), IN CreatorID VARCHAR(20))
BEGIN
    REPLACE INTO IM_tblDefault (UserID, IsOnlyQty, StoreID, CreatorID)
    VALUES (UserID, IFNULL(IsOnlyQty, 0), IFNULL(StoreID, ''), IFNULL(CreatorID, ''));
END //

DELIMITER ;

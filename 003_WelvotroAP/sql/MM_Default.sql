-- Each user's MM defaults (MM_clsDefault).

CREATE TABLE MM_tblDefault (
    UserID        VARCHAR(20)      NOT NULL PRIMARY KEY,
    StoreID       VARCHAR(20)      NOT NULL DEFAULT '',
    OffAcctID     VARCHAR(20)      NOT NULL DEFAULT '',
    ExpAcctID     VARCHAR(20)      NOT NULL DEFAULT '',
    IEModeID1     VARCHAR(20)      NOT NULL DEFAULT '',
    IEModeID2     VARCHAR(20)      NOT NULL DEFAULT '',
    iDebtM        TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- One user's defaults; '' or '%' lists every user (with blank defaults where none are saved).
CREATE PROCEDURE MM_spDefault_Load(IN UserID VARCHAR(20))
BEGIN
    SELECT u.UserID, u.UserName, IFNULL(d.StoreID, '') AS StoreID, IFNULL(d.OffAcctID, '') AS OffAcctID, IFNULL(d.ExpAcctID, '') AS ExpAcctID, IFNULL(d.IEModeID1, '') AS IEModeID1, IFNULL(d.IEModeID2, '') AS IEModeID2, IFNULL(d.iDebtM, 0) AS iDebtM
      FROM AD_tblUserList u LEFT JOIN MM_tblDefault d ON d.UserID = u.UserID
     WHERE IFNULL(UserID, '') IN ('', '%') OR u.UserID = UserID
     ORDER BY u.UserID;
END //

CREATE PROCEDURE MM_spDefault_Save(IN UserID VARCHAR(20), IN StoreID VARCHAR(20), IN OffAcctID VARCHAR(20), IN ExpAcctID VARCHAR(20), IN IEModeID1 VARCHAR(20), IN IEModeID2 VARCHAR(20), IN iDebtM TINYINT, IN CreatorID VARCHAR(20))
BEGIN
    REPLACE INTO MM_tblDefault (UserID, StoreID, OffAcctID, ExpAcctID, IEModeID1, IEModeID2, iDebtM, CreatorID)
    VALUES (UserID, IFNULL(StoreID, ''), IFNULL(OffAcctID, ''), IFNULL(ExpAcctID, ''), IFNULL(IEModeID1, ''), IFNULL(IEModeID2, ''), IFNULL(iDebtM, 0), IFNULL(CreatorID, ''));
END //

DELIMITER ;

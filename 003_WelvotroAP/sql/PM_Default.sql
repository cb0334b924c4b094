-- Each user's PM defaults (PM_clsDefault).

CREATE TABLE PM_tblDefault (
    UserID        VARCHAR(20)      NOT NULL PRIMARY KEY,
    IsOnlyQty     BOOLEAN          NOT NULL DEFAULT 0,
    IsNoneVat     BOOLEAN          NOT NULL DEFAULT 0,
    StaffID       VARCHAR(20)      NOT NULL DEFAULT '',
    StoreID       VARCHAR(20)      NOT NULL DEFAULT '',
    DebtAcctID1   VARCHAR(20)      NOT NULL DEFAULT '',
    DebtAcctID2   VARCHAR(20)      NOT NULL DEFAULT '',
    VatAcctID     VARCHAR(20)      NOT NULL DEFAULT '',
    TaxImpAcctID  VARCHAR(20)      NOT NULL DEFAULT '',
    VatImpAcctID  VARCHAR(20)      NOT NULL DEFAULT '',
    EcsAcctID     VARCHAR(20)      NOT NULL DEFAULT '',
    ProjID        VARCHAR(20)      NOT NULL DEFAULT '',
    InvRemark     VARCHAR(250)     NOT NULL DEFAULT '',
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- One user's defaults; '' or '%' lists every user (with blank defaults where none are saved).
CREATE PROCEDURE PM_spDefault_Load(IN UserID VARCHAR(20))
BEGIN
    SELECT u.UserID, u.UserName, IFNULL(d.IsOnlyQty, 0) AS IsOnlyQty, IFNULL(d.IsNoneVat, 0) AS IsNoneVat, IFNULL(d.StaffID, '') AS StaffID, IFNULL(d.StoreID, '') AS StoreID, IFNULL(d.DebtAcctID1, '') AS DebtAcctID1, IFNULL(d.DebtAcctID2, '') AS DebtAcctID2, IFNULL(d.VatAcctID, '') AS VatAcctID, IFNULL(d.TaxImpAcctID, '') AS TaxImpAcctID, IFNULL(d.VatImpAcctID, '') AS VatImpAcctID, IFNULL(d.EcsAcctID, '') AS EcsAcctID, IFNULL(d.ProjID, '') AS ProjID, IFNULL(d.InvRemark, '') AS InvRemark
      FROM AD_tblUserList u LEFT JOIN PM_tblDefault d ON d.UserID = u.UserID
     WHERE IFNULL(UserID, '') IN ('', '%') OR u.UserID = UserID
     ORDER BY u.UserID;
END //

CREATE PROCEDURE PM_spDefault_Save(IN UserID VARCHAR(20), IN IsOnlyQty BOOLEAN, IN IsNoneVat BOOLEAN, IN StaffID VARCHAR(20), IN StoreID VARCHAR(20), IN DebtAcctID1 VARCHAR(20), IN DebtAcctID2 VARCHAR(20), IN VatAcctID VARCHAR(20), IN TaxImpAcctID VARCHAR(20), IN VatImpAcctID VARCHAR(20), IN EcsAcctID VARCHAR(20), IN ProjID VARCHAR(20), IN InvRemark VARCHAR(250), IN CreatorID VARCHAR(20))
BEGIN
    REPLACE INTO PM_tblDefault (UserID, IsOnlyQty, IsNoneVat, StaffID, StoreID, DebtAcctID1, DebtAcctID2, VatAcctID, TaxImpAcctID, VatImpAcctID, EcsAcctID, ProjID, InvRemark, CreatorID)
    VALUES (UserID, IFNULL(IsOnlyQty, 0), IFNULL(IsNoneVat, 0), IFNULL(StaffID, ''), IFNULL(StoreID, ''), IFNULL(DebtAcctID1, ''), IFNULL(DebtAcctID2, ''), IFNULL(VatAcctID, ''), IFNULL(TaxImpAcctID, ''), IFNULL(VatImpAcctID, ''), IFNULL(EcsAcctID, ''), IFNULL(ProjID, ''), IFNULL(InvRemark, ''), IFNULL(CreatorID, ''));
END //

DELIMITER ;

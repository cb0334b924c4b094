-- Each user's SM defaults (SM_clsDefault).

CREATE TABLE SM_tblDefault (
    UserID        VARCHAR(20)      NOT NULL PRIMARY KEY,
    IsNoneVat     BOOLEAN          NOT NULL DEFAULT 0,
    IsOnlyQty     BOOLEAN          NOT NULL DEFAULT 0,
    IsLockSPM     BOOLEAN          NOT NULL DEFAULT 0,
    IsLockSPD     BOOLEAN          NOT NULL DEFAULT 0,
    StaffID       VARCHAR(20)      NOT NULL DEFAULT '',
    StoreID       VARCHAR(20)      NOT NULL DEFAULT '',
    DebtAcctID1   VARCHAR(20)      NOT NULL DEFAULT '',
    DebtAcctID2   VARCHAR(20)      NOT NULL DEFAULT '',
    VatAcctID     VARCHAR(20)      NOT NULL DEFAULT '',
    CostAcctID    VARCHAR(20)      NOT NULL DEFAULT '',
    ProjID        VARCHAR(20)      NOT NULL DEFAULT '',
    JobID         VARCHAR(20)      NOT NULL DEFAULT '',
    CostID        VARCHAR(20)      NOT NULL DEFAULT '',
    OffAcctID     VARCHAR(20)      NOT NULL DEFAULT '',
    SaleAcctID    VARCHAR(20)      NOT NULL DEFAULT '',
    RetnAcctID    VARCHAR(20)      NOT NULL DEFAULT '',
    DisAcctID     VARCHAR(20)      NOT NULL DEFAULT '',
    InvRemark     VARCHAR(250)     NOT NULL DEFAULT '',
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- One user's defaults; '' or '%' lists every user (with blank defaults where none are saved).
CREATE PROCEDURE SM_spDefault_Load(IN UserID VARCHAR(20))
BEGIN
    SELECT u.UserID, u.UserName, IFNULL(d.IsNoneVat, 0) AS IsNoneVat, IFNULL(d.IsOnlyQty, 0) AS IsOnlyQty, IFNULL(d.IsLockSPM, 0) AS IsLockSPM, IFNULL(d.IsLockSPD, 0) AS IsLockSPD, IFNULL(d.StaffID, '') AS StaffID, IFNULL(d.StoreID, '') AS StoreID, IFNULL(d.DebtAcctID1, '') AS DebtAcctID1, IFNULL(d.DebtAcctID2, '') AS DebtAcctID2, IFNULL(d.VatAcctID, '') AS VatAcctID, IFNULL(d.CostAcctID, '') AS CostAcctID, IFNULL(d.ProjID, '') AS ProjID, IFNULL(d.JobID, '') AS JobID, IFNULL(d.CostID, '') AS CostID, IFNULL(d.OffAcctID, '') AS OffAcctID, IFNULL(d.SaleAcctID, '') AS SaleAcctID, IFNULL(d.RetnAcctID, '') AS RetnAcctID, IFNULL(d.DisAcctID, '') AS DisAcctID, IFNULL(d.InvRemark, '') AS InvRemark
      FROM AD_tblUserList u LEFT JOIN SM_tblDefault d ON d.UserID = u.UserID
     WHERE IFNULL(UserID, '') IN ('', '%') OR u.UserID = UserID
     ORDER BY u.UserID;
END //

CREATE PROCEDURE SM_spDefault_Save(IN UserID VARCHAR(20), IN IsNoneVat BOOLEAN, IN IsOnlyQty BOOLEAN, IN IsLockSPM BOOLEAN, IN IsLockSPD BOOLEAN, IN StaffID VARCHAR(20), IN StoreID VARCHAR(20), IN DebtAcctID1 VARCHAR(20), IN DebtAcctID2 VARCHAR(20), IN VatAcctID VARCHAR(20), IN CostAcctID VARCHAR(20), IN ProjID VARCHAR(20), IN JobID VARCHAR(20), IN CostID VARCHAR(20), IN OffAcctID VARCHAR(20), IN SaleAcctID VARCHAR(20), IN RetnAcctID VARCHAR(20), IN DisAcctID VARCHAR(20), IN InvRemark VARCHAR(250), IN CreatorID VARCHAR(20))
BEGIN
    REPLACE INTO SM_tblDefault (UserID, IsNoneVat, IsOnlyQty, IsLockSPM, IsLockSPD, StaffID, StoreID, DebtAcctID1, DebtAcctID2, VatAcctID, CostAcctID, ProjID, JobID, CostID, OffAcctID, SaleAcctID, RetnAcctID, DisAcctID, InvRemark, CreatorID)
    VALUES (UserID, IFNULL(IsNoneVat, 0), IFNULL(IsOnlyQty, 0), IFNULL(IsLockSPM, 0), IFNULL(IsLockSPD, 0), IFNULL(StaffID, ''), IFNULL(StoreID, ''), IFNULL(DebtAcctID1, ''), IFNULL(DebtAcctID2, ''), IFNULL(VatAcctID, ''), IFNULL(CostAcctID, ''), IFNULL(ProjID, ''), IFNULL(JobID, ''), IFNULL(CostID, ''), IFNULL(OffAcctID, ''), IFNULL(SaleAcctID, ''), IFNULL(RetnAcctID, ''), IFNULL(DisAcctID, ''), IFNULL(InvRemark, ''), IFNULL(CreatorID, ''));
END //

DELIMITER ;

-- Each user's OM defaults (OM_clsDefault).

CREATE TABLE OM_tblDefault (
    UserID        VARCHAR(20)      NOT NULL PRIMARY KEY,
    StoreID       VARCHAR(20)      NOT NULL DEFAULT '',
    DebtAcctID1   VARCHAR(20)      NOT NULL DEFAULT '',
    DebtAcctID2   VARCHAR(20)      NOT NULL DEFAULT '',
    VatAcctID     VARCHAR(20)      NOT NULL DEFAULT '',
    OffAcctID     VARCHAR(20)      NOT NULL DEFAULT '',
    ExpAcctID     VARCHAR(20)      NOT NULL DEFAULT '',
    FeeAcctID     VARCHAR(20)      NOT NULL DEFAULT '',
    JobID         VARCHAR(20)      NOT NULL DEFAULT '',
    CostID        VARCHAR(20)      NOT NULL DEFAULT '',
    IEModeID1     VARCHAR(20)      NOT NULL DEFAULT '',
    IEModeID2     VARCHAR(20)      NOT NULL DEFAULT '',
    IsNoneVat     BOOLEAN          NOT NULL DEFAULT 0,
    iDebtM        TINYINT UNSIGNED NOT NULL DEFAULT 0,
    InvRemark     VARCHAR(250)     NOT NULL DEFAULT '',
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- One user's defaults; '' or '%' lists every user (with blank defaults where none are saved).
CREATE PROCEDURE OM_spDefault_Load(IN UserID VARCHAR(20))
BEGIN
    SELECT u.UserID, u.UserName, IFNULL(d.StoreID, '') AS StoreID, IFNULL(d.DebtAcctID1, '') AS DebtAcctID1, IFNULL(d.DebtAcctID2, '') AS DebtAcctID2, IFNULL(d.VatAcctID, '') AS VatAcctID, IFNULL(d.OffAcctID, '') AS OffAcctID, IFNULL(d.ExpAcctID, '') AS ExpAcctID, IFNULL(d.FeeAcctID, '') AS FeeAcctID, IFNULL(d.JobID, '') AS JobID, IFNULL(d.CostID, '') AS CostID, IFNULL(d.IEModeID1, '') AS IEModeID1, IFNULL(d.IEModeID2, '') AS IEModeID2, IFNULL(d.IsNoneVat, 0) AS IsNoneVat, IFNULL(d.iDebtM, 0) AS iDebtM, IFNULL(d.InvRemark, '') AS InvRemark
      FROM AD_tblUserList u LEFT JOIN OM_tblDefault d ON d.UserID = u.UserID
     WHERE IFNULL(UserID, '') IN ('', '%') OR u.UserID = UserID
     ORDER BY u.UserID;
END //

CREATE PROCEDURE OM_spDefault_Save(IN UserID VARCHAR(20), IN StoreID VARCHAR(20), IN DebtAcctID1 VARCHAR(20), IN DebtAcctID2 VARCHAR(20), IN VatAcctID VARCHAR(20), IN OffAcctID VARCHAR(20), IN ExpAcctID VARCHAR(20), IN FeeAcctID VARCHAR(20), IN JobID VARCHAR(20), IN CostID VARCHAR(20), IN IEModeID1 VARCHAR(20), IN IEModeID2 VARCHAR(20), IN IsNoneVat BOOLEAN, IN iDebtM TINYINT, IN InvRemark VARCHAR(250), IN CreatorID VARCHAR(20))
BEGIN
    REPLACE INTO OM_tblDefault (UserID, StoreID, DebtAcctID1, DebtAcctID2, VatAcctID, OffAcctID, ExpAcctID, FeeAcctID, JobID, CostID, IEModeID1, IEModeID2, IsNoneVat, iDebtM, InvRemark, CreatorID)
    VALUES (UserID, IFNULL(StoreID, ''), IFNULL(DebtAcctID1, ''), IFNULL(DebtAcctID2, ''), IFNULL(VatAcctID, ''), IFNULL(OffAcctID, ''), IFNULL(ExpAcctID, ''), IFNULL(FeeAcctID, ''), IFNULL(JobID, ''), IFNULL(CostID, ''), IFNULL(IEModeID1, ''), IFNULL(IEModeID2, ''), IFNULL(IsNoneVat, 0), IFNULL(iDebtM, 0), IFNULL(InvRemark, ''), IFNULL(CreatorID, ''));
END //

DELIMITER ;

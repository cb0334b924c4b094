-- HR allowances and exceptions (HR_clsAllowance, menu HRA): each kind with how it is calculated, its accounts and its approval;
-- HS's allowance calculation (HAZ3) lists the approved, unlocked ones of the branch.

CREATE TABLE HR_tblAllowance (
    AllowanceID    VARCHAR(20)   NOT NULL PRIMARY KEY,
    AllowanceName1 VARCHAR(200)  NOT NULL DEFAULT '',
    AllowanceName2 VARCHAR(200)  NOT NULL DEFAULT '',
    Remark         VARCHAR(250)  NOT NULL DEFAULT '',
    BranchID       VARCHAR(10)   NOT NULL DEFAULT '',
    PrintID        VARCHAR(20)   NOT NULL DEFAULT '',
    CalcID         VARCHAR(20)   NOT NULL DEFAULT '',
    ValueID        VARCHAR(20)   NOT NULL DEFAULT '',
    WorkID         VARCHAR(20)   NOT NULL DEFAULT '',
    AmtTitular     DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtCalcPit     DECIMAL(18,2) NOT NULL DEFAULT 0,
    IsBranch       BOOLEAN       NOT NULL DEFAULT 1,
    IsInsur        BOOLEAN       NOT NULL DEFAULT 0,
    IsRange        BOOLEAN       NOT NULL DEFAULT 0,
    IsAVG          BOOLEAN       NOT NULL DEFAULT 0,
    IsBonus        BOOLEAN       NOT NULL DEFAULT 0,
    IsDiff         BOOLEAN       NOT NULL DEFAULT 0,
    IsOut          BOOLEAN       NOT NULL DEFAULT 0,
    iDec           TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iShift         TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iOrder         INT           NOT NULL DEFAULT 0,
    iApp           TINYINT UNSIGNED NOT NULL DEFAULT 3,
    IsAudit        BOOLEAN       NOT NULL DEFAULT 0,
    IsLocked       BOOLEAN       NOT NULL DEFAULT 0,
    SalaryAcctID   VARCHAR(20)   NOT NULL DEFAULT '',
    ExpAcctID      VARCHAR(20)   NOT NULL DEFAULT '',
    ProjID         VARCHAR(50)   NOT NULL DEFAULT '',
    JobID          VARCHAR(50)   NOT NULL DEFAULT '',
    CostID         VARCHAR(50)   NOT NULL DEFAULT '',
    MenuID         VARCHAR(10)   NOT NULL DEFAULT 'HRA',
    CreatorID      VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate    DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The Where (from the screens and the combo) names the table's columns, bare or as E.; MenuID is the screen that added the row (HRA, HRG).
CREATE PROCEDURE HR_spAllowance_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HR_sql = CONCAT('SELECT E.* FROM HR_tblAllowance E ', IFNULL(`Where`, ''), ' ORDER BY E.iOrder, E.AllowanceID');
    PREPARE HR_stmt FROM @HR_sql;
    EXECUTE HR_stmt;
    DEALLOCATE PREPARE HR_stmt;
END //

CREATE PROCEDURE HR_spAllowance_Save(IN AllowanceID VARCHAR(20), IN AllowanceName1 VARCHAR(200), IN AllowanceName2 VARCHAR(200), IN Remark VARCHAR(250),
    IN BranchID VARCHAR(10), IN PrintID VARCHAR(20), IN CalcID VARCHAR(20), IN ValueID VARCHAR(20), IN WorkID VARCHAR(20), IN AmtTitular DECIMAL(18,2),
    IN AmtCalcPit DECIMAL(18,2), IN IsBranch BOOLEAN, IN IsInsur BOOLEAN, IN IsRange BOOLEAN, IN IsAVG BOOLEAN, IN IsBonus BOOLEAN, IN IsDiff BOOLEAN,
    IN IsOut BOOLEAN, IN iDec TINYINT, IN iShift TINYINT, IN iOrder INT, IN iApp TINYINT, IN IsAudit BOOLEAN, IN IsLocked BOOLEAN,
    IN SalaryAcctID VARCHAR(20), IN ExpAcctID VARCHAR(20), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50),
    IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT)
BEGIN
    INSERT INTO HR_tblAllowance (AllowanceID, MenuID, CreatorID) VALUES (AllowanceID, IFNULL(MenuID, 'HRA'), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE AllowanceID = VALUES(AllowanceID);
    UPDATE HR_tblAllowance a
       SET a.AllowanceName1 = IFNULL(AllowanceName1, ''), a.AllowanceName2 = IFNULL(AllowanceName2, ''), a.Remark = IFNULL(Remark, ''),
           a.BranchID = IFNULL(BranchID, ''), a.PrintID = IFNULL(PrintID, ''), a.CalcID = IFNULL(CalcID, ''), a.ValueID = IFNULL(ValueID, ''),
           a.WorkID = IFNULL(WorkID, ''), a.AmtTitular = IFNULL(AmtTitular, 0), a.AmtCalcPit = IFNULL(AmtCalcPit, 0), a.IsBranch = IFNULL(IsBranch, 1),
           a.IsInsur = IFNULL(IsInsur, 0), a.IsRange = IFNULL(IsRange, 0), a.IsAVG = IFNULL(IsAVG, 0), a.IsBonus = IFNULL(IsBonus, 0),
           a.IsDiff = IFNULL(IsDiff, 0), a.IsOut = IFNULL(IsOut, 0), a.iDec = IFNULL(iDec, 0), a.iShift = IFNULL(iShift, 0), a.iOrder = IFNULL(iOrder, 0),
           a.iApp = IFNULL(iApp, 3), a.IsAudit = IFNULL(IsAudit, 0), a.IsLocked = IFNULL(IsLocked, 0), a.SalaryAcctID = IFNULL(SalaryAcctID, ''),
           a.ExpAcctID = IFNULL(ExpAcctID, ''), a.ProjID = IFNULL(ProjID, ''), a.JobID = IFNULL(JobID, ''), a.CostID = IFNULL(CostID, '')
     WHERE a.AllowanceID = AllowanceID;
END //

CREATE PROCEDURE HR_spAllowance_Del(IN AllowanceID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE a FROM HR_tblAllowance a WHERE a.AllowanceID = AllowanceID;
END //

DELIMITER ;

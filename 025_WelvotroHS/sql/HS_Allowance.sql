-- HS allowance entries (HS_clsAllowance, HSA/HSG): a batch per branch, period and allowance kind (HR_tblAllowance), with the amount
-- of each employee. The allowance calculation (HAZ3/HS92) totals the chosen kinds into the salary results; HA64/HS41 lists them.

CREATE TABLE HS_tblAllowance (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    AllowanceID VARCHAR(20)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HS_tblAllowanceDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    Amount    DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    RefRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    KEY (MRowID, SessionID)
);

DELIMITER //

-- The kinds picked on the dialog (CZ_tblSelectedList under SessionID, EntryID the kind): each employee's amounts of those kinds
-- in the period become his Allowance in the salary results (a row is added for one with none yet).
CREATE PROCEDURE HS_spAllowanceA_Run(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN IsAudit BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO HS_tblSalary (PeriodID, EmpRowID, Allowance)
    SELECT PeriodID, d.EmpRowID, SUM(d.Amount)
      FROM HS_tblAllowance a
      JOIN HS_tblAllowanceDetail d ON d.MRowID = a.MRowID AND d.SessionID = ''
     WHERE a.PeriodID = PeriodID AND a.AllowanceID IN (SELECT c.EntryID FROM CZ_tblSelectedList c WHERE c.SessionID = SessionID)
     GROUP BY d.EmpRowID
    ON DUPLICATE KEY UPDATE Allowance = VALUES(Allowance);
END //

-- HA64/HS41: each employee's allowance amounts of the periods between the dates (AllowanceID: one kind, or all), the taxable
-- part being what is above the kind's tax-free amount (AmtCalcPit, none when 0); written as z<OutputName>_HS_tmpAllowanceA2.
CREATE PROCEDURE HS_rptAllowanceA(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN AllowanceID VARCHAR(20), IN IsAudit BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spEmpList_OnDate(Date2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, a.PeriodID, p.Date2 AS Workdate,
           a.AllowanceID, IFNULL(k.AllowanceName1, '') AS AllowanceName1, d.Amount AS AllowanceAmt,
           IF(IFNULL(k.AmtCalcPit, 0) > 0, GREATEST(d.Amount - k.AmtCalcPit, 0), d.Amount) AS AllowancePIT, d.Remark1
      FROM HS_tblAllowance a
      JOIN AD_tblPeriodList p ON p.PeriodID = a.PeriodID
      JOIN HS_tblAllowanceDetail d ON d.MRowID = a.MRowID AND d.SessionID = ''
      JOIN HR_tmpEmp e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN HR_tblAllowance k ON k.AllowanceID = a.AllowanceID
     WHERE p.Date2 >= Date1 AND p.Date1 <= Date2 AND a.AllowanceID LIKE HR_fnLike(AllowanceID)
       AND e.DepartID3 LIKE HR_fnLike(DepartID) AND e.EmpID LIKE HR_fnLike(EmpID)
     ORDER BY e.DepartID3, e.EmpID, a.AllowanceID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HS_tmpAllowanceA2', IsReturn);
END //

DELIMITER ;

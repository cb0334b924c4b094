-- HS salary results: one row an employee and period, written by the salary calculation (HAZ2/HS_spMaster_Calc), with the
-- rates it used and the totals that the summary reports, the pay slips and HA's payment batches read (Allowance: the allowance calculation's part; RemainAmt: net pay).

CREATE TABLE HS_tblSalary (
    PeriodID    VARCHAR(10)   NOT NULL,
    EmpRowID    VARCHAR(20)   NOT NULL,
    SalaryBasic DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryInsur DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryBonus DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkDayO    DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkDayB    DECIMAL(18,2) NOT NULL DEFAULT 0,
    OffDay2     DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryAmt1  DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryAmt2  DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryAmt   DECIMAL(18,2) NOT NULL DEFAULT 0,
    Allowance   DECIMAL(18,2) NOT NULL DEFAULT 0,
    BonusAmt    DECIMAL(18,2) NOT NULL DEFAULT 0,
    IncomeAmt1  DECIMAL(18,2) NOT NULL DEFAULT 0,
    IncomeAmt2  DECIMAL(18,2) NOT NULL DEFAULT 0,
    UnionAmt    DECIMAL(18,2) NOT NULL DEFAULT 0,
    InsurAmt    DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmountPIT   DECIMAL(18,2) NOT NULL DEFAULT 0,
    AdvanceAmt  DECIMAL(18,2) NOT NULL DEFAULT 0,
    RemainAmt   DECIMAL(18,2) NOT NULL DEFAULT 0,
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    PRIMARY KEY (PeriodID, EmpRowID)
);

DELIMITER //

-- HA71/HS's monthly summary: each employee's results of the period with his department as at its end, written as
-- z<OutputName>_HS_tmpSalarySumM2 for the pivot.
CREATE PROCEDURE HS_rptSalarySumM(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN IsAudit BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, e.JobTitleName1, s.PeriodID,
           s.WorkDayO, s.WorkDayB, s.OffDay2, s.SalaryAmt1, s.SalaryAmt2, s.SalaryAmt, s.Allowance, s.BonusAmt, s.IncomeAmt1, s.IncomeAmt2,
           s.InsurAmt, s.UnionAmt, s.AmountPIT, s.AdvanceAmt, s.RemainAmt
      FROM HS_tblSalary s
      JOIN HR_tmpEmp e ON e.EmpRowID = s.EmpRowID
     WHERE s.PeriodID = PeriodID AND e.DepartID3 LIKE HR_fnLike(DepartID) AND e.EmpID LIKE HR_fnLike(EmpID)
     ORDER BY e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HS_tmpSalarySumM2', IsReturn);
END //

DELIMITER ;

DELIMITER //

-- HA72/HS's yearly summary: each employee's results summed over the periods from PeriodID1 to PeriodID2, written as
-- z<OutputName>_HS_tmpSalarySumY2 for the pivot.
CREATE PROCEDURE HS_rptSalarySumY(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN IsAudit BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID2;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, e.JobTitleName1,
           SUM(s.WorkDayO) AS WorkDayO, SUM(s.WorkDayB) AS WorkDayB, SUM(s.OffDay2) AS OffDay, SUM(s.SalaryAmt1) AS SalaryAmt1,
           SUM(s.SalaryAmt2) AS SalaryAmt2, SUM(s.SalaryAmt) AS SalaryAmt, SUM(s.Allowance) AS Allowance, SUM(s.BonusAmt) AS BonusAmt,
           SUM(s.IncomeAmt1) AS IncomeAmt1, SUM(s.IncomeAmt2) AS IncomeAmt2, SUM(s.InsurAmt) AS InsurAmt, SUM(s.UnionAmt) AS UnionAmt,
           SUM(s.AmountPIT) AS AmountPIT, SUM(s.AdvanceAmt) AS AdvanceAmt, SUM(s.RemainAmt) AS RemainAmt
      FROM HS_tblSalary s
      JOIN HR_tmpEmp e ON e.EmpRowID = s.EmpRowID
     WHERE s.PeriodID BETWEEN PeriodID1 AND PeriodID2 AND e.DepartID3 LIKE HR_fnLike(DepartID) AND e.EmpID LIKE HR_fnLike(EmpID)
     GROUP BY e.BranchID3, e.DepartID3, e.DepartName, e.EmpID, e.EmpName, e.JobTitleName1
     ORDER BY e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HS_tmpSalarySumY2', IsReturn);
END //

DELIMITER ;

DELIMITER //

-- HA73/HA74 (HS's payment lists): each employee's net pay of the period, iFilter 1 those paid by transfer (an account in force
-- at the period's end, at the bank BankObjID when one is named), 2 those paid in cash (no account); written as
-- z<OutputName>_HS_tmpPayment2 for the pivot.
CREATE PROCEDURE HS_rptPayment(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN BankObjID VARCHAR(50), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN iReport TINYINT, IN iFilter TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, IFNULL(x.SexName1, '') AS SexName1, e.JobTitleName1,
           s.PeriodID, s.RemainAmt, IFNULL(b.BankObjID, '') AS BankObjID, IFNULL(o.ObjectName1, '') AS ObjectName1, IFNULL(b.AcctNo, '') AS BankNo,
           IFNULL(b.Owner, '') AS OwnerName, IFNULL(o.ObjectName1, '') AS BankName, IFNULL(o.Address1, '') AS BankAddress, '' AS BankBranch
      FROM HS_tblSalary s
      JOIN HR_tmpEmp e ON e.EmpRowID = s.EmpRowID
      LEFT JOIN CL_tblSexList x ON x.SexID = e.SexID
      LEFT JOIN HR_tblEmpBank b ON b.RowID = (SELECT b2.RowID FROM HR_tblEmpBank b2 WHERE b2.EmpRowID = e.EmpRowID AND b2.Date1 <= vDate2
                                                AND IFNULL(b2.Date2, vDate2) >= vDate2 ORDER BY b2.Date1 DESC LIMIT 1)
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = b.BankObjID
     WHERE s.PeriodID = PeriodID AND e.DepartID3 LIKE HR_fnLike(DepartID) AND e.EmpID LIKE HR_fnLike(EmpID)
       AND IF(iFilter = 2, b.RowID IS NULL, b.RowID IS NOT NULL AND b.BankObjID LIKE HR_fnLike(BankObjID))
     ORDER BY e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HS_tmpPayment2', IsReturn);
END //

DELIMITER ;

DELIMITER //

-- HA75/HS's pay slip: each employee's results of the period with the rates the calculation used, written as
-- z<OutputName>_HS_tmpSalaryCard3, which the pivot reads.
CREATE PROCEDURE HS_rptSalaryCard(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN IsAudit BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, e.JobTitleName1, s.PeriodID,
           s.SalaryBasic, s.SalaryInsur, s.SalaryBonus, s.WorkDayO, s.WorkDayB, s.OffDay2, s.SalaryAmt1, s.SalaryAmt2, s.SalaryAmt,
           s.Allowance, s.BonusAmt, s.IncomeAmt1, s.IncomeAmt2, s.InsurAmt, s.UnionAmt, s.AmountPIT, s.AdvanceAmt, s.RemainAmt
      FROM HS_tblSalary s
      JOIN HR_tmpEmp e ON e.EmpRowID = s.EmpRowID
     WHERE s.PeriodID = PeriodID AND e.DepartID3 LIKE HR_fnLike(DepartID) AND e.EmpID LIKE HR_fnLike(EmpID)
     ORDER BY e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HS_tmpSalaryCard3', IsReturn);
END //

DELIMITER ;

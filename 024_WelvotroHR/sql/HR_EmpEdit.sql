-- The list editors of HRE's tabs (HR_frmEmpContractE, HR_frmEmpJobE, HR_frmEmpModeE, HR_frmEmpSalaryE): the employees that the find
-- bar's Where takes (its columns bare or as E., with BranchID, DepartID, JobTitleID and IsQuited as on Date2), each with the row of the
-- tab in force (a blank RowID where there is none: saving it adds one).

DELIMITER //

CREATE PROCEDURE HR_spEmp_Where(IN Date2 DATE, IN `Where` TEXT)
BEGIN
    CALL HR_spEmpList_OnDate(Date2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpW;
    SET @HR_sql = CONCAT('CREATE TEMPORARY TABLE HR_tmpEmpW AS SELECT E.* FROM (SELECT t.*, t.BranchID3 AS BranchID, t.DepartID3 AS DepartID, ',
                         't.JobTitleID3 AS JobTitleID FROM HR_tmpEmp t) E ', IFNULL(`Where`, ''));
    PREPARE HR_stmt FROM @HR_sql; EXECUTE HR_stmt; DEALLOCATE PREPARE HR_stmt;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

CREATE PROCEDURE HR_spEmpContract_Find(IN UserID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN `Where` TEXT)
BEGIN
    CALL HR_spEmp_Where(Date2, `Where`);
    SELECT w.EmpRowID, w.EmpID, w.EmpName, w.DepartName, w.JobTitleName1, IFNULL(c.RowID, '') AS RowID, IFNULL(c.DocumentID, '') AS DocumentID,
           c.DocumentDate, IFNULL(c.ContractID, '') AS ContractID, IFNULL(c.iContractDue, 0) AS iContractDue, c.Date1, c.Date2,
           IFNULL(c.Scale, '') AS Scale, IFNULL(c.Ranks, '') AS Ranks, IFNULL(c.Payment, '') AS Payment, IFNULL(c.Remark1, '') AS Remark1,
           IFNULL(c.Remark2, '') AS Remark2, IFNULL(c.SignID, '') AS SignID
      FROM HR_tmpEmpW w
      LEFT JOIN HR_tblEmpContract c ON c.RowID = (SELECT c2.RowID FROM HR_tblEmpContract c2 WHERE c2.EmpRowID = w.EmpRowID AND c2.Date1 <= Date2
                                                  ORDER BY c2.Date1 DESC LIMIT 1)
     ORDER BY w.EmpID;
    DROP TEMPORARY TABLE HR_tmpEmpW;
END //

CREATE PROCEDURE HR_spEmpJob_Find(IN UserID VARCHAR(20), IN Date2 DATE, IN `Where` TEXT)
BEGIN
    CALL HR_spEmp_Where(Date2, `Where`);
    SELECT w.EmpRowID, w.EmpID, w.EmpName, IFNULL(j.RowID, '') AS RowID, IFNULL(j.BranchID, w.BranchID) AS BranchID, IFNULL(j.DepartID, '') AS DepartID,
           IFNULL(j.JobTitleID, '') AS JobTitleID, IFNULL(j.JobLevel, '') AS JobLevel, IFNULL(j.DecisionNo, '') AS DecisionNo, IFNULL(j.Date1, Date2) AS Date1,
           IFNULL(j.Remark1, '') AS Remark1, IFNULL(j.Remark2, '') AS Remark2
      FROM HR_tmpEmpW w
      LEFT JOIN HR_tblEmpJob j ON j.RowID = (SELECT j2.RowID FROM HR_tblEmpJob j2 WHERE j2.EmpRowID = w.EmpRowID AND j2.Date1 <= Date2
                                             ORDER BY j2.Date1 DESC LIMIT 1)
     ORDER BY w.EmpID;
    DROP TEMPORARY TABLE HR_tmpEmpW;
END //

-- The mode that covers the period (the last one begun by Date2).
CREATE PROCEDURE HR_spEmpMode_Find(IN UserID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN `Where` TEXT)
BEGIN
    CALL HR_spEmp_Where(Date2, `Where`);
    SELECT w.EmpRowID, w.EmpID, w.EmpName, w.DepartName, IFNULL(m.RowID, '') AS RowID, IFNULL(m.KindID, '') AS KindID, IFNULL(m.Date1, Date1) AS Date1,
           m.Date2, IFNULL(m.ShiftID, '') AS ShiftID, IFNULL(m.TimeID, '') AS TimeID, IFNULL(m.BonusHour, 0) AS BonusHour, IFNULL(m.Remark, '') AS Remark
      FROM HR_tmpEmpW w
      LEFT JOIN HR_tblEmpMode m ON m.RowID = (SELECT m2.RowID FROM HR_tblEmpMode m2 WHERE m2.EmpRowID = w.EmpRowID AND m2.Date1 <= Date2
                                              AND IFNULL(m2.Date2, Date1) >= Date1 ORDER BY m2.Date1 DESC LIMIT 1)
     ORDER BY w.EmpID;
    DROP TEMPORARY TABLE HR_tmpEmpW;
END //

-- The salary record in force on Date2 of each employee that has one.
CREATE PROCEDURE HR_spEmpSalary_Find(IN UserID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN `Where` TEXT)
BEGIN
    CALL HR_spEmp_Where(Date2, `Where`);
    SELECT w.EmpRowID, w.EmpID, w.EmpName, w.DepartName, s.*
      FROM HR_tmpEmpW w
      JOIN HR_tblEmpSalary s ON s.RowID = (SELECT s2.RowID FROM HR_tblEmpSalary s2 WHERE s2.EmpRowID = w.EmpRowID AND s2.Date1 <= Date2
                                           ORDER BY s2.Date1 DESC LIMIT 1)
     ORDER BY w.EmpID;
    DROP TEMPORARY TABLE HR_tmpEmpW;
END //

-- SaveCode 2 adds a record from Date1 to the employee of RowID with the row's values (an existing one of that day is changed);
-- otherwise the record RowID is changed.
CREATE PROCEDURE HR_spEmpSalary_Set(IN RowID VARCHAR(20), IN DocumentID VARCHAR(20), IN DocumentDate DATE, IN SalaryID VARCHAR(5), IN Date1 DATE,
    IN iDueDay DECIMAL(18,2), IN iDayStd DECIMAL(18,2), IN iHourStd DECIMAL(18,2), IN iDayOff DECIMAL(18,2), IN SalaryInsur DECIMAL(18,2),
    IN SalaryBasic DECIMAL(18,2), IN SalaryBonus DECIMAL(18,2), IN AdvanceAmt DECIMAL(18,2), IN AdvanceBonus DECIMAL(18,2), IN SkillRate DECIMAL(18,4),
    IN AbcRate DECIMAL(18,4), IN IsPIT BOOLEAN, IN IsSI BOOLEAN, IN IsHI BOOLEAN, IN IsJL BOOLEAN, IN IsUF BOOLEAN, IN IsTrial BOOLEAN,
    IN PITID VARCHAR(10), IN Remark VARCHAR(200), IN SaveCode TINYINT, IN UserID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT RowID;
    DECLARE vEmp VARCHAR(20);
    SELECT s.EmpRowID INTO vEmp FROM HR_tblEmpSalary s WHERE s.RowID = RowID;
    IF SaveCode = 2 AND vEmp IS NOT NULL THEN
        SET vID = (SELECT s.RowID FROM HR_tblEmpSalary s WHERE s.EmpRowID = vEmp AND s.Date1 = Date1 LIMIT 1);
        IF vID IS NULL THEN
            SET vID = LEFT(REPLACE(UUID(), '-', ''), 20);
            INSERT INTO HR_tblEmpSalary (RowID, EmpRowID, Date1, CreatorID) VALUES (vID, vEmp, Date1, IFNULL(UserID, ''));
        END IF;
    END IF;
    UPDATE HR_tblEmpSalary s
       SET s.DocumentID = IFNULL(DocumentID, ''), s.DocumentDate = DocumentDate, s.SalaryID = IFNULL(SalaryID, ''), s.Date1 = IFNULL(Date1, s.Date1),
           s.iDueDay = IFNULL(iDueDay, 0), s.iDayStd = IFNULL(iDayStd, 0), s.iHourStd = IFNULL(iHourStd, 0), s.iDayOff = IFNULL(iDayOff, 0),
           s.SalaryInsur = IFNULL(SalaryInsur, 0), s.SalaryBasic = IFNULL(SalaryBasic, 0), s.SalaryBonus = IFNULL(SalaryBonus, 0),
           s.AdvanceAmt = IFNULL(AdvanceAmt, 0), s.AdvanceBonus = IFNULL(AdvanceBonus, 0), s.SkillRate = IFNULL(SkillRate, 0), s.AbcRate = IFNULL(AbcRate, 0),
           s.IsPIT = IFNULL(IsPIT, 1), s.IsSI = IFNULL(IsSI, 0), s.IsHI = IFNULL(IsHI, 0), s.IsJL = IFNULL(IsJL, 0), s.IsUF = IFNULL(IsUF, 0),
           s.IsTrial = IFNULL(IsTrial, 0), s.PITID = IFNULL(PITID, ''), s.Remark = IFNULL(Remark, '')
     WHERE s.RowID = vID;
END //

DELIMITER ;

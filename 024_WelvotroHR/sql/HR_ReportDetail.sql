-- The employee reports over the detail tabs (HR_rptEmp<Name>): each starts from the employees of the filters as on Date2
-- (HR_spReport_Emp, HR_tmpOut), joins the tab's rows into HR_tmpEmpOut and writes them as z<OutputName>_HR_tmpEmp<Name>1 (2 where the
-- screen reads that).

DELIMITER //

-- HR_tmpEmpOut becomes the report's rows.
CREATE PROCEDURE HR_spReport_Out(IN OutputName VARCHAR(100), IN Name VARCHAR(64), IN IsReturn BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS SELECT p.* FROM HR_tmpEmpOut p;
    DROP TEMPORARY TABLE HR_tmpEmpOut;
    CALL HR_spOutput(OutputName, Name, IsReturn);
END //

-- HR65: work accidents between the dates.
CREATE PROCEDURE HR_rptEmpAcciHist(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.EmpID, o.EmpName, o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1, t.AcciType, t.AcciDate, t.ObjectID,
           IFNULL(b.ObjectName1, '') AS ObjectName1, t.InsurAmt, t.InsurDate, t.DonateAmt, t.DonateDate, t.Remark1, t.Remark2
      FROM HR_tmpOut o JOIN HR_tblEmpAcciHist t ON t.EmpRowID = o.EmpRowID
      LEFT JOIN CL_tblObjectList b ON b.ObjectID = t.ObjectID
     WHERE t.AcciDate BETWEEN Date1 AND Date2
     ORDER BY t.AcciDate, o.EmpID;
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpAcciHist1', IsReturn);
END //

-- HR64: at work with an accident insurance in force on Date2.
CREATE PROCEDURE HR_rptEmpAcciInsur(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.EmpID, o.EmpName, o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1, t.ObjectID,
           IFNULL(b.ObjectName1, '') AS ObjectName1, t.InsurFee, t.Date1, t.Date2, t.Remark1, t.Remark2
      FROM HR_tmpOut o JOIN HR_tblEmpAcciInsur t ON t.EmpRowID = o.EmpRowID
      LEFT JOIN CL_tblObjectList b ON b.ObjectID = t.ObjectID
     WHERE NOT o.IsQuited AND t.Date1 <= Date2 AND IFNULL(t.Date2, Date2) >= Date2
     ORDER BY o.EmpID;
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpAcciInsur1', IsReturn);
END //

-- HR66: at work and lodging in a rented room on Date2 (the lodging of the last Date1 up to Date2).
CREATE PROCEDURE HR_rptEmpAddr(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.EmpID, o.EmpName, o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1, o.P_Mobile, t.Addr, t.Tel, t.Contact,
           t.RentAmt, t.AllowanceID, t.Date1, t.Remark1, t.Remark2
      FROM HR_tmpOut o JOIN HR_tblEmpAddr t ON t.RowID = (SELECT t2.RowID FROM HR_tblEmpAddr t2 WHERE t2.EmpRowID = o.EmpRowID AND t2.Date1 <= Date2
                                                         ORDER BY t2.Date1 DESC LIMIT 1)
     WHERE NOT o.IsQuited AND t.IsRent
     ORDER BY o.EmpID;
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpAddr1', IsReturn);
END //

-- HR74: at work, with the allowances of the salary record in force on Date2.
CREATE PROCEDURE HR_rptEmpAllowance(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.EmpID, o.EmpName, o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1, s.Date1, a.AllowanceID,
           IFNULL(l.AllowanceName1, '') AS AllowanceName1, a.AllowanceAmt, a.Remark
      FROM HR_tmpOut o
      JOIN HR_tblEmpSalary s ON s.RowID = (SELECT s2.RowID FROM HR_tblEmpSalary s2 WHERE s2.EmpRowID = o.EmpRowID AND s2.Date1 <= Date2
                                           ORDER BY s2.Date1 DESC LIMIT 1)
      JOIN HR_tblEmpSalaryA a ON a.RefRowID = s.RowID
      LEFT JOIN HR_tblAllowance l ON l.AllowanceID = a.AllowanceID
     WHERE NOT o.IsQuited
     ORDER BY o.EmpID, l.iOrder, a.AllowanceID;
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpAllowance1', IsReturn);
END //

-- HR51: at work, with the bank account in force on Date2.
CREATE PROCEDURE HR_rptEmpBank(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.EmpID, o.EmpName, o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1, t.BankObjID, IFNULL(b.ObjectName1, '') AS ObjectName1,
           t.Owner, t.AcctNo, t.Date1, t.Date2
      FROM HR_tmpOut o
      JOIN HR_tblEmpBank t ON t.RowID = (SELECT t2.RowID FROM HR_tblEmpBank t2 WHERE t2.EmpRowID = o.EmpRowID AND t2.Date1 <= Date2
                                         AND IFNULL(t2.Date2, Date2) >= Date2 ORDER BY t2.Date1 DESC LIMIT 1)
      LEFT JOIN CL_tblObjectList b ON b.ObjectID = t.BankObjID
     WHERE NOT o.IsQuited
     ORDER BY o.EmpID;
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpBank1', IsReturn);
END //

-- The contract in force on Date2 of each employee of HR_tmpOut at work, into HR_tmpEmpOut.
CREATE PROCEDURE HR_spReport_Contract(IN Date2 DATE)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.EmpID, o.EmpName, o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1, o.EnterDate, t.DocumentID, t.DocumentDate,
           t.ContractID, IFNULL(c.CodeName1, '') AS ContractName, t.iContractDue, t.Date1, t.Date2, DATEDIFF(t.Date2, Date2) AS iDueDay, t.Remark1
      FROM HR_tmpOut o
      JOIN HR_tblEmpContract t ON t.RowID = (SELECT t2.RowID FROM HR_tblEmpContract t2 WHERE t2.EmpRowID = o.EmpRowID AND t2.Date1 <= Date2
                                             ORDER BY t2.Date1 DESC LIMIT 1)
      LEFT JOIN AP_tblSystemList c ON c.FilterID = 'HRC' AND c.CodeID = t.ContractID
     WHERE NOT o.IsQuited
     ORDER BY o.EmpID;
END //

-- HR49: at work by the kind of the contract in force on Date2.
CREATE PROCEDURE HR_rptEmpContractCate(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    CALL HR_spReport_Contract(Date2);
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpContractCate1', IsReturn);
END //

-- HR45: the contract in force ends within iDueDay days after Date2.
CREATE PROCEDURE HR_rptEmpContractDue(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN iDueDay INT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    CALL HR_spReport_Contract(Date2);
    DELETE o FROM HR_tmpEmpOut o WHERE o.Date2 IS NULL OR o.iDueDay NOT BETWEEN 0 AND IFNULL(iDueDay, 0);
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpContractDue1', IsReturn);
END //

-- HR48: contracts that began between the dates.
CREATE PROCEDURE HR_rptEmpContractInc(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.EmpID, o.EmpName, o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1, t.DocumentID, t.DocumentDate, t.ContractID,
           IFNULL(c.CodeName1, '') AS ContractName, t.iContractDue, t.Date1, t.Date2, t.Remark1
      FROM HR_tmpOut o JOIN HR_tblEmpContract t ON t.EmpRowID = o.EmpRowID
      LEFT JOIN AP_tblSystemList c ON c.FilterID = 'HRC' AND c.CodeID = t.ContractID
     WHERE t.Date1 BETWEEN Date1 AND Date2
     ORDER BY t.Date1, o.EmpID;
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpContractInc1', IsReturn);
END //

-- HR73: the family members of those at work, with their age on Date2; iAge > 0 keeps those of at most that age.
CREATE PROCEDURE HR_rptEmpFamily(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN iAge INT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.EmpID, o.EmpName, o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1, t.FullName, t.RelativeID, t.Relative,
           t.BirthDay, TIMESTAMPDIFF(YEAR, t.BirthDay, Date2) AS iAge, t.IDCard, t.TaxNo, t.Occupation, t.Addr, t.Tel, t.IsPIT, t.Remark1
      FROM HR_tmpOut o JOIN HR_tblEmpFamily t ON t.EmpRowID = o.EmpRowID
     WHERE NOT o.IsQuited AND (IFNULL(iAge, 0) <= 0 OR TIMESTAMPDIFF(YEAR, t.BirthDay, Date2) <= iAge)
     ORDER BY o.EmpID, t.BirthDay;
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpFamily2', IsReturn);
END //

-- The salary record in force on Date2 of each employee of HR_tmpOut at work, into HR_tmpEmpOut; its next raise is iDueDay days after Date1.
CREATE PROCEDURE HR_spReport_Salary(IN Date2 DATE)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.EmpID, o.EmpName, o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1, o.EnterDate, t.SalaryID,
           t.DocumentID, t.Date1, t.SalaryInsur, t.SalaryBasic, t.SalaryBonus, t.IsSI, t.IsHI, t.IsJL, t.IsTrial,
           IF(t.iDueDay > 0, DATE_ADD(t.Date1, INTERVAL t.iDueDay DAY), NULL) AS DueDate, t.Remark
      FROM HR_tmpOut o
      JOIN HR_tblEmpSalary t ON t.RowID = (SELECT t2.RowID FROM HR_tblEmpSalary t2 WHERE t2.EmpRowID = o.EmpRowID AND t2.Date1 <= Date2
                                           ORDER BY t2.Date1 DESC LIMIT 1)
     WHERE NOT o.IsQuited
     ORDER BY o.EmpID;
END //

-- HR63: at work and paying social insurance (IsSI) by the salary record in force on Date2.
CREATE PROCEDURE HR_rptEmpInsur(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    CALL HR_spReport_Salary(Date2);
    DELETE o FROM HR_tmpEmpOut o WHERE NOT o.IsSI;
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpInsur1', IsReturn);
END //

-- HR46: the next raise of the salary record in force falls within iDueDay days after Date2 (or is past).
CREATE PROCEDURE HR_rptEmpSalaryDue(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN iDueDay INT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    CALL HR_spReport_Salary(Date2);
    DELETE o FROM HR_tmpEmpOut o WHERE o.DueDate IS NULL OR o.DueDate > DATE_ADD(Date2, INTERVAL IFNULL(iDueDay, 0) DAY);
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpSalaryDue1', IsReturn);
END //

-- HR47: salary records that took effect between the dates, with the one before.
CREATE PROCEDURE HR_rptEmpSalaryInc(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.EmpID, o.EmpName, o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1, t.Date1, t.DocumentID,
           IFNULL(p.SalaryBasic, 0) AS SalaryBasicOld, t.SalaryBasic, t.SalaryBasic - IFNULL(p.SalaryBasic, 0) AS SalaryBasicInc,
           IFNULL(p.SalaryInsur, 0) AS SalaryInsurOld, t.SalaryInsur, t.Remark
      FROM HR_tmpOut o JOIN HR_tblEmpSalary t ON t.EmpRowID = o.EmpRowID
      LEFT JOIN HR_tblEmpSalary p ON p.RowID = (SELECT p2.RowID FROM HR_tblEmpSalary p2 WHERE p2.EmpRowID = t.EmpRowID AND p2.Date1 < t.Date1
                                                ORDER BY p2.Date1 DESC LIMIT 1)
     WHERE t.Date1 BETWEEN Date1 AND Date2 AND p.RowID IS NOT NULL
     ORDER BY t.Date1, o.EmpID;
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpSalaryInc1', IsReturn);
END //

-- HR43: at work on trial (IsTrial) by the salary record in force on Date2.
CREATE PROCEDURE HR_rptEmpTrial(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    CALL HR_spReport_Salary(Date2);
    DELETE o FROM HR_tmpEmpOut o WHERE NOT o.IsTrial;
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpTrial1', IsReturn);
END //

-- HR44: on trial, the trial (the record's iDueDay days) ending within iDueDay days after Date2.
CREATE PROCEDURE HR_rptEmpTrialDue(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN iDueDay INT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    CALL HR_spReport_Salary(Date2);
    DELETE o FROM HR_tmpEmpOut o
     WHERE NOT o.IsTrial OR o.DueDate IS NULL OR o.DueDate > DATE_ADD(Date2, INTERVAL IFNULL(iDueDay, 0) DAY);
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpTrialDue1', IsReturn);
END //

-- HR76: rewards and discipline between the dates, rewards positive and fines negative in Amount.
CREATE PROCEDURE HR_rptEmpPunish(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.EmpID, o.EmpName, o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1, N'Khen thưởng' AS KindName,
           t.BonusNo AS DocumentNo, t.BonusDate AS DocumentDate, t.BonusAmt AS Amount, t.AllowanceID, t.Remark1, t.Remark2
      FROM HR_tmpOut o JOIN HR_tblEmpBonus t ON t.EmpRowID = o.EmpRowID
     WHERE t.BonusDate BETWEEN Date1 AND Date2
    UNION ALL
    SELECT o.EmpID, o.EmpName, o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1, N'Kỷ luật',
           t.PunishNo, t.PunishDate, -t.PunishAmt, t.AllowanceID, t.Remark1, t.Remark2
      FROM HR_tmpOut o JOIN HR_tblEmpPunish t ON t.EmpRowID = o.EmpRowID
     WHERE t.PunishDate BETWEEN Date1 AND Date2;
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpPunish1', IsReturn);
END //

-- HR71: at work on Date2 with the time since entering; iDate 1 counts from JoinDate instead of EnterDate.
CREATE PROCEDURE HR_rptEmpSeniority(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN iDate INT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.EmpID, o.EmpName, o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1, o.EnterDate, o.JoinDate,
           TIMESTAMPDIFF(MONTH, IF(iDate = 1, IFNULL(o.JoinDate, o.EnterDate), o.EnterDate), Date2) DIV 12 AS iYear,
           TIMESTAMPDIFF(MONTH, IF(iDate = 1, IFNULL(o.JoinDate, o.EnterDate), o.EnterDate), Date2) MOD 12 AS iMonth
      FROM HR_tmpOut o
     WHERE NOT o.IsQuited AND o.EnterDate <= Date2
     ORDER BY o.EnterDate, o.EmpID;
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpSeniority1', IsReturn);
END //

-- HR77: uniforms and gear handed out between the dates.
CREATE PROCEDURE HR_rptEmpUniform(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.EmpID, o.EmpName, o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1, t.DocumentID, t.DocumentDate, t.ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, t.ColorID, t.SizeID, t.QtyUM1, t.CostAmt, t.Date1, t.Date2, t.Remark1
      FROM HR_tmpOut o JOIN HR_tblEmpUniform t ON t.EmpRowID = o.EmpRowID
      LEFT JOIN CL_tblItemList i ON i.ItemID = t.ItemID
     WHERE t.DocumentDate BETWEEN Date1 AND Date2
     ORDER BY t.DocumentDate, o.EmpID;
    CALL HR_spReport_Out(OutputName, 'HR_tmpEmpUniform2', IsReturn);
END //

DELIMITER ;

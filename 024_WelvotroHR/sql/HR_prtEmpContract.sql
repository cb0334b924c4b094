-- The employee's labour contract data (HR_prtEmpList, choice HRE3): z<OutputName>_HR_prtEmpContract, the row the Word template fills from.
DELIMITER //

CREATE PROCEDURE HR_prtEmpContract(IN EmpRowID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spEmpList_OnDate(CURDATE());
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.EmpRowID, e.EmpID, e.EmpName, e.BirthDay, e.PermanentAddr, e.IDCard, e.IDDate, e.IDPlace, e.TaxCode, e.InsurCode,
           e.EnterDate, e.JoinDate, e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.JobTitleID3 AS JobTitleID, e.JobTitleName1,
           CURDATE() AS PrintDate
      FROM HR_tmpEmp e
     WHERE e.EmpRowID = EmpRowID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HR_prtEmpContract', 0);
END //

DELIMITER ;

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

-- The employee's record (HR_prtEmpList, choice HRE1): z<OutputName>_HR_prtEmpList, with the job and the contract in force today.
-- The cards of the employees picked under SessionID (CZ_tblSelectedList, choice HRE2): z<OutputName>_HR_prtEmpCard.
DELIMITER //

CREATE PROCEDURE HR_prtEmpCard(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spEmpList_OnDate(CURDATE());
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.EmpRowID, e.EmpID, e.EmpName, e.BirthDay, e.SexID, e.IDCard, e.P_Mobile, e.EnterDate, e.BranchID3 AS BranchID,
           e.DepartID3 AS DepartID, e.DepartName, e.JobTitleID3 AS JobTitleID, e.JobTitleName1, l.Avatar
      FROM HR_tmpEmp e JOIN HR_tblEmpList l ON l.EmpRowID = e.EmpRowID
     WHERE e.EmpRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID)
     ORDER BY e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HR_prtEmpCard', 0);
END //

CREATE PROCEDURE HR_prtEmpList(IN EmpRowID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spEmpList_OnDate(CURDATE());
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.*, e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.JobTitleID3 AS JobTitleID, IFNULL(c.DocumentID, '') AS ContractNo,
           IFNULL(c.ContractID, '') AS ContractID, c.Date1 AS ContractDate1, c.Date2 AS ContractDate2, CURDATE() AS PrintDate
      FROM HR_tmpEmp e
      LEFT JOIN HR_tblEmpContract c ON c.RowID = (SELECT c2.RowID FROM HR_tblEmpContract c2 WHERE c2.EmpRowID = e.EmpRowID AND c2.Date1 <= CURDATE()
                                                  ORDER BY c2.Date1 DESC LIMIT 1)
     WHERE e.EmpRowID = EmpRowID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HR_prtEmpList', 0);
END //

DELIMITER ;

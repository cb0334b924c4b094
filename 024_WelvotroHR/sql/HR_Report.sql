-- Employee reports over the employee list as on the report's date (HR_spEmpList_OnDate); each fills z<OutputName>_HR_tmp<Name>1.

DELIMITER //

-- The employees in force on Date2 that the screen's branch, department and job title pickers take, into HR_tmpOut (report columns).
CREATE PROCEDURE HR_spReport_Emp(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50))
BEGIN
    CALL HR_spEmpList_OnDate(Date2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.EmpRowID, e.EmpID, e.EmpName, e.SexID, e.BirthDay, e.EnterDate, e.JoinDate, e.IDCard, e.P_Mobile, e.PermanentAddr,
           e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.JobTitleID3 AS JobTitleID, e.JobTitleName1, e.IsQuited
      FROM HR_tmpEmp e
     WHERE CZ_fnBranch(SessionID, 'ADB', e.BranchID3) AND WM_fnIn(SessionID, 'ADD', e.DepartID3, DepartID)
       AND WM_fnIn(SessionID, 'CLHJ', e.JobTitleID3, JobTitleID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

-- HR41: at work on Date2 (entered by then, not left for good).
CREATE PROCEDURE HR_rptEmpActive(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DELETE o FROM HR_tmpOut o WHERE o.IsQuited OR IFNULL(o.EnterDate, Date2) > Date2;
    CALL HR_spOutput(OutputName, 'HR_tmpEmpActive1', IsReturn);
END //

-- HR42: entered between the dates.
CREATE PROCEDURE HR_rptEmpEnter(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DELETE o FROM HR_tmpOut o WHERE o.EnterDate IS NULL OR o.EnterDate NOT BETWEEN Date1 AND Date2;
    CALL HR_spOutput(OutputName, 'HR_tmpEmpEnter1', IsReturn);
END //

-- HR67: at work and of the setup's retirement age (OldMan for 'NAM', OldWoman otherwise) by Date2.
CREATE PROCEDURE HR_rptEmpRetire(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vMan INT DEFAULT 60; DECLARE vWoman INT DEFAULT 55;
    SELECT s.OldMan, s.OldWoman INTO vMan, vWoman FROM HR_tblSetup s LIMIT 1;
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DELETE o FROM HR_tmpOut o
     WHERE o.IsQuited OR o.BirthDay IS NULL OR TIMESTAMPDIFF(YEAR, o.BirthDay, Date2) < IF(o.SexID = 'NAM', vMan, vWoman);
    CALL HR_spOutput(OutputName, 'HR_tmpEmpRetire1', IsReturn);
END //

-- HR72: at work, with a birthday (month and day) between the dates.
CREATE PROCEDURE HR_rptEmpBirthday(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DELETE o FROM HR_tmpOut o
     WHERE o.IsQuited OR o.BirthDay IS NULL
        OR NOT EXISTS (SELECT 1 FROM seq_0_to_366 s WHERE DATE_ADD(Date1, INTERVAL s.seq DAY) <= Date2
                       AND DATE_FORMAT(DATE_ADD(Date1, INTERVAL s.seq DAY), '%m%d') = DATE_FORMAT(o.BirthDay, '%m%d'));
    CALL HR_spOutput(OutputName, 'HR_tmpEmpBirthday1', IsReturn);
END //

-- HR61: on a pause (iPause 1-9) that covers Date2.
CREATE PROCEDURE HR_rptEmpPause(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.*, q.QuitID, q.iPause, q.Date1 AS PauseDate1, q.Date2 AS PauseDate2, q.DecisionNo, q.Remark1
      FROM HR_tmpOut o JOIN HR_tblEmpQuit q ON q.EmpRowID = o.EmpRowID
     WHERE q.iPause > 0 AND q.Date1 <= Date2 AND IFNULL(q.Date2, Date2) >= Date2;
    DROP TEMPORARY TABLE HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS SELECT p.* FROM HR_tmpEmpOut p;
    DROP TEMPORARY TABLE HR_tmpEmpOut;
    CALL HR_spOutput(OutputName, 'HR_tmpEmpPause1', IsReturn);
END //

-- HR62: left for good (iPause 0) between the dates, of the reason QuitID ('' all).
CREATE PROCEDURE HR_rptEmpQuited(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN QuitID VARCHAR(50), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.*, q.QuitID, IFNULL(l.QuitName1, '') AS QuitName1, q.Date1 AS QuitDate, q.DecisionNo, q.DecisionDate, q.Remark1
      FROM HR_tmpOut o JOIN HR_tblEmpQuit q ON q.EmpRowID = o.EmpRowID
      LEFT JOIN CL_tblQuitList l ON l.QuitID = q.QuitID
     WHERE q.iPause = 0 AND q.Date1 BETWEEN Date1 AND Date2 AND WM_fnIn(SessionID, 'CLHQ', q.QuitID, QuitID);
    DROP TEMPORARY TABLE HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS SELECT p.* FROM HR_tmpEmpOut p;
    DROP TEMPORARY TABLE HR_tmpEmpOut;
    CALL HR_spOutput(OutputName, 'HR_tmpEmpQuited1', IsReturn);
END //

-- HR79: the number at work on Date2 by department and job title, men and women apart.
CREATE PROCEDURE HR_rptEmpCount(IN SessionID VARCHAR(20), IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spReport_Emp(SessionID, Date2, DepartID, JobTitleID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmpOut;
    CREATE TEMPORARY TABLE HR_tmpEmpOut AS
    SELECT o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1, COUNT(*) AS iCount,
           SUM(o.SexID = 'NAM') AS iMan, SUM(o.SexID <> 'NAM') AS iWoman
      FROM HR_tmpOut o
     WHERE NOT o.IsQuited AND IFNULL(o.EnterDate, Date2) <= Date2
     GROUP BY o.BranchID, o.DepartID, o.DepartName, o.JobTitleID, o.JobTitleName1;
    DROP TEMPORARY TABLE HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS SELECT p.* FROM HR_tmpEmpOut p ORDER BY p.DepartID, p.JobTitleID;
    DROP TEMPORARY TABLE HR_tmpEmpOut;
    CALL HR_spOutput(OutputName, 'HR_tmpEmpCount1', IsReturn);
END //

-- HR80: the job changes (HR_tblEmpJob) that took effect between the dates, with the job held before.
CREATE PROCEDURE HR_rptViewChange(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.EmpID, e.EmpName, j.Date1 AS ChangeDate, j.DecisionNo,
           IFNULL(p.BranchID, '') AS BranchIDOld, IFNULL(p.DepartID, '') AS DepartIDOld, IFNULL(p.JobTitleID, '') AS JobTitleIDOld,
           j.BranchID, j.DepartID, IFNULL(o.ObjectName1, '') AS DepartName, j.JobTitleID, IFNULL(t.JobTitleName1, '') AS JobTitleName1, j.Remark1
      FROM HR_tblEmpJob j
      JOIN HR_tblEmpList e ON e.EmpRowID = j.EmpRowID
      LEFT JOIN HR_tblEmpJob p ON p.RowID = (SELECT p2.RowID FROM HR_tblEmpJob p2 WHERE p2.EmpRowID = j.EmpRowID AND p2.Date1 < j.Date1
                                             ORDER BY p2.Date1 DESC LIMIT 1)
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = j.DepartID
      LEFT JOIN CL_tblJobTitle t ON t.JobTitleID = j.JobTitleID
     WHERE j.Date1 BETWEEN Date1 AND Date2 AND CZ_fnBranch(SessionID, 'ADB', j.BranchID) AND WM_fnIn(SessionID, 'ADD', j.DepartID, DepartID)
       AND WM_fnIn(SessionID, 'CLHJ', j.JobTitleID, JobTitleID)
     ORDER BY j.Date1, e.EmpID;
    CALL HR_spOutput(OutputName, 'HR_tmpViewChange1', IsReturn);
END //

DELIMITER ;

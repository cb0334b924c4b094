-- The staff list of a report's scope (HT31's fetch of clock scans reads it): the employees of the departments and codes picked
-- (DepartID, EmpID: '', '%' all, '<Listed>' those picked under SessionID, else LIKE) between the dates, leavers before Date1 left out
-- unless iQuited is 1, written to z<OutputName>_HR_tmpEmpList.

DELIMITER //

CREATE PROCEDURE HR_rptEmpList(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN JobTitleID VARCHAR(250),
    IN EmpID VARCHAR(250), IN iQuited TINYINT, IN IsBranch BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spEmpList_OnDate(IFNULL(Date2, CURDATE()));
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT t.EmpRowID, t.EmpID, t.EmpName, t.BranchID3 AS BranchID, t.DepartID3 AS DepartID, t.DepartName, t.JobTitleID3 AS JobTitleID, t.JobTitleName1, t.IsQuited
      FROM HR_tmpEmp t
     WHERE (IFNULL(DepartID, '') IN ('', '%') OR (DepartID = '<Listed>' AND EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = 'ADD' AND p.PrintID = t.DepartID3))
            OR (DepartID <> '<Listed>' AND t.DepartID3 LIKE DepartID))
       AND (IFNULL(EmpID, '') IN ('', '%') OR (EmpID = '<Listed>' AND EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = 'HRE' AND p.PrintID = t.EmpID))
            OR (EmpID <> '<Listed>' AND t.EmpID LIKE EmpID))
       AND WM_fnIn(SessionID, 'CLHJ', t.JobTitleID3, JobTitleID)
       AND (IFNULL(iQuited, 0) = 1 OR NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit q WHERE q.EmpRowID = t.EmpRowID AND q.iPause = 0 AND q.Date1 < Date1))
     ORDER BY t.EmpID;
    SET @HR_sql = CONCAT('CREATE OR REPLACE TABLE `z', REPLACE(OutputName, '`', ''), '_HR_tmpEmpList` AS SELECT o.* FROM HR_tmpOut o');
    PREPARE HR_stmt FROM @HR_sql;
    EXECUTE HR_stmt;
    DEALLOCATE PREPARE HR_stmt;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

DELIMITER ;

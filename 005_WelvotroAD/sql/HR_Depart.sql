-- The HR setup page's departments (HR_ucSetup): each department object with its accounts, project, job, cost and staff numbers (CL_tblObjectDepart).

DELIMITER //

CREATE PROCEDURE HR_spDepart_Load()
BEGIN
    SELECT o.ObjectID AS DepartID, o.ObjectName1 AS DepartName, IFNULL(d.SalaryAcctID, '') AS SalaryAcctID, IFNULL(d.ExpAcctID, '') AS ExpAcctID,
           IFNULL(d.ProjID, '') AS ProjID, IFNULL(d.JobID, '') AS JobID, IFNULL(d.CostID, '') AS CostID,
           IFNULL(d.iEmpMin, 0) AS iEmpMin, IFNULL(d.iEmpMax, 0) AS iEmpMax, IFNULL(d.iEmpAVG, 0) AS iEmpAVG
      FROM CL_tblObjectList o
      LEFT JOIN CL_tblObjectDepart d ON d.ObjectID = o.ObjectID
     WHERE o.IsDepartment = 1
     ORDER BY o.ObjectID;
END //

CREATE PROCEDURE HR_spDepart_Save(IN DepartID VARCHAR(50), IN SalaryAcctID VARCHAR(50), IN ExpAcctID VARCHAR(50), IN ProjID VARCHAR(50),
    IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN iEmpMin DECIMAL(18,2), IN iEmpMax DECIMAL(18,2), IN iEmpAVG DECIMAL(18,2))
BEGIN
    INSERT INTO CL_tblObjectDepart (ObjectID, SalaryAcctID, ExpAcctID, ProjID, JobID, CostID, iEmpMin, iEmpMax, iEmpAVG)
    VALUES (DepartID, IFNULL(SalaryAcctID, ''), IFNULL(ExpAcctID, ''), IFNULL(ProjID, ''), IFNULL(JobID, ''), IFNULL(CostID, ''),
            IFNULL(iEmpMin, 0), IFNULL(iEmpMax, 0), IFNULL(iEmpAVG, 0))
    ON DUPLICATE KEY UPDATE SalaryAcctID = VALUES(SalaryAcctID), ExpAcctID = VALUES(ExpAcctID), ProjID = VALUES(ProjID), JobID = VALUES(JobID),
            CostID = VALUES(CostID), iEmpMin = VALUES(iEmpMin), iEmpMax = VALUES(iEmpMax), iEmpAVG = VALUES(iEmpAVG);
END //

DELIMITER ;

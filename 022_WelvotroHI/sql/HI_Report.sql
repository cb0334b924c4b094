-- HI reports on the saved sheets: each writes z<OutputName>_<its name> and returns the rows when IsReturn.

DELIMITER //

-- HI31: each employee's insurance and union fee of the month's HII sheets.
CREATE PROCEDURE HI_rptInsurMonthly(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT c.BranchID, c.PeriodID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, e.InsurCode, d.WorkDay, d.SalaryInsur, d.AllowInsur,
           d.AmtCalcSI, d.AmtEmpSI, d.AmtComSI, d.AmtCalcHI, d.AmtEmpHI, d.AmtComHI, d.AmtCalcJL, d.AmtEmpJL, d.AmtComJL,
           d.AmtCalcUF, d.AmtEmpUF, d.AmtComUF, d.AmtEmpSI + d.AmtEmpHI + d.AmtEmpJL + d.AmtEmpUF AS AmtEmp,
           d.AmtComSI + d.AmtComHI + d.AmtComJL + d.AmtComUF AS AmtCom
      FROM HI_tblInsurCalc c
      JOIN HI_tblInsurCalcDetail d ON d.MRowID = c.MRowID AND d.SessionID = ''
      JOIN HR_tmpEmp e ON e.EmpRowID = d.EmpRowID
     WHERE c.PeriodID = PeriodID AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     ORDER BY c.BranchID, e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HI_rptInsurMonthly', IsReturn);
END //

-- HI41: each employee's income tax of the month's HIP sheets.
CREATE PROCEDURE HI_rptPitMonthly(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT c.BranchID, c.PeriodID, c.PITID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, e.TaxCode, d.SalaryAmt, d.SalaryPIT,
           d.InsurDed, d.OtherDed, d.SelfDed, d.FamilyDed, d.IncomePIT, d.AmountPIT
      FROM HI_tblPITCalc c
      JOIN HI_tblPITCalcDetail d ON d.MRowID = c.MRowID AND d.SessionID = ''
      JOIN HR_tmpEmp e ON e.EmpRowID = d.EmpRowID
     WHERE c.PeriodID = PeriodID AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     ORDER BY c.BranchID, e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HI_rptPitMonthly', IsReturn);
END //

-- HI42: each employee's income tax summed over the HIP sheets of the year's periods.
CREATE PROCEDURE HI_rptPitYearly(IN SessionID VARCHAR(20), IN YearID VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spEmpList_OnDate(LEAST(CURDATE(), MAKEDATE(CAST(YearID AS UNSIGNED) + 1, 1) - INTERVAL 1 DAY));
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT YearID AS YearID, e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, e.TaxCode,
           COUNT(DISTINCT c.PeriodID) AS MonthCount, SUM(d.SalaryAmt) AS SalaryAmt, SUM(d.SalaryPIT) AS SalaryPIT, SUM(d.InsurDed) AS InsurDed,
           SUM(d.OtherDed) AS OtherDed, SUM(d.SelfDed) AS SelfDed, SUM(d.FamilyDed) AS FamilyDed, SUM(d.IncomePIT) AS IncomePIT,
           SUM(d.AmountPIT) AS AmountPIT
      FROM HI_tblPITCalc c
      JOIN AD_tblPeriodList l ON l.PeriodID = c.PeriodID
      JOIN HI_tblPITCalcDetail d ON d.MRowID = c.MRowID AND d.SessionID = ''
      JOIN HR_tmpEmp e ON e.EmpRowID = d.EmpRowID
     WHERE YEAR(l.Date2) = CAST(YearID AS UNSIGNED) AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     GROUP BY e.BranchID3, e.DepartID3, e.DepartName, e.EmpID, e.EmpName, e.TaxCode
     ORDER BY e.BranchID3, e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HI_rptPitYearly', IsReturn);
END //

-- HI43: the dependants counted for income tax (HR_tblEmpFamily, IsPIT) whose deduction periods reach into the year.
CREATE PROCEDURE HI_rptPitFamily(IN SessionID VARCHAR(20), IN YearID VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spEmpList_OnDate(LEAST(CURDATE(), MAKEDATE(CAST(YearID AS UNSIGNED) + 1, 1) - INTERVAL 1 DAY));
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, e.TaxCode, f.FullName, f.BirthDay, f.TaxNo,
           e.NationID, IFNULL(n.NationName1, '') AS NationName, f.IDCard, f.RelativeID, f.Relative, f.BirthNo, f.BirthFile,
           IFNULL(d.ProvinceID, '') AS ProvinceID, IFNULL(v.ProvinceName, '') AS ProvinceName, IFNULL(w.DistrictID, '') AS DistrictID,
           IFNULL(d.DistrictName, '') AS DistrictName, f.WardsID, IFNULL(w.WardsName, '') AS WardsName, f.PeriodID1, f.PeriodID2
      FROM HR_tblEmpFamily f
      JOIN HR_tmpEmp e ON e.EmpRowID = f.EmpRowID
      LEFT JOIN CL_tblNationList n ON n.NationID = e.NationID
      LEFT JOIN HI_tblWards w ON w.WardsID = f.WardsID
      LEFT JOIN CL_tblDistrictList d ON d.DistrictID = w.DistrictID
      LEFT JOIN CL_tblProvinceList v ON v.ProvinceID = d.ProvinceID
      LEFT JOIN AD_tblPeriodList p1 ON p1.PeriodID = f.PeriodID1
      LEFT JOIN AD_tblPeriodList p2 ON p2.PeriodID = f.PeriodID2
     WHERE f.IsPIT AND YEAR(IFNULL(p1.Date1, '1900-01-01')) <= CAST(YearID AS UNSIGNED) AND YEAR(IFNULL(p2.Date2, '9999-12-31')) >= CAST(YearID AS UNSIGNED)
       AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     ORDER BY e.BranchID3, e.DepartID3, e.EmpID, f.FullName;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HI_tmpPitFamily2', IsReturn);
END //

DELIMITER ;

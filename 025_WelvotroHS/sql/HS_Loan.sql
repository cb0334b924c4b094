-- HSL employee loans (HS_clsLoan): a slip per branch, department and period (AllowanceID: the kind of pay it is taken from), with
-- each employee's new loan (LoanAmt) and repayment (PayAmt, from PeriodID1). The salary calculation takes the period's repayments off
-- the pay; HS82 keeps each employee's balance.

CREATE TABLE HS_tblLoan (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    DepartID    VARCHAR(50)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    AllowanceID VARCHAR(20)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HS_tblLoanDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    LoanAmt   DECIMAL(18,2) NOT NULL DEFAULT 0,
    PayAmt    DECIMAL(18,2) NOT NULL DEFAULT 0,
    PeriodID1 VARCHAR(10)   NOT NULL DEFAULT '',
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID, SessionID)
);

DELIMITER //

CREATE PROCEDURE HS_spLoan_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HS_sql = CONCAT('SELECT H.* FROM (SELECT l.MRowID, l.BranchID, l.DepartID, IFNULL(o.ObjectName1, '''') AS DepartName, l.PeriodID, ',
        'l.AllowanceID, l.Memo1, l.Memo2, l.CreatorID, l.CreatedDate, ',
        '(SELECT IFNULL(SUM(d.LoanAmt), 0) FROM HS_tblLoanDetail d WHERE d.MRowID = l.MRowID AND d.SessionID = '''') AS LoanAmt, ',
        '(SELECT IFNULL(SUM(d.PayAmt), 0) FROM HS_tblLoanDetail d WHERE d.MRowID = l.MRowID AND d.SessionID = '''') AS PayAmt ',
        'FROM HS_tblLoan l LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DepartID) H ',
        'LEFT JOIN AD_tblMenuAllow A ON A.UserID = ? AND A.MenuID = ? AND A.BranchID = H.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY H.PeriodID, H.BranchID, H.CreatedDate');
    PREPARE HS_stmt FROM @HS_sql;
    EXECUTE HS_stmt USING UserID, MenuID;
    DEALLOCATE PREPARE HS_stmt;
END //

CREATE PROCEDURE HS_spLoan_Save(IN MRowID VARCHAR(20), IN DepartID VARCHAR(50), IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10),
    IN AllowanceID VARCHAR(20), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10),
    IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HS_tblLoan l WHERE l.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HS_tblLoan (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HS_tblLoan l
       SET l.BranchID = IFNULL(BranchID, ''), l.DepartID = IFNULL(DepartID, ''), l.PeriodID = IFNULL(PeriodID, ''),
           l.AllowanceID = IFNULL(AllowanceID, ''), l.Memo1 = IFNULL(Memo1, ''), l.Memo2 = IFNULL(Memo2, '')
     WHERE l.MRowID = vID;
    DELETE d FROM HS_tblLoanDetail d WHERE d.MRowID = vID AND d.SessionID = '';
    UPDATE HS_tblLoanDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HS_spLoan_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HS_tblLoanDetail d WHERE d.MRowID = MRowID;
    DELETE l FROM HS_tblLoan l WHERE l.MRowID = MRowID;
END //

CREATE PROCEDURE HS_spLoanDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.LoanAmt, d.PayAmt, d.PeriodID1, d.Remark
      FROM HS_tblLoanDetail d
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE d.MRowID = IFNULL(MRowID, '') AND d.SessionID = ''
     ORDER BY e.EmpID;
END //

CREATE PROCEDURE HS_spLoanDetail_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN LoanAmt DECIMAL(18,2), IN PayAmt DECIMAL(18,2),
    IN PeriodID1 VARCHAR(10), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO HS_tblLoanDetail (MRowID, SessionID, EmpRowID, LoanAmt, PayAmt, PeriodID1, Remark)
    VALUES ('', IFNULL(SessionID, ''), IFNULL(EmpRowID, ''), IFNULL(LoanAmt, 0), IFNULL(PayAmt, 0), IFNULL(PeriodID1, ''), IFNULL(Remark, ''));
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_HS_tmpLoan (EmpID, LoanAmt, PayAmt, PeriodID1, Remark).
CREATE PROCEDURE HS_spLoanDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HS_sql = CONCAT('SELECT IFNULL(e.EmpRowID, '''') AS EmpRowID, s.EmpID, IFNULL(e.EmpName, '''') AS EmpName, s.LoanAmt, s.PayAmt, s.PeriodID1, ',
                         's.Remark FROM `', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_HS_tmpLoan'), '`', '``'), '` s ',
                         'LEFT JOIN HR_tblEmpList e ON e.EmpID = s.EmpID');
    PREPARE HS_stmt FROM @HS_sql;
    EXECUTE HS_stmt;
    DEALLOCATE PREPARE HS_stmt;
END //

-- An employee's balance before a period: his loans less his repayments of the slips of earlier periods.
CREATE FUNCTION HS_fnLoanBal(vEmpRowID VARCHAR(20), vPeriodID VARCHAR(10)) RETURNS DECIMAL(18,2) READS SQL DATA
BEGIN
    RETURN (SELECT IFNULL(SUM(d.LoanAmt - d.PayAmt), 0) FROM HS_tblLoanDetail d JOIN HS_tblLoan l ON l.MRowID = d.MRowID
             WHERE d.SessionID = '' AND d.EmpRowID = vEmpRowID AND l.PeriodID < vPeriodID);
END //

-- The employees of the branch and department who still owe at the start of the period, each repaying his balance in it.
CREATE PROCEDURE HS_spLoanDetail_Get(IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN PeriodID VARCHAR(10))
BEGIN
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HR_spEmpList_OnDate(vDate2);
    SELECT t.* FROM (
        SELECT e.EmpRowID, e.EmpID, e.EmpName, 0.00 AS LoanAmt, HS_fnLoanBal(e.EmpRowID, PeriodID) AS PayAmt, PeriodID AS PeriodID1, '' AS Remark
          FROM HR_tmpEmp e
         WHERE e.BranchID3 = IFNULL(BranchID, '') AND WM_fnIn('', 'ADD', e.DepartID3, DepartID)) t
     WHERE t.PayAmt > 0
     ORDER BY t.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

CREATE PROCEDURE HS_prtLoan(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT l.MRowID, l.BranchID, l.DepartID, l.PeriodID, l.Memo1, l.Memo2, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName,
           d.LoanAmt, d.PayAmt, d.PeriodID1, d.Remark
      FROM HS_tblLoan l
      JOIN HS_tblLoanDetail d ON d.MRowID = l.MRowID AND d.SessionID = ''
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE l.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID)
     ORDER BY l.MRowID, e.EmpID;
    CALL HR_spOutput(OutputName, 'HS_prtLoan', FALSE);
END //

-- HS82: each employee's balance at the start of PeriodID1, his loans and repayments of the periods PeriodID1..PeriodID2 and what he
-- owes at the end, with the bank he is paid through then, as z<OutputName>_HS_tmpLoan2.
CREATE PROCEDURE HS_rptLoan(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID2;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName,
           SUM(IF(l.PeriodID < PeriodID1, d.LoanAmt - d.PayAmt, 0)) AS OpenAmt,
           SUM(IF(l.PeriodID >= PeriodID1, d.LoanAmt, 0)) AS LoanAmt, SUM(IF(l.PeriodID >= PeriodID1, d.PayAmt, 0)) AS PayAmt,
           SUM(d.LoanAmt - d.PayAmt) AS CloseAmt, IFNULL(o.ObjectName1, '') AS ObjectName1, e.JobTitleName1, IFNULL(x.SexName1, '') AS SexName1
      FROM HS_tblLoanDetail d
      JOIN HS_tblLoan l ON l.MRowID = d.MRowID
      JOIN HR_tmpEmp e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN CL_tblSexList x ON x.SexID = e.SexID
      LEFT JOIN HR_tblEmpBank b ON b.RowID = HS_fnEmpBank(e.EmpRowID, vDate2)
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = b.BankObjID
     WHERE d.SessionID = '' AND l.PeriodID <= PeriodID2 AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     GROUP BY e.BranchID3, e.DepartID3, e.DepartName, e.EmpID, e.EmpName, e.JobTitleName1, x.SexName1, o.ObjectName1
     ORDER BY e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HS_tmpLoan2', IsReturn);
END //

-- HSV: each employee's salary record in force at Date2 with its advance amount (HR_tblEmpSalary.AdvanceAmt), which the advance run pays.
CREATE PROCEDURE HS_spAdvanceEdit_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN Date2 DATE, IN `Where` TEXT)
BEGIN
    CALL HR_spEmpList_OnDate(IFNULL(Date2, CURDATE()));
    DROP TEMPORARY TABLE IF EXISTS HS_tmpAdv;
    CREATE TEMPORARY TABLE HS_tmpAdv AS
    SELECT s.RowID, e.EmpRowID, e.EmpID, e.EmpName, e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.JobTitleName1, e.IsQuited,
           s.Date1, s.SalaryBasic, s.AdvanceAmt
      FROM HR_tmpEmp e
      JOIN HR_tblEmpSalary s ON s.RowID = (SELECT s2.RowID FROM HR_tblEmpSalary s2 WHERE s2.EmpRowID = e.EmpRowID AND s2.Date1 <= IFNULL(Date2, CURDATE())
                                           ORDER BY s2.Date1 DESC LIMIT 1);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    SET @HS_sql = CONCAT('SELECT E.* FROM HS_tmpAdv E ', IFNULL(`Where`, ''), ' ORDER BY E.EmpID');
    PREPARE HS_stmt FROM @HS_sql;
    EXECUTE HS_stmt;
    DEALLOCATE PREPARE HS_stmt;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpAdv;
END //

CREATE PROCEDURE HS_spAdvanceEdit_Save(IN RowID VARCHAR(20), IN AdvanceAmt DECIMAL(18,2))
BEGIN
    UPDATE HR_tblEmpSalary s SET s.AdvanceAmt = IFNULL(AdvanceAmt, 0) WHERE s.RowID = RowID;
END //

-- The sheet that AP_ImportExcel saved as z<OutputName>_HS_tmpAdvanceEdit (EmpID, AdvanceAmt) sets the advance amount of each named
-- employee's latest salary record; the screen finds again to show it.
CREATE PROCEDURE HS_spAdvanceEdit_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HS_sql = CONCAT('UPDATE HR_tblEmpSalary r JOIN HR_tblEmpList e ON e.EmpRowID = r.EmpRowID JOIN `',
                         REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_HS_tmpAdvanceEdit'), '`', '``'), '` s ON s.EmpID = e.EmpID ',
                         'SET r.AdvanceAmt = IFNULL(s.AdvanceAmt, 0) WHERE r.Date1 = (SELECT MAX(r2.Date1) FROM HR_tblEmpSalary r2 WHERE r2.EmpRowID = r.EmpRowID)');
    PREPARE HS_stmt FROM @HS_sql;
    EXECUTE HS_stmt;
    DEALLOCATE PREPARE HS_stmt;
END //

DELIMITER ;

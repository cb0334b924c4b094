-- HIP income tax sheets (HI_clsPITCalc, HI_frmPITCalc_Calc): per branch and period on a tax table, each employee's pay, deductions,
-- taxable income and tax.

CREATE TABLE HI_tblPITCalc (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    PITID       VARCHAR(10)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (PeriodID, BranchID)
);

-- Lines of a sheet (SessionID '') and lines staged by DetailSave under a session until the header is saved.
CREATE TABLE HI_tblPITCalcDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    SalaryAmt DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryPIT DECIMAL(18,2) NOT NULL DEFAULT 0,
    InsurDed  DECIMAL(18,2) NOT NULL DEFAULT 0,
    OtherDed  DECIMAL(18,2) NOT NULL DEFAULT 0,
    SelfDed   DECIMAL(18,2) NOT NULL DEFAULT 0,
    FamilyDed DECIMAL(18,2) NOT NULL DEFAULT 0,
    IncomePIT DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmountPIT DECIMAL(18,2) NOT NULL DEFAULT 0,
    KEY (MRowID, SessionID)
);

DELIMITER //

-- HI_tmpPIT: the taxed employees of the branch ('': every branch) at work in the period: pay from the salary record in force at the
-- period's end (HR_tblEmpSalary: SalaryBasic + SalaryBonus, IsPIT, PITID, else the first open table), the employee's insurance of the
-- period's HII sheets, the table's deductions (AmtDed1 for the taxpayer, AmtDed2 for each dependant of HR_tblEmpFamily counted for
-- income tax in the period), and the tax of the table on what remains.
CREATE PROCEDURE HI_spPITCalc_Tmp(IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10))
BEGIN
    DECLARE vDate1 DATE DEFAULT CURDATE();
    DECLARE vDate2 DATE DEFAULT CURDATE();
    DECLARE vPIT VARCHAR(10) DEFAULT '';
    SELECT p.Date1, p.Date2 INTO vDate1, vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    SELECT t.PITID INTO vPIT FROM HI_tblPITTable t WHERE NOT t.IsLocked ORDER BY t.PITID LIMIT 1;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HI_tmpPIT;
    CREATE TEMPORARY TABLE HI_tmpPIT AS
    SELECT e.EmpRowID, e.EmpID, e.EmpName, e.TaxCode, e.BranchID3 AS BranchID, IF(IFNULL(s.PITID, '') = '', vPIT, s.PITID) AS PITID,
           IFNULL(s.SalaryBasic, 0) + IFNULL(s.SalaryBonus, 0) AS SalaryAmt,
           IFNULL(s.SalaryBasic, 0) + IFNULL(s.SalaryBonus, 0) AS SalaryPIT,
           (SELECT IFNULL(SUM(d.AmtEmpSI + d.AmtEmpHI + d.AmtEmpJL), 0) FROM HI_tblInsurCalcDetail d JOIN HI_tblInsurCalc c ON c.MRowID = d.MRowID
             WHERE d.SessionID = '' AND d.EmpRowID = e.EmpRowID AND c.PeriodID = PeriodID) AS InsurDed,
           CAST(0 AS DECIMAL(18,2)) AS OtherDed, CAST(0 AS DECIMAL(18,2)) AS SelfDed,
           CAST(0 AS DECIMAL(18,2)) AS FamilyDed, CAST(0 AS DECIMAL(18,2)) AS IncomePIT, CAST(0 AS DECIMAL(18,2)) AS AmountPIT
      FROM HR_tmpEmp e
      LEFT JOIN HR_tblEmpSalary s ON s.RowID = (SELECT s2.RowID FROM HR_tblEmpSalary s2 WHERE s2.EmpRowID = e.EmpRowID AND s2.Date1 <= vDate2
                                                 ORDER BY s2.Date1 DESC LIMIT 1)
     WHERE (IFNULL(BranchID, '') = '' OR e.BranchID3 = BranchID) AND IFNULL(e.EnterDate, vDate1) <= vDate2 AND IFNULL(s.IsPIT, 1)
       AND NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit q WHERE q.EmpRowID = e.EmpRowID AND q.iPause = 0 AND q.Date1 < vDate1);
    UPDATE HI_tmpPIT i JOIN HI_tblPITTable t ON t.PITID = i.PITID
       SET i.SelfDed = t.AmtDed1,
           i.FamilyDed = t.AmtDed2 * (SELECT COUNT(*) FROM HR_tblEmpFamily f
                                        LEFT JOIN AD_tblPeriodList p1 ON p1.PeriodID = f.PeriodID1
                                        LEFT JOIN AD_tblPeriodList p2 ON p2.PeriodID = f.PeriodID2
                                       WHERE f.EmpRowID = i.EmpRowID AND f.IsPIT AND IFNULL(p1.Date1, vDate1) <= vDate2 AND IFNULL(p2.Date2, vDate2) >= vDate1);
    UPDATE HI_tmpPIT i SET i.IncomePIT = GREATEST(i.SalaryPIT - i.InsurDed - i.OtherDed - i.SelfDed - i.FamilyDed, 0);
    UPDATE HI_tmpPIT i SET i.AmountPIT = HI_fnPIT(i.PITID, i.IncomePIT);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

CREATE PROCEDURE HI_spPITCalc_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HI_sql = CONCAT('SELECT H.MRowID, H.BranchID, H.PeriodID, H.PITID, IFNULL(t.PITName1, '''') AS PITName1, H.Memo1, H.Memo2, H.CreatorID, H.CreatedDate, ',
        '(SELECT COUNT(*) FROM HI_tblPITCalcDetail d WHERE d.MRowID = H.MRowID AND d.SessionID = '''') AS EmpCount, ',
        '(SELECT IFNULL(SUM(d.AmountPIT), 0) FROM HI_tblPITCalcDetail d WHERE d.MRowID = H.MRowID AND d.SessionID = '''') AS AmountPIT ',
        'FROM HI_tblPITCalc H LEFT JOIN HI_tblPITTable t ON t.PITID = H.PITID ',
        'LEFT JOIN AD_tblMenuAllow A ON A.UserID = ? AND A.MenuID = ? AND A.BranchID = H.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY H.PeriodID, H.BranchID');
    PREPARE HI_stmt FROM @HI_sql;
    EXECUTE HI_stmt USING UserID, MenuID;
    DEALLOCATE PREPARE HI_stmt;
END //

CREATE PROCEDURE HI_spPITCalc_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10), IN PITID VARCHAR(10), IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HI_tblPITCalc c WHERE c.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HI_tblPITCalc (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HI_tblPITCalc c
       SET c.BranchID = IFNULL(BranchID, ''), c.PeriodID = IFNULL(PeriodID, ''), c.PITID = IFNULL(PITID, ''),
           c.Memo1 = IFNULL(Memo1, ''), c.Memo2 = IFNULL(Memo2, '')
     WHERE c.MRowID = vID;
    DELETE d FROM HI_tblPITCalcDetail d WHERE d.MRowID = vID AND d.SessionID = '';
    UPDATE HI_tblPITCalcDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HI_spPITCalc_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HI_tblPITCalcDetail d WHERE d.MRowID = MRowID;
    DELETE c FROM HI_tblPITCalc c WHERE c.MRowID = MRowID;
END //

CREATE PROCEDURE HI_spPITCalcDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, IFNULL(e.TaxCode, '') AS TaxCode, d.SalaryAmt, d.SalaryPIT,
           d.InsurDed, d.OtherDed, d.SelfDed, d.FamilyDed, d.IncomePIT, d.AmountPIT
      FROM HI_tblPITCalcDetail d LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE d.MRowID = IFNULL(MRowID, '') AND d.SessionID = ''
     ORDER BY e.EmpID;
END //

CREATE PROCEDURE HI_spPITCalcDetail_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN SalaryAmt DECIMAL(18,2), IN SalaryPIT DECIMAL(18,2),
    IN InsurDed DECIMAL(18,2), IN OtherDed DECIMAL(18,2), IN SelfDed DECIMAL(18,2), IN FamilyDed DECIMAL(18,2), IN IncomePIT DECIMAL(18,2),
    IN AmountPIT DECIMAL(18,2))
BEGIN
    INSERT INTO HI_tblPITCalcDetail (MRowID, SessionID, EmpRowID, SalaryAmt, SalaryPIT, InsurDed, OtherDed, SelfDed, FamilyDed, IncomePIT, AmountPIT)
    VALUES ('', IFNULL(SessionID, ''), IFNULL(EmpRowID, ''), IFNULL(SalaryAmt, 0), IFNULL(SalaryPIT, 0), IFNULL(InsurDed, 0), IFNULL(OtherDed, 0),
           IFNULL(SelfDed, 0), IFNULL(FamilyDed, 0), IFNULL(IncomePIT, 0), IFNULL(AmountPIT, 0));
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_HI_tmpPITCalc (EmpID and the amounts).
CREATE PROCEDURE HI_spPITCalcDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HI_sql = CONCAT('SELECT IFNULL(e.EmpRowID, '''') AS EmpRowID, s.EmpID, IFNULL(e.EmpName, '''') AS EmpName, IFNULL(e.TaxCode, '''') AS TaxCode, ',
        's.SalaryAmt, s.SalaryPIT, s.InsurDed, s.OtherDed, s.SelfDed, s.FamilyDed, s.IncomePIT, s.AmountPIT FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_HI_tmpPITCalc'), '`', '``'), '` s LEFT JOIN HR_tblEmpList e ON e.EmpID = s.EmpID');
    PREPARE HI_stmt FROM @HI_sql;
    EXECUTE HI_stmt;
    DEALLOCATE PREPARE HI_stmt;
END //

CREATE PROCEDURE HI_spPITCalcDetail_Get(IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10))
BEGIN
    CALL HI_spPITCalc_Tmp(IFNULL(BranchID, ''), PeriodID);
    SELECT i.EmpRowID, i.EmpID, i.EmpName, i.TaxCode, i.SalaryAmt, i.SalaryPIT, i.InsurDed, i.OtherDed, i.SelfDed, i.FamilyDed, i.IncomePIT, i.AmountPIT
      FROM HI_tmpPIT i ORDER BY i.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HI_tmpPIT;
END //

-- HI92: a new sheet per branch ('': every branch; of these, those the branch picker holds under SessionID) and tax table for the
-- period, in place of the sheets it had.
CREATE PROCEDURE HI_spPITCalc_Calc(IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10), IN CreatorID VARCHAR(20), IN SessionID VARCHAR(20))
BEGIN
    CALL HI_spPITCalc_Tmp(IFNULL(BranchID, ''), PeriodID);
    DELETE i FROM HI_tmpPIT i WHERE NOT CZ_fnBranch(SessionID, 'ADB', i.BranchID);
    DELETE d FROM HI_tblPITCalcDetail d JOIN HI_tblPITCalc c ON c.MRowID = d.MRowID
     WHERE c.PeriodID = PeriodID AND c.BranchID IN (SELECT DISTINCT i.BranchID FROM HI_tmpPIT i);
    DELETE c FROM HI_tblPITCalc c WHERE c.PeriodID = PeriodID AND c.BranchID IN (SELECT DISTINCT i.BranchID FROM HI_tmpPIT i);
    INSERT INTO HI_tblPITCalc (MRowID, BranchID, PeriodID, PITID, CreatorID)
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20), b.BranchID, PeriodID, b.PITID, IFNULL(CreatorID, '') FROM (SELECT DISTINCT i.BranchID, i.PITID FROM HI_tmpPIT i) b;
    INSERT INTO HI_tblPITCalcDetail (MRowID, SessionID, EmpRowID, SalaryAmt, SalaryPIT, InsurDed, OtherDed, SelfDed, FamilyDed, IncomePIT, AmountPIT)
    SELECT c.MRowID, '', i.EmpRowID, i.SalaryAmt, i.SalaryPIT, i.InsurDed, i.OtherDed, i.SelfDed, i.FamilyDed, i.IncomePIT, i.AmountPIT
      FROM HI_tmpPIT i JOIN HI_tblPITCalc c ON c.BranchID = i.BranchID AND c.PITID = i.PITID AND c.PeriodID = PeriodID;
    DROP TEMPORARY TABLE IF EXISTS HI_tmpPIT;
END //

CREATE PROCEDURE HI_prtPITCalc(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT c.MRowID, c.BranchID, c.PeriodID, c.PITID, c.Memo1, c.Memo2, e.EmpID, e.EmpName, e.TaxCode, d.SalaryAmt, d.SalaryPIT, d.InsurDed,
           d.OtherDed, d.SelfDed, d.FamilyDed, d.IncomePIT, d.AmountPIT
      FROM HI_tblPITCalc c JOIN HI_tblPITCalcDetail d ON d.MRowID = c.MRowID AND d.SessionID = ''
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE c.MRowID = SessionID
     ORDER BY e.EmpID;
    CALL HR_spOutput(OutputName, 'HI_prtPITCalc', 0);
END //

DELIMITER ;

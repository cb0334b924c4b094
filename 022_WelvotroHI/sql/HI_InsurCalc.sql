-- HII insurance sheets (HI_clsInsurCalc, HI_frmInsurCalc_Calc): per branch and period, each employee's social (SI), health (HI),
-- unemployment (JL) insurance and union fee (UF): the base (AmtCalc), the employee's share (AmtEmp) and the company's (AmtCom).

CREATE TABLE HI_tblInsurCalc (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (PeriodID, BranchID)
);

-- Lines of a sheet (SessionID '') and lines staged by DetailSave under a session until the header is saved.
CREATE TABLE HI_tblInsurCalcDetail (
    RowID       INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID   VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    WorkDay     DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryInsur DECIMAL(18,2) NOT NULL DEFAULT 0,
    AllowInsur  DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtCalcSI   DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtEmpSI    DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtComSI    DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtCalcHI   DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtEmpHI    DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtComHI    DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtCalcJL   DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtEmpJL    DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtComJL    DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtCalcUF   DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtEmpUF    DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtComUF    DECIMAL(18,2) NOT NULL DEFAULT 0,
    KEY (MRowID, SessionID)
);

DELIMITER //

-- HI_tmpInsur: the employees of the branch ('': every branch) at work in the period, with the amounts worked out from their
-- salary record in force at the period's end (HR_tblEmpSalary: SalaryInsur, IsSI/IsHI/IsJL/IsUF) and the rates of HI_tblSetup.
CREATE PROCEDURE HI_spInsurCalc_Tmp(IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10))
BEGIN
    DECLARE vDate1 DATE DEFAULT CURDATE();
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date1, p.Date2 INTO vDate1, vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HR_spEmpList_OnDate(vDate2);
    DROP TEMPORARY TABLE IF EXISTS HI_tmpInsur;
    CREATE TEMPORARY TABLE HI_tmpInsur AS
    SELECT b.EmpRowID, b.EmpID, b.EmpName, b.BranchID, b.WorkDay, b.SalaryInsur, b.AllowInsur,
           b.CalcSI AS AmtCalcSI, ROUND(b.CalcSI * st.PercentSI1 / 100, 0) AS AmtEmpSI, ROUND(b.CalcSI * st.PercentSI2 / 100, 0) AS AmtComSI,
           b.CalcHI AS AmtCalcHI, ROUND(b.CalcHI * st.PercentHI1 / 100, 0) AS AmtEmpHI, ROUND(b.CalcHI * st.PercentHI2 / 100, 0) AS AmtComHI,
           b.CalcJL AS AmtCalcJL, ROUND(b.CalcJL * st.PercentJL1 / 100, 0) AS AmtEmpJL, ROUND(b.CalcJL * st.PercentJL2 / 100, 0) AS AmtComJL,
           b.CalcUF AS AmtCalcUF, ROUND(b.CalcUF * st.PercentUF1 / 100, 0) AS AmtEmpUF, ROUND(b.CalcUF * st.PercentUF2 / 100, 0) AS AmtComUF
      FROM (SELECT e.EmpRowID, e.EmpID, e.EmpName, e.BranchID3 AS BranchID, IFNULL(t.InsurDay, 0) AS WorkDay,
                   IFNULL(s.SalaryInsur, 0) AS SalaryInsur, CAST(0 AS DECIMAL(18,2)) AS AllowInsur,
                   IF(IFNULL(s.IsSI, 0), LEAST(IFNULL(s.SalaryInsur, 0), IFNULL(t.SalaryMaxSI, 0)), 0) AS CalcSI,
                   IF(IFNULL(s.IsHI, 0), LEAST(IFNULL(s.SalaryInsur, 0), IFNULL(t.SalaryMaxHI, 0)), 0) AS CalcHI,
                   IF(IFNULL(s.IsJL, 0), LEAST(IFNULL(s.SalaryInsur, 0), IFNULL(t.SalaryMaxJL, 0)), 0) AS CalcJL,
                   IF(IFNULL(s.IsUF, 0), LEAST(IFNULL(s.SalaryInsur, 0), IFNULL(t.SalaryMaxUF, 0)), 0) AS CalcUF
              FROM HR_tmpEmp e
              LEFT JOIN HR_tblEmpSalary s ON s.RowID = (SELECT s2.RowID FROM HR_tblEmpSalary s2 WHERE s2.EmpRowID = e.EmpRowID AND s2.Date1 <= vDate2
                                                         ORDER BY s2.Date1 DESC LIMIT 1)
              LEFT JOIN (SELECT h.* FROM HI_tblSetup h LIMIT 1) t ON TRUE
             WHERE (IFNULL(BranchID, '') = '' OR e.BranchID3 = BranchID) AND IFNULL(e.EnterDate, vDate1) <= vDate2
               AND NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit q WHERE q.EmpRowID = e.EmpRowID AND q.iPause = 0 AND q.Date1 < vDate1)) b
      LEFT JOIN (SELECT h.* FROM HI_tblSetup h LIMIT 1) st ON TRUE;
    UPDATE HI_tmpInsur i SET i.AmtEmpSI = IFNULL(i.AmtEmpSI, 0), i.AmtComSI = IFNULL(i.AmtComSI, 0), i.AmtEmpHI = IFNULL(i.AmtEmpHI, 0),
           i.AmtComHI = IFNULL(i.AmtComHI, 0), i.AmtEmpJL = IFNULL(i.AmtEmpJL, 0), i.AmtComJL = IFNULL(i.AmtComJL, 0),
           i.AmtEmpUF = IFNULL(i.AmtEmpUF, 0), i.AmtComUF = IFNULL(i.AmtComUF, 0);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

-- The sheets the user may see; the find bar's Where uses H (the sheet) and A (the user's right on the menu).
CREATE PROCEDURE HI_spInsurCalc_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HI_sql = CONCAT('SELECT H.MRowID, H.BranchID, H.PeriodID, H.Memo1, H.Memo2, H.CreatorID, H.CreatedDate, ',
        '(SELECT COUNT(*) FROM HI_tblInsurCalcDetail d WHERE d.MRowID = H.MRowID AND d.SessionID = '''') AS EmpCount, ',
        '(SELECT IFNULL(SUM(d.AmtEmpSI + d.AmtEmpHI + d.AmtEmpJL + d.AmtEmpUF), 0) FROM HI_tblInsurCalcDetail d WHERE d.MRowID = H.MRowID AND d.SessionID = '''') AS AmtEmp, ',
        '(SELECT IFNULL(SUM(d.AmtComSI + d.AmtComHI + d.AmtComJL + d.AmtComUF), 0) FROM HI_tblInsurCalcDetail d WHERE d.MRowID = H.MRowID AND d.SessionID = '''') AS AmtCom ',
        'FROM HI_tblInsurCalc H LEFT JOIN AD_tblMenuAllow A ON A.UserID = ? AND A.MenuID = ? AND A.BranchID = H.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY H.PeriodID, H.BranchID');
    PREPARE HI_stmt FROM @HI_sql;
    EXECUTE HI_stmt USING UserID, MenuID;
    DEALLOCATE PREPARE HI_stmt;
END //

-- Saves the header (a new one gets its key) and puts the lines staged under SessionID in place of the old ones.
CREATE PROCEDURE HI_spInsurCalc_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10), IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HI_tblInsurCalc c WHERE c.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HI_tblInsurCalc (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HI_tblInsurCalc c
       SET c.BranchID = IFNULL(BranchID, ''), c.PeriodID = IFNULL(PeriodID, ''), c.Memo1 = IFNULL(Memo1, ''), c.Memo2 = IFNULL(Memo2, '')
     WHERE c.MRowID = vID;
    DELETE d FROM HI_tblInsurCalcDetail d WHERE d.MRowID = vID AND d.SessionID = '';
    UPDATE HI_tblInsurCalcDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HI_spInsurCalc_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HI_tblInsurCalcDetail d WHERE d.MRowID = MRowID;
    DELETE c FROM HI_tblInsurCalc c WHERE c.MRowID = MRowID;
END //

CREATE PROCEDURE HI_spInsurCalcDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.WorkDay, d.SalaryInsur, d.AllowInsur,
           d.AmtCalcSI, d.AmtEmpSI, d.AmtComSI, d.AmtCalcHI, d.AmtEmpHI, d.AmtComHI, d.AmtCalcJL, d.AmtEmpJL, d.AmtComJL,
           d.AmtCalcUF, d.AmtEmpUF, d.AmtComUF
      FROM HI_tblInsurCalcDetail d LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE d.MRowID = IFNULL(MRowID, '') AND d.SessionID = ''
     ORDER BY e.EmpID;
END //

CREATE PROCEDURE HI_spInsurCalcDetail_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN WorkDay DECIMAL(18,2), IN SalaryInsur DECIMAL(18,2),
    IN AllowInsur DECIMAL(18,2), IN AmtCalcSI DECIMAL(18,2), IN AmtEmpSI DECIMAL(18,2), IN AmtComSI DECIMAL(18,2), IN AmtCalcHI DECIMAL(18,2),
    IN AmtEmpHI DECIMAL(18,2), IN AmtComHI DECIMAL(18,2), IN AmtCalcJL DECIMAL(18,2), IN AmtEmpJL DECIMAL(18,2), IN AmtComJL DECIMAL(18,2),
    IN AmtCalcUF DECIMAL(18,2), IN AmtEmpUF DECIMAL(18,2), IN AmtComUF DECIMAL(18,2))
BEGIN
    INSERT INTO HI_tblInsurCalcDetail (MRowID, SessionID, EmpRowID, WorkDay, SalaryInsur, AllowInsur, AmtCalcSI, AmtEmpSI, AmtComSI,
           AmtCalcHI, AmtEmpHI, AmtComHI, AmtCalcJL, AmtEmpJL, AmtComJL, AmtCalcUF, AmtEmpUF, AmtComUF)
    VALUES ('', IFNULL(SessionID, ''), IFNULL(EmpRowID, ''), IFNULL(WorkDay, 0), IFNULL(SalaryInsur, 0), IFNULL(AllowInsur, 0),
           IFNULL(AmtCalcSI, 0), IFNULL(AmtEmpSI, 0), IFNULL(AmtComSI, 0), IFNULL(AmtCalcHI, 0), IFNULL(AmtEmpHI, 0), IFNULL(AmtComHI, 0),
           IFNULL(AmtCalcJL, 0), IFNULL(AmtEmpJL, 0), IFNULL(AmtComJL, 0), IFNULL(AmtCalcUF, 0), IFNULL(AmtEmpUF, 0), IFNULL(AmtComUF, 0));
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_HI_tmpInsurCalc (EmpID and the amounts).
CREATE PROCEDURE HI_spInsurCalcDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HI_sql = CONCAT('SELECT IFNULL(e.EmpRowID, '''') AS EmpRowID, s.EmpID, IFNULL(e.EmpName, '''') AS EmpName, s.WorkDay, s.SalaryInsur, s.AllowInsur, ',
        's.AmtCalcSI, s.AmtEmpSI, s.AmtComSI, s.AmtCalcHI, s.AmtEmpHI, s.AmtComHI, s.AmtCalcJL, s.AmtEmpJL, s.AmtComJL, s.AmtCalcUF, s.AmtEmpUF, s.AmtComUF FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_HI_tmpInsurCalc'), '`', '``'), '` s LEFT JOIN HR_tblEmpList e ON e.EmpID = s.EmpID');
    PREPARE HI_stmt FROM @HI_sql;
    EXECUTE HI_stmt;
    DEALLOCATE PREPARE HI_stmt;
END //

CREATE PROCEDURE HI_spInsurCalcDetail_Get(IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10))
BEGIN
    CALL HI_spInsurCalc_Tmp(IFNULL(BranchID, ''), PeriodID);
    SELECT i.EmpRowID, i.EmpID, i.EmpName, i.WorkDay, i.SalaryInsur, i.AllowInsur, i.AmtCalcSI, i.AmtEmpSI, i.AmtComSI, i.AmtCalcHI, i.AmtEmpHI,
           i.AmtComHI, i.AmtCalcJL, i.AmtEmpJL, i.AmtComJL, i.AmtCalcUF, i.AmtEmpUF, i.AmtComUF
      FROM HI_tmpInsur i ORDER BY i.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HI_tmpInsur;
END //

-- HI91: a new sheet per branch ('': every branch; of these, those the branch picker holds under SessionID) for the period, in place
-- of the sheets it had.
CREATE PROCEDURE HI_spInsurCalc_Calc(IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10), IN CreatorID VARCHAR(20), IN SessionID VARCHAR(20))
BEGIN
    CALL HI_spInsurCalc_Tmp(IFNULL(BranchID, ''), PeriodID);
    DELETE i FROM HI_tmpInsur i WHERE NOT CZ_fnBranch(SessionID, 'ADB', i.BranchID);
    DELETE d FROM HI_tblInsurCalcDetail d JOIN HI_tblInsurCalc c ON c.MRowID = d.MRowID
     WHERE c.PeriodID = PeriodID AND c.BranchID IN (SELECT DISTINCT i.BranchID FROM HI_tmpInsur i);
    DELETE c FROM HI_tblInsurCalc c WHERE c.PeriodID = PeriodID AND c.BranchID IN (SELECT DISTINCT i.BranchID FROM HI_tmpInsur i);
    INSERT INTO HI_tblInsurCalc (MRowID, BranchID, PeriodID, CreatorID)
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20), b.BranchID, PeriodID, IFNULL(CreatorID, '') FROM (SELECT DISTINCT i.BranchID FROM HI_tmpInsur i) b;
    INSERT INTO HI_tblInsurCalcDetail (MRowID, SessionID, EmpRowID, WorkDay, SalaryInsur, AllowInsur, AmtCalcSI, AmtEmpSI, AmtComSI,
           AmtCalcHI, AmtEmpHI, AmtComHI, AmtCalcJL, AmtEmpJL, AmtComJL, AmtCalcUF, AmtEmpUF, AmtComUF)
    SELECT c.MRowID, '', i.EmpRowID, i.WorkDay, i.SalaryInsur, i.AllowInsur, i.AmtCalcSI, i.AmtEmpSI, i.AmtComSI, i.AmtCalcHI, i.AmtEmpHI, i.AmtComHI,
           i.AmtCalcJL, i.AmtEmpJL, i.AmtComJL, i.AmtCalcUF, i.AmtEmpUF, i.AmtComUF
      FROM HI_tmpInsur i JOIN HI_tblInsurCalc c ON c.BranchID = i.BranchID AND c.PeriodID = PeriodID;
    DROP TEMPORARY TABLE IF EXISTS HI_tmpInsur;
END //

-- The printed sheet (SessionID is the sheet's key), written as z<OutputName>_HI_prtInsurCalc.
CREATE PROCEDURE HI_prtInsurCalc(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT c.MRowID, c.BranchID, c.PeriodID, c.Memo1, c.Memo2, e.EmpID, e.EmpName, e.InsurCode, d.WorkDay, d.SalaryInsur, d.AllowInsur,
           d.AmtCalcSI, d.AmtEmpSI, d.AmtComSI, d.AmtCalcHI, d.AmtEmpHI, d.AmtComHI, d.AmtCalcJL, d.AmtEmpJL, d.AmtComJL,
           d.AmtCalcUF, d.AmtEmpUF, d.AmtComUF
      FROM HI_tblInsurCalc c JOIN HI_tblInsurCalcDetail d ON d.MRowID = c.MRowID AND d.SessionID = ''
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE c.MRowID = SessionID
     ORDER BY e.EmpID;
    CALL HR_spOutput(OutputName, 'HI_prtInsurCalc', 0);
END //

DELIMITER ;

-- HSB year-end bonus (HS_clsBonusYear): a sheet per branch, department and year with the parts of pay it rests on and the rate; each
-- employee's pay of each month of the year (SalaryAmt01..12, from the salary results), their sum and average, and the bonus, the
-- average times BonusRate %. HS95 (HS_spBonusYear_Calc) writes the sheets; HS69 lists them.

CREATE TABLE HS_tblBonusYear (
    MRowID      VARCHAR(20)   NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)   NOT NULL DEFAULT '',
    DepartID    VARCHAR(50)   NOT NULL DEFAULT '',
    YearID      VARCHAR(10)   NOT NULL DEFAULT '',
    BonusRate   DECIMAL(18,2) NOT NULL DEFAULT 0,
    IsSalaryS   BOOLEAN       NOT NULL DEFAULT TRUE,
    IsSalaryA   BOOLEAN       NOT NULL DEFAULT FALSE,
    IsSalaryTN  BOOLEAN       NOT NULL DEFAULT FALSE,
    IsSalaryBSC BOOLEAN       NOT NULL DEFAULT FALSE,
    IsAllowance BOOLEAN       NOT NULL DEFAULT FALSE,
    IsInsur     BOOLEAN       NOT NULL DEFAULT FALSE,
    IsUFee      BOOLEAN       NOT NULL DEFAULT FALSE,
    Memo1       VARCHAR(250)  NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HS_tblBonusYearDetail (
    RowID       INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID   VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SalaryAmt01 DECIMAL(18,2) NOT NULL DEFAULT 0, SalaryAmt02 DECIMAL(18,2) NOT NULL DEFAULT 0, SalaryAmt03 DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryAmt04 DECIMAL(18,2) NOT NULL DEFAULT 0, SalaryAmt05 DECIMAL(18,2) NOT NULL DEFAULT 0, SalaryAmt06 DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryAmt07 DECIMAL(18,2) NOT NULL DEFAULT 0, SalaryAmt08 DECIMAL(18,2) NOT NULL DEFAULT 0, SalaryAmt09 DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryAmt10 DECIMAL(18,2) NOT NULL DEFAULT 0, SalaryAmt11 DECIMAL(18,2) NOT NULL DEFAULT 0, SalaryAmt12 DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryAmt   DECIMAL(18,2) NOT NULL DEFAULT 0,
    SalaryAVG   DECIMAL(18,2) NOT NULL DEFAULT 0,
    BonusAmt    DECIMAL(18,2) NOT NULL DEFAULT 0,
    KEY (MRowID, SessionID)
);

DELIMITER //

CREATE PROCEDURE HS_spBonusYear_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HS_sql = CONCAT('SELECT H.* FROM (SELECT b.*, IFNULL(o.ObjectName1, '''') AS DepartName, ',
        '(SELECT COUNT(*) FROM HS_tblBonusYearDetail d WHERE d.MRowID = b.MRowID AND d.SessionID = '''') AS EmpCount, ',
        '(SELECT IFNULL(SUM(d.BonusAmt), 0) FROM HS_tblBonusYearDetail d WHERE d.MRowID = b.MRowID AND d.SessionID = '''') AS BonusAmt ',
        'FROM HS_tblBonusYear b LEFT JOIN CL_tblObjectList o ON o.ObjectID = b.DepartID) H ',
        'LEFT JOIN AD_tblMenuAllow A ON A.UserID = ? AND A.MenuID = ? AND A.BranchID = H.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY H.YearID, H.BranchID, H.CreatedDate');
    PREPARE HS_stmt FROM @HS_sql;
    EXECUTE HS_stmt USING UserID, MenuID;
    DEALLOCATE PREPARE HS_stmt;
END //

CREATE PROCEDURE HS_spBonusYear_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN YearID VARCHAR(10),
    IN BonusRate DECIMAL(18,2), IN IsSalaryS BOOLEAN, IN IsSalaryA BOOLEAN, IN IsSalaryTN BOOLEAN, IN IsSalaryBSC BOOLEAN, IN IsAllowance BOOLEAN,
    IN IsInsur BOOLEAN, IN IsUFee BOOLEAN, IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN CreatorID VARCHAR(20), IN iSave TINYINT,
    IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HS_tblBonusYear b WHERE b.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HS_tblBonusYear (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HS_tblBonusYear b
       SET b.BranchID = IFNULL(BranchID, ''), b.DepartID = IFNULL(DepartID, ''), b.YearID = IFNULL(YearID, ''), b.BonusRate = IFNULL(BonusRate, 0),
           b.IsSalaryS = IFNULL(IsSalaryS, FALSE), b.IsSalaryA = IFNULL(IsSalaryA, FALSE), b.IsSalaryTN = IFNULL(IsSalaryTN, FALSE),
           b.IsSalaryBSC = IFNULL(IsSalaryBSC, FALSE), b.IsAllowance = IFNULL(IsAllowance, FALSE), b.IsInsur = IFNULL(IsInsur, FALSE),
           b.IsUFee = IFNULL(IsUFee, FALSE), b.Memo1 = IFNULL(Memo1, ''), b.Memo2 = IFNULL(Memo2, '')
     WHERE b.MRowID = vID;
    DELETE d FROM HS_tblBonusYearDetail d WHERE d.MRowID = vID AND d.SessionID = '';
    UPDATE HS_tblBonusYearDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HS_spBonusYear_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HS_tblBonusYearDetail d WHERE d.MRowID = MRowID;
    DELETE b FROM HS_tblBonusYear b WHERE b.MRowID = MRowID;
END //

CREATE PROCEDURE HS_spBonusYearDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.SalaryAmt01, d.SalaryAmt02, d.SalaryAmt03, d.SalaryAmt04,
           d.SalaryAmt05, d.SalaryAmt06, d.SalaryAmt07, d.SalaryAmt08, d.SalaryAmt09, d.SalaryAmt10, d.SalaryAmt11, d.SalaryAmt12, d.SalaryAmt,
           d.SalaryAVG, d.BonusAmt
      FROM HS_tblBonusYearDetail d
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE d.MRowID = IFNULL(MRowID, '') AND d.SessionID = ''
     ORDER BY e.EmpID;
END //

CREATE PROCEDURE HS_spBonusYearDetail_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN SalaryAmt01 DECIMAL(18,2), IN SalaryAmt02 DECIMAL(18,2),
    IN SalaryAmt03 DECIMAL(18,2), IN SalaryAmt04 DECIMAL(18,2), IN SalaryAmt05 DECIMAL(18,2), IN SalaryAmt06 DECIMAL(18,2), IN SalaryAmt07 DECIMAL(18,2),
    IN SalaryAmt08 DECIMAL(18,2), IN SalaryAmt09 DECIMAL(18,2), IN SalaryAmt10 DECIMAL(18,2), IN SalaryAmt11 DECIMAL(18,2), IN SalaryAmt12 DECIMAL(18,2),
    IN SalaryAmt DECIMAL(18,2), IN SalaryAVG DECIMAL(18,2), IN BonusAmt DECIMAL(18,2))
BEGIN
    INSERT INTO HS_tblBonusYearDetail (MRowID, SessionID, EmpRowID, SalaryAmt01, SalaryAmt02, SalaryAmt03, SalaryAmt04, SalaryAmt05, SalaryAmt06,
                                       SalaryAmt07, SalaryAmt08, SalaryAmt09, SalaryAmt10, SalaryAmt11, SalaryAmt12, SalaryAmt, SalaryAVG, BonusAmt)
    VALUES ('', IFNULL(SessionID, ''), IFNULL(EmpRowID, ''), IFNULL(SalaryAmt01, 0), IFNULL(SalaryAmt02, 0), IFNULL(SalaryAmt03, 0), IFNULL(SalaryAmt04, 0),
            IFNULL(SalaryAmt05, 0), IFNULL(SalaryAmt06, 0), IFNULL(SalaryAmt07, 0), IFNULL(SalaryAmt08, 0), IFNULL(SalaryAmt09, 0), IFNULL(SalaryAmt10, 0),
            IFNULL(SalaryAmt11, 0), IFNULL(SalaryAmt12, 0), IFNULL(SalaryAmt, 0), IFNULL(SalaryAVG, 0), IFNULL(BonusAmt, 0));
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_HS_tmpBonusYear (EmpID, SalaryAmt01..12, SalaryAmt, SalaryAVG, BonusAmt).
CREATE PROCEDURE HS_spBonusYearDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HS_sql = CONCAT('SELECT IFNULL(e.EmpRowID, '''') AS EmpRowID, s.EmpID, IFNULL(e.EmpName, '''') AS EmpName, s.SalaryAmt01, s.SalaryAmt02, ',
                         's.SalaryAmt03, s.SalaryAmt04, s.SalaryAmt05, s.SalaryAmt06, s.SalaryAmt07, s.SalaryAmt08, s.SalaryAmt09, s.SalaryAmt10, ',
                         's.SalaryAmt11, s.SalaryAmt12, s.SalaryAmt, s.SalaryAVG, s.BonusAmt FROM `',
                         REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_HS_tmpBonusYear'), '`', '``'), '` s LEFT JOIN HR_tblEmpList e ON e.EmpID = s.EmpID');
    PREPARE HS_stmt FROM @HS_sql;
    EXECUTE HS_stmt;
    DEALLOCATE PREPARE HS_stmt;
END //

-- Each employee of the screen's branch and department pickers (under SessionID; '' all) with his pay of each month of YearID from
-- the salary results: the time pay at 100 % (IsSalaryS), the product pay at 100 % (IsSalaryA), the pay above 100 % of overtime and
-- nights (IsSalaryTN), the bonus pay (IsSalaryBSC), the allowances (IsAllowance), less the insurance (IsInsur) and the union fee
-- (IsUFee); the average is over the months he was paid; written to HS_tmpBonus.
CREATE PROCEDURE HS_spBonusYear_Rows(IN SessionID VARCHAR(20), IN DepartID VARCHAR(50), IN YearID VARCHAR(10), IN BonusRate DECIMAL(18,2),
    IN IsSalaryS BOOLEAN, IN IsSalaryA BOOLEAN, IN IsSalaryTN BOOLEAN, IN IsSalaryBSC BOOLEAN, IN IsAllowance BOOLEAN, IN IsInsur BOOLEAN, IN IsUFee BOOLEAN)
BEGIN
    CALL HR_spEmpList_OnDate(STR_TO_DATE(CONCAT(YearID, '-12-31'), '%Y-%m-%d'));
    DROP TEMPORARY TABLE IF EXISTS HS_tmpBonus;
    CREATE TEMPORARY TABLE HS_tmpBonus AS
    SELECT t.*, t.SalaryAmt / GREATEST(t.Months, 1) AS SalaryAVG FROM (
        SELECT e.BranchID3 AS BranchID, e.EmpRowID, e.EmpID, e.EmpName,
               SUM(IF(MONTH(p.Date2) = 1, m.Amt, 0)) AS SalaryAmt01, SUM(IF(MONTH(p.Date2) = 2, m.Amt, 0)) AS SalaryAmt02,
               SUM(IF(MONTH(p.Date2) = 3, m.Amt, 0)) AS SalaryAmt03, SUM(IF(MONTH(p.Date2) = 4, m.Amt, 0)) AS SalaryAmt04,
               SUM(IF(MONTH(p.Date2) = 5, m.Amt, 0)) AS SalaryAmt05, SUM(IF(MONTH(p.Date2) = 6, m.Amt, 0)) AS SalaryAmt06,
               SUM(IF(MONTH(p.Date2) = 7, m.Amt, 0)) AS SalaryAmt07, SUM(IF(MONTH(p.Date2) = 8, m.Amt, 0)) AS SalaryAmt08,
               SUM(IF(MONTH(p.Date2) = 9, m.Amt, 0)) AS SalaryAmt09, SUM(IF(MONTH(p.Date2) = 10, m.Amt, 0)) AS SalaryAmt10,
               SUM(IF(MONTH(p.Date2) = 11, m.Amt, 0)) AS SalaryAmt11, SUM(IF(MONTH(p.Date2) = 12, m.Amt, 0)) AS SalaryAmt12,
               SUM(m.Amt) AS SalaryAmt, COUNT(DISTINCT IF(m.Amt <> 0, p.PeriodID, NULL)) AS Months
          FROM (SELECT s.EmpRowID, s.PeriodID,
                       IF(IsSalaryS, s.SalaryAmt1 - s.SalaryAmt1T - s.SalaryAmt1N, 0) + IF(IsSalaryA, s.SalaryAmt2 - s.SalaryAmt2T - s.SalaryAmt2N, 0)
                       + IF(IsSalaryTN, s.SalaryAmt1T + s.SalaryAmt1N + s.SalaryAmt2T + s.SalaryAmt2N, 0) + IF(IsSalaryBSC, s.BonusAmt, 0)
                       + IF(IsAllowance, s.Allowance, 0) - IF(IsInsur, s.InsurAmt, 0) - IF(IsUFee, s.UnionAmt, 0) AS Amt
                  FROM HS_tblSalary s) m
          JOIN AD_tblPeriodList p ON p.PeriodID = m.PeriodID AND p.iPeriodic = 1 AND YEAR(p.Date2) = YearID
          JOIN HR_tmpEmp e ON e.EmpRowID = m.EmpRowID
         WHERE HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, '', DepartID, '')
         GROUP BY e.BranchID3, e.EmpRowID, e.EmpID, e.EmpName) t;
    ALTER TABLE HS_tmpBonus ADD BonusAmt DECIMAL(18,2) NOT NULL DEFAULT 0;
    UPDATE HS_tmpBonus b SET b.SalaryAVG = ROUND(b.SalaryAVG, 0), b.BonusAmt = ROUND(b.SalaryAVG * IFNULL(BonusRate, 0) / 100, 0);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

CREATE PROCEDURE HS_spBonusYearDetail_Get(IN DepartID VARCHAR(50), IN YearID VARCHAR(10), IN BonusRate DECIMAL(18,2), IN IsSalaryS BOOLEAN,
    IN IsSalaryA BOOLEAN, IN IsSalaryTN BOOLEAN, IN IsSalaryBSC BOOLEAN, IN IsAllowance BOOLEAN, IN IsInsur BOOLEAN, IN IsUFee BOOLEAN)
BEGIN
    CALL HS_spBonusYear_Rows('', DepartID, YearID, BonusRate, IsSalaryS, IsSalaryA, IsSalaryTN, IsSalaryBSC, IsAllowance, IsInsur, IsUFee);
    SELECT b.EmpRowID, b.EmpID, b.EmpName, b.SalaryAmt01, b.SalaryAmt02, b.SalaryAmt03, b.SalaryAmt04, b.SalaryAmt05, b.SalaryAmt06, b.SalaryAmt07,
           b.SalaryAmt08, b.SalaryAmt09, b.SalaryAmt10, b.SalaryAmt11, b.SalaryAmt12, b.SalaryAmt, b.SalaryAVG, b.BonusAmt
      FROM HS_tmpBonus b ORDER BY b.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpBonus;
END //

-- HS95: a sheet per branch for the year and the branches and departments picked, replacing the lines an earlier run wrote for their
-- employees (a sheet left with none goes).
CREATE PROCEDURE HS_spBonusYear_Calc(IN SessionID VARCHAR(20), IN DepartID VARCHAR(50), IN YearID VARCHAR(10), IN BonusRate DECIMAL(18,2),
    IN IsSalaryS BOOLEAN, IN IsSalaryA BOOLEAN, IN IsSalaryTN BOOLEAN, IN IsSalaryBSC BOOLEAN, IN IsAllowance BOOLEAN, IN IsInsur BOOLEAN,
    IN IsUFee BOOLEAN, IN MenuID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    CALL HS_spBonusYear_Rows(SessionID, DepartID, YearID, BonusRate, IsSalaryS, IsSalaryA, IsSalaryTN, IsSalaryBSC, IsAllowance, IsInsur, IsUFee);
    DELETE d FROM HS_tblBonusYearDetail d JOIN HS_tblBonusYear b ON b.MRowID = d.MRowID WHERE b.YearID = YearID AND b.Memo2 = CONCAT('Calc:', MenuID)
       AND d.EmpRowID IN (SELECT t.EmpRowID FROM HS_tmpBonus t);
    DELETE b FROM HS_tblBonusYear b WHERE b.YearID = YearID AND b.Memo2 = CONCAT('Calc:', MenuID)
       AND NOT EXISTS (SELECT 1 FROM HS_tblBonusYearDetail d WHERE d.MRowID = b.MRowID);
    DROP TEMPORARY TABLE IF EXISTS HS_tmpBonusB;
    CREATE TEMPORARY TABLE HS_tmpBonusB AS SELECT DISTINCT b.BranchID, CAST('' AS CHAR(20)) AS MRowID FROM HS_tmpBonus b;
    UPDATE HS_tmpBonusB x SET x.MRowID = LEFT(REPLACE(UUID(), '-', ''), 20);
    INSERT INTO HS_tblBonusYear (MRowID, BranchID, DepartID, YearID, BonusRate, IsSalaryS, IsSalaryA, IsSalaryTN, IsSalaryBSC, IsAllowance, IsInsur,
                                 IsUFee, Memo1, Memo2, CreatorID)
    SELECT x.MRowID, x.BranchID, '', YearID, IFNULL(BonusRate, 0), IFNULL(IsSalaryS, FALSE), IFNULL(IsSalaryA, FALSE), IFNULL(IsSalaryTN, FALSE),
           IFNULL(IsSalaryBSC, FALSE), IFNULL(IsAllowance, FALSE), IFNULL(IsInsur, FALSE), IFNULL(IsUFee, FALSE), N'Thưởng cuối năm',
           CONCAT('Calc:', MenuID), IFNULL(CreatorID, '')
      FROM HS_tmpBonusB x;
    INSERT INTO HS_tblBonusYearDetail (MRowID, SessionID, EmpRowID, SalaryAmt01, SalaryAmt02, SalaryAmt03, SalaryAmt04, SalaryAmt05, SalaryAmt06,
                                       SalaryAmt07, SalaryAmt08, SalaryAmt09, SalaryAmt10, SalaryAmt11, SalaryAmt12, SalaryAmt, SalaryAVG, BonusAmt)
    SELECT x.MRowID, '', b.EmpRowID, b.SalaryAmt01, b.SalaryAmt02, b.SalaryAmt03, b.SalaryAmt04, b.SalaryAmt05, b.SalaryAmt06, b.SalaryAmt07,
           b.SalaryAmt08, b.SalaryAmt09, b.SalaryAmt10, b.SalaryAmt11, b.SalaryAmt12, b.SalaryAmt, b.SalaryAVG, b.BonusAmt
      FROM HS_tmpBonus b JOIN HS_tmpBonusB x ON x.BranchID = b.BranchID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpBonus;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpBonusB;
END //

CREATE PROCEDURE HS_prtBonusYear(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT b.MRowID, b.BranchID, b.DepartID, b.YearID, b.BonusRate, b.Memo1, b.Memo2, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName,
           d.SalaryAmt, d.SalaryAVG, d.BonusAmt
      FROM HS_tblBonusYear b
      JOIN HS_tblBonusYearDetail d ON d.MRowID = b.MRowID AND d.SessionID = ''
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE b.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID)
     ORDER BY b.MRowID, e.EmpID;
    CALL HR_spOutput(OutputName, 'HS_prtBonusYear', FALSE);
END //

-- HS69: the bonus of each employee on the sheets of the year, as z<OutputName>_HS_tmpBonusYear2.
CREATE PROCEDURE HS_rptBonusYear(IN SessionID VARCHAR(20), IN YearID VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20), IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spEmpList_OnDate(STR_TO_DATE(CONCAT(LEFT(YearID, 4), '-12-31'), '%Y-%m-%d'));
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, e.JobTitleName1, b.YearID, b.BonusRate,
           d.SalaryAmt01, d.SalaryAmt02, d.SalaryAmt03, d.SalaryAmt04, d.SalaryAmt05, d.SalaryAmt06, d.SalaryAmt07, d.SalaryAmt08, d.SalaryAmt09,
           d.SalaryAmt10, d.SalaryAmt11, d.SalaryAmt12, d.SalaryAmt, d.SalaryAVG, d.BonusAmt
      FROM HS_tblBonusYear b
      JOIN HS_tblBonusYearDetail d ON d.MRowID = b.MRowID AND d.SessionID = ''
      JOIN HR_tmpEmp e ON e.EmpRowID = d.EmpRowID
     WHERE b.YearID = LEFT(YearID, 4) AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     ORDER BY e.DepartID3, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HS_tmpBonusYear2', IsReturn);
END //

DELIMITER ;

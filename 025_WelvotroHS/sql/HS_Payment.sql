-- HSP salary payment slips (HS_clsPayment): a slip per branch, department, bank and period, an advance (IsAdvance) or the pay itself,
-- with the amount paid to each employee. The advance and payment runs (HS93/HS94, HS_spPayment_Calc) write them; the salary
-- calculation takes the advances of the period off the pay.

CREATE TABLE HS_tblPayment (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    DepartID    VARCHAR(50)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    BankObjID   VARCHAR(50)  NOT NULL DEFAULT '',
    IsAdvance   BOOLEAN      NOT NULL DEFAULT FALSE,
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HS_tblPaymentDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    WorkDay1  DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkDay2  DECIMAL(18,2) NOT NULL DEFAULT 0,
    Amount    DECIMAL(18,2) NOT NULL DEFAULT 0,
    BankFee   DECIMAL(18,2) NOT NULL DEFAULT 0,
    BankObjID VARCHAR(50)   NOT NULL DEFAULT '',
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID, SessionID)
);

DELIMITER //

CREATE PROCEDURE HS_spPayment_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HS_sql = CONCAT('SELECT H.* FROM (SELECT p.MRowID, p.BranchID, p.DepartID, IFNULL(d.ObjectName1, '''') AS DepartName, p.PeriodID, p.BankObjID, ',
        'IFNULL(o.ObjectName1, '''') AS BankObjName, p.IsAdvance, p.Memo1, p.Memo2, p.CreatorID, p.CreatedDate, ',
        '(SELECT COUNT(*) FROM HS_tblPaymentDetail x WHERE x.MRowID = p.MRowID AND x.SessionID = '''') AS EmpCount, ',
        '(SELECT IFNULL(SUM(x.Amount), 0) FROM HS_tblPaymentDetail x WHERE x.MRowID = p.MRowID AND x.SessionID = '''') AS Amount ',
        'FROM HS_tblPayment p LEFT JOIN CL_tblObjectList o ON o.ObjectID = p.BankObjID LEFT JOIN CL_tblObjectList d ON d.ObjectID = p.DepartID) H ',
        'LEFT JOIN AD_tblMenuAllow A ON A.UserID = ? AND A.MenuID = ? AND A.BranchID = H.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY H.PeriodID, H.BranchID, H.CreatedDate');
    PREPARE HS_stmt FROM @HS_sql;
    EXECUTE HS_stmt USING UserID, MenuID;
    DEALLOCATE PREPARE HS_stmt;
END //

CREATE PROCEDURE HS_spPayment_Save(IN MRowID VARCHAR(20), IN DepartID VARCHAR(50), IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10),
    IN BankObjID VARCHAR(50), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN IsAdvance BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT,
    IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HS_tblPayment p WHERE p.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HS_tblPayment (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HS_tblPayment p
       SET p.BranchID = IFNULL(BranchID, ''), p.DepartID = IFNULL(DepartID, ''), p.PeriodID = IFNULL(PeriodID, ''),
           p.BankObjID = IFNULL(BankObjID, ''), p.IsAdvance = IFNULL(IsAdvance, FALSE), p.Memo1 = IFNULL(Memo1, ''), p.Memo2 = IFNULL(Memo2, '')
     WHERE p.MRowID = vID;
    DELETE d FROM HS_tblPaymentDetail d WHERE d.MRowID = vID AND d.SessionID = '';
    UPDATE HS_tblPaymentDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HS_spPayment_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HS_tblPaymentDetail d WHERE d.MRowID = MRowID;
    DELETE p FROM HS_tblPayment p WHERE p.MRowID = MRowID;
END //

CREATE PROCEDURE HS_spPaymentDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.WorkDay1, d.WorkDay2, d.Amount, d.BankFee, d.BankObjID,
           IFNULL(o.ObjectName1, '') AS BankObjName, d.Remark
      FROM HS_tblPaymentDetail d
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.BankObjID
     WHERE d.MRowID = IFNULL(MRowID, '') AND d.SessionID = ''
     ORDER BY e.EmpID;
END //

CREATE PROCEDURE HS_spPaymentDetail_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN WorkDay1 DECIMAL(18,2), IN WorkDay2 DECIMAL(18,2),
    IN Amount DECIMAL(18,2), IN BankFee DECIMAL(18,2), IN BankObjID VARCHAR(50), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO HS_tblPaymentDetail (MRowID, SessionID, EmpRowID, WorkDay1, WorkDay2, Amount, BankFee, BankObjID, Remark)
    VALUES ('', IFNULL(SessionID, ''), IFNULL(EmpRowID, ''), IFNULL(WorkDay1, 0), IFNULL(WorkDay2, 0), IFNULL(Amount, 0), IFNULL(BankFee, 0),
            IFNULL(BankObjID, ''), IFNULL(Remark, ''));
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_HS_tmpPayment (EmpID, Amount, BankFee, BankObjID, Remark).
CREATE PROCEDURE HS_spPaymentDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HS_sql = CONCAT('SELECT IFNULL(e.EmpRowID, '''') AS EmpRowID, s.EmpID, IFNULL(e.EmpName, '''') AS EmpName, 0 AS WorkDay1, 0 AS WorkDay2, ',
                         's.Amount, s.BankFee, s.BankObjID, IFNULL(o.ObjectName1, '''') AS BankObjName, s.Remark FROM `',
                         REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_HS_tmpPayment'), '`', '``'), '` s ',
                         'LEFT JOIN HR_tblEmpList e ON e.EmpID = s.EmpID LEFT JOIN CL_tblObjectList o ON o.ObjectID = s.BankObjID');
    PREPARE HS_stmt FROM @HS_sql;
    EXECUTE HS_stmt;
    DEALLOCATE PREPARE HS_stmt;
END //

-- The amount due to each employee in the period: his advance (IsAdvance: HR's advance amount, else half his basic salary) or his
-- net pay (HS_tblSalary.RemainAmt) less what other pay slips of the period already paid him (ExceptID: the slip in hand).
CREATE FUNCTION HS_fnPayDue(vEmpRowID VARCHAR(20), vPeriodID VARCHAR(10), vIsAdvance BOOLEAN, vExceptID VARCHAR(20)) RETURNS DECIMAL(18,2) READS SQL DATA
BEGIN
    DECLARE vDue DECIMAL(18,2) DEFAULT 0;
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date2 INTO vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = vPeriodID;
    IF vIsAdvance THEN
        SELECT IF(s.AdvanceAmt > 0, s.AdvanceAmt, ROUND(s.SalaryBasic / 2, -3)) INTO vDue FROM HR_tblEmpSalary s
         WHERE s.EmpRowID = vEmpRowID AND s.Date1 <= vDate2 ORDER BY s.Date1 DESC LIMIT 1;
    ELSE
        SELECT s.RemainAmt INTO vDue FROM HS_tblSalary s WHERE s.PeriodID = vPeriodID AND s.EmpRowID = vEmpRowID;
    END IF;
    RETURN vDue - (SELECT IFNULL(SUM(d.Amount), 0) FROM HS_tblPaymentDetail d JOIN HS_tblPayment p ON p.MRowID = d.MRowID
                    WHERE d.SessionID = '' AND d.EmpRowID = vEmpRowID AND p.PeriodID = vPeriodID AND p.IsAdvance = vIsAdvance
                      AND p.MRowID <> IFNULL(vExceptID, ''));
END //

-- A line for each employee of the branch and department working in the period, with what is due to him.
CREATE PROCEDURE HS_spPaymentDetail_Get(IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN PeriodID VARCHAR(10), IN BankObjID VARCHAR(50),
    IN IsAdvance BOOLEAN)
BEGIN
    DECLARE vDate1 DATE DEFAULT CURDATE();
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date1, p.Date2 INTO vDate1, vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HR_spEmpList_OnDate(vDate2);
    SELECT e.EmpRowID, e.EmpID, e.EmpName, IFNULL(s.WorkDayO, 0) AS WorkDay1, IFNULL(s.WorkDayB, 0) AS WorkDay2,
           HS_fnPayDue(e.EmpRowID, PeriodID, IFNULL(IsAdvance, FALSE), '') AS Amount, 0.00 AS BankFee, IFNULL(BankObjID, '') AS BankObjID,
           IFNULL(o.ObjectName1, '') AS BankObjName, '' AS Remark
      FROM HR_tmpEmp e
      LEFT JOIN HS_tblSalary s ON s.PeriodID = PeriodID AND s.EmpRowID = e.EmpRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = IFNULL(BankObjID, '')
     WHERE e.BranchID3 = IFNULL(BranchID, '') AND WM_fnIn('', 'ADD', e.DepartID3, DepartID) AND IFNULL(e.EnterDate, vDate1) <= vDate2
       AND NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit q WHERE q.EmpRowID = e.EmpRowID AND q.iPause = 0 AND q.Date1 < vDate1)
     ORDER BY e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

-- The lines staged under SessionID with their amounts set to what is due, keeping each line's bank and remark.
CREATE PROCEDURE HS_spPaymentDetail_Set(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN IsAdvance BOOLEAN)
BEGIN
    SELECT d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, IFNULL(s.WorkDayO, d.WorkDay1) AS WorkDay1,
           IFNULL(s.WorkDayB, d.WorkDay2) AS WorkDay2, HS_fnPayDue(d.EmpRowID, PeriodID, IFNULL(IsAdvance, FALSE), '') AS Amount, d.BankFee,
           d.BankObjID, IFNULL(o.ObjectName1, '') AS BankObjName, d.Remark
      FROM HS_tblPaymentDetail d
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN HS_tblSalary s ON s.PeriodID = PeriodID AND s.EmpRowID = d.EmpRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.BankObjID
     WHERE d.SessionID = SessionID AND d.MRowID = ''
     ORDER BY e.EmpID;
    DELETE d FROM HS_tblPaymentDetail d WHERE d.SessionID = SessionID AND d.MRowID = '';
END //

-- The slip in hand (the screen passes its key) with its lines, as z<OutputName>_HS_prtPayment.
CREATE PROCEDURE HS_prtPayment(IN MRowID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT p.MRowID, p.BranchID, p.DepartID, p.PeriodID, p.BankObjID, p.IsAdvance, p.Memo1, p.Memo2, IFNULL(e.EmpID, '') AS EmpID,
           IFNULL(e.EmpName, '') AS EmpName, d.WorkDay1, d.WorkDay2, d.Amount, d.BankFee, d.BankObjID AS LineBankObjID, d.Remark
      FROM HS_tblPayment p
      JOIN HS_tblPaymentDetail d ON d.MRowID = p.MRowID AND d.SessionID = ''
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE p.MRowID = MRowID
     ORDER BY p.MRowID, e.EmpID;
    CALL HR_spOutput(OutputName, 'HS_prtPayment', FALSE);
END //

-- HS93 (IsAdvance 1) and HS94: a slip per branch of the employees of the departments picked, with what is due to each (or the net pay),
-- replacing the lines that an earlier run wrote for them in the period (a slip left with none goes). The advance adds the kinds of pay
-- ticked, earned up to AdvDate: the pay in hours (IsOS: HR's advance amount, else the basic salary's share of the days), outside hours
-- (IsOA: overtime and night above 100 %), the extra hours at 100 % (IsOT) and the bonus pay (IsBSC: its share of the days), the hours'
-- pay from the time lines (HS_spHours) as the salary run pays them; all but HR's amount at AdvPer %, rounded to 10^AdvDec. Each line
-- carries the bank the employee is paid through at the period's end (HS_fnEmpBank).
CREATE PROCEDURE HS_spPayment_Calc(IN SessionID VARCHAR(20), IN DepartID VARCHAR(50), IN PeriodID VARCHAR(10), IN IsOS BOOLEAN, IN IsOA BOOLEAN,
    IN IsOT BOOLEAN, IN IsBSC BOOLEAN, IN AdvDate DATE, IN AdvPer DECIMAL(18,2), IN AdvDec INT, IN IsAdvance BOOLEAN, IN MenuID VARCHAR(10),
    IN UserID VARCHAR(20))
BEGIN
    DECLARE vDate1 DATE DEFAULT CURDATE();
    DECLARE vDate2 DATE DEFAULT CURDATE();
    DECLARE vDays INT DEFAULT 1;
    SELECT p.Date1, p.Date2 INTO vDate1, vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    SET vDays = DATEDIFF(vDate2, vDate1) + 1;
    CALL HS_spHours(vDate1, LEAST(IFNULL(AdvDate, vDate2), vDate2));
    CALL HR_spEmpList_OnDate(vDate2);
    DELETE d FROM HS_tblPaymentDetail d JOIN HS_tblPayment p ON p.MRowID = d.MRowID
     WHERE p.PeriodID = PeriodID AND p.IsAdvance = IFNULL(IsAdvance, FALSE) AND p.Memo2 = CONCAT('Calc:', MenuID)
       AND d.EmpRowID IN (SELECT e.EmpRowID FROM HR_tmpEmp e WHERE HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, '', DepartID, ''));
    DELETE p FROM HS_tblPayment p WHERE p.PeriodID = PeriodID AND p.IsAdvance = IFNULL(IsAdvance, FALSE) AND p.Memo2 = CONCAT('Calc:', MenuID)
       AND NOT EXISTS (SELECT 1 FROM HS_tblPaymentDetail d WHERE d.MRowID = p.MRowID);
    DROP TEMPORARY TABLE IF EXISTS HS_tmpPay;
    CREATE TEMPORARY TABLE HS_tmpPay AS
    SELECT e.BranchID3 AS BranchID, e.EmpRowID, IFNULL(s.WorkDayO, 0) AS WorkDay1, IFNULL(s.WorkDayB, 0) AS WorkDay2, IFNULL(k.BankObjID, '') AS BankObjID,
           IF(IFNULL(IsAdvance, FALSE),
              IF(IsOS AND IFNULL(r.AdvanceAmt, 0) > 0, r.AdvanceAmt, 0)
              + ROUND((IF(IsOS AND IFNULL(r.AdvanceAmt, 0) <= 0, IFNULL(r.SalaryBasic, 0), 0) + IF(IsBSC, IFNULL(r.SalaryBonus, 0), 0))
                      * LEAST(GREATEST(DATEDIFF(IFNULL(AdvDate, vDate2), GREATEST(vDate1, IFNULL(e.EnterDate, vDate1))) + 1, 0), vDays) / vDays
                      * IFNULL(AdvPer, 100) / 100
                      + IFNULL(r.SalaryBasic, 0) / IF(r.iDayStd > 0, r.iDayStd, 26) * (IF(IsOA, IFNULL(h.DayTN, 0), 0) + IF(IsOT, IFNULL(h.DayA1, 0), 0))
                      * IFNULL(AdvPer, 100) / 100, -IFNULL(AdvDec, 0)),
              IFNULL(s.RemainAmt, 0)) AS Amount
      FROM HR_tmpEmp e
      LEFT JOIN HS_tblSalary s ON s.PeriodID = PeriodID AND s.EmpRowID = e.EmpRowID
      LEFT JOIN HR_tblEmpSalary r ON r.RowID = (SELECT r2.RowID FROM HR_tblEmpSalary r2 WHERE r2.EmpRowID = e.EmpRowID AND r2.Date1 <= vDate2
                                               ORDER BY r2.Date1 DESC LIMIT 1)
      LEFT JOIN (SELECT h1.EmpRowID, SUM(h1.DayA1) AS DayA1, SUM(h1.DayT1 + h1.DayN1) AS DayTN FROM HS_tmpHours h1 GROUP BY h1.EmpRowID) h
        ON h.EmpRowID = e.EmpRowID
      LEFT JOIN HR_tblEmpBank k ON k.RowID = HS_fnEmpBank(e.EmpRowID, vDate2)
     WHERE HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, '', DepartID, '') AND IFNULL(e.EnterDate, vDate1) <= vDate2 AND e.BranchID3 <> ''
       AND NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit q WHERE q.EmpRowID = e.EmpRowID AND q.iPause = 0 AND q.Date1 < vDate1);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpHours;
    DELETE t FROM HS_tmpPay t WHERE t.Amount <= 0;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpPayB;
    CREATE TEMPORARY TABLE HS_tmpPayB AS SELECT DISTINCT t.BranchID, CAST('' AS CHAR(20)) AS MRowID FROM HS_tmpPay t;
    UPDATE HS_tmpPayB b SET b.MRowID = LEFT(REPLACE(UUID(), '-', ''), 20);
    INSERT INTO HS_tblPayment (MRowID, BranchID, DepartID, PeriodID, IsAdvance, Memo1, Memo2, CreatorID)
    SELECT b.MRowID, b.BranchID, '', PeriodID, IFNULL(IsAdvance, FALSE), IF(IsAdvance, N'Tạm ứng lương', N'Thanh toán lương'), CONCAT('Calc:', MenuID),
           IFNULL(UserID, '')
      FROM HS_tmpPayB b;
    INSERT INTO HS_tblPaymentDetail (MRowID, SessionID, EmpRowID, WorkDay1, WorkDay2, Amount, BankObjID)
    SELECT b.MRowID, '', t.EmpRowID, t.WorkDay1, t.WorkDay2, t.Amount, t.BankObjID FROM HS_tmpPay t JOIN HS_tmpPayB b ON b.BranchID = t.BranchID;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpPay;
    DROP TEMPORARY TABLE IF EXISTS HS_tmpPayB;
END //

DELIMITER ;

-- HAP salary payment batches (HA_clsPayment): a batch per branch, bank and period, with the amount paid to each employee.

CREATE TABLE HA_tblPayment (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    BankObjID   VARCHAR(50)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    SysID       VARCHAR(20)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- Lines of a batch (SessionID '') and lines staged by DetailSave under a session until the header is saved.
CREATE TABLE HA_tblPaymentDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    PayAmt    DECIMAL(18,2) NOT NULL DEFAULT 0,
    BankFee   DECIMAL(18,2) NOT NULL DEFAULT 0,
    BankObjID VARCHAR(50)   NOT NULL DEFAULT '',
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID, SessionID)
);

DELIMITER //

-- The batches the user may see in the menu; the find bar's Where uses H (the batch) and A (the user's right on the menu).
CREATE PROCEDURE HA_spPayment_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HA_sql = CONCAT('SELECT H.MRowID, H.BranchID, H.BankObjID, IFNULL(o.ObjectName1, '''') AS BankObjName, H.PeriodID, H.Memo1, H.Memo2, ',
        'H.SysID, H.CreatorID, H.CreatedDate, (SELECT COUNT(*) FROM HA_tblPaymentDetail d WHERE d.MRowID = H.MRowID AND d.SessionID = '''') AS EmpCount, ',
        '(SELECT IFNULL(SUM(d.PayAmt), 0) FROM HA_tblPaymentDetail d WHERE d.MRowID = H.MRowID AND d.SessionID = '''') AS PayAmt ',
        'FROM HA_tblPayment H LEFT JOIN CL_tblObjectList o ON o.ObjectID = H.BankObjID ',
        'LEFT JOIN AD_tblMenuAllow A ON A.UserID = ? AND A.MenuID = ? AND A.BranchID = H.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY H.PeriodID, H.BranchID, H.CreatedDate');
    PREPARE HA_stmt FROM @HA_sql;
    EXECUTE HA_stmt USING UserID, MenuID;
    DEALLOCATE PREPARE HA_stmt;
END //

-- Saves the header (a new one gets its key) and puts the lines staged under SessionID in place of the old ones.
CREATE PROCEDURE HA_spPayment_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN BankObjID VARCHAR(50), IN PeriodID VARCHAR(10),
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN SysID VARCHAR(20), IN CreatorID VARCHAR(20), IN iSave TINYINT,
    IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HA_tblPayment p WHERE p.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HA_tblPayment (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HA_tblPayment p
       SET p.BranchID = IFNULL(BranchID, ''), p.BankObjID = IFNULL(BankObjID, ''), p.PeriodID = IFNULL(PeriodID, ''),
           p.Memo1 = IFNULL(Memo1, ''), p.Memo2 = IFNULL(Memo2, ''), p.SysID = IFNULL(SysID, '')
     WHERE p.MRowID = vID;
    DELETE d FROM HA_tblPaymentDetail d WHERE d.MRowID = vID AND d.SessionID = '';
    UPDATE HA_tblPaymentDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HA_spPayment_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HA_tblPaymentDetail d WHERE d.MRowID = MRowID;
    DELETE p FROM HA_tblPayment p WHERE p.MRowID = MRowID;
END //

-- The lines of a batch with the employee's code and name, the bank's name and his account there (the latest).
CREATE PROCEDURE HA_spPaymentDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.PayAmt, d.BankFee, d.BankObjID,
           IFNULL(o.ObjectName1, '') AS BankObjName,
           IFNULL((SELECT b.AcctNo FROM HR_tblEmpBank b WHERE b.EmpRowID = d.EmpRowID AND b.BankObjID = d.BankObjID ORDER BY b.Date1 DESC LIMIT 1), '') AS BankNo, d.Remark
      FROM HA_tblPaymentDetail d
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.BankObjID
     WHERE d.MRowID = IFNULL(MRowID, '') AND d.SessionID = ''
     ORDER BY e.EmpID;
END //

-- One line of the grid, staged under SessionID (DetailSave sends every line that remains).
CREATE PROCEDURE HA_spPaymentDetail_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN PayAmt DECIMAL(18,2), IN BankFee DECIMAL(18,2),
    IN BankObjID VARCHAR(50), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO HA_tblPaymentDetail (MRowID, SessionID, EmpRowID, PayAmt, BankFee, BankObjID, Remark)
    VALUES ('', IFNULL(SessionID, ''), IFNULL(EmpRowID, ''), IFNULL(PayAmt, 0), IFNULL(BankFee, 0), IFNULL(BankObjID, ''), IFNULL(Remark, ''));
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_HA_tmpPayment (EmpID, PayAmt, BankFee, BankObjID, Remark),
-- each with the employee's account at its bank (the latest).
CREATE PROCEDURE HA_spPaymentDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HA_sql = CONCAT('SELECT IFNULL(e.EmpRowID, '''') AS EmpRowID, s.EmpID, IFNULL(e.EmpName, '''') AS EmpName, s.PayAmt, s.BankFee, s.BankObjID, ',
                         'IFNULL(o.ObjectName1, '''') AS BankObjName, IFNULL((SELECT b.AcctNo FROM HR_tblEmpBank b WHERE b.EmpRowID = e.EmpRowID ',
                         'AND b.BankObjID = s.BankObjID ORDER BY b.Date1 DESC LIMIT 1), '''') AS BankNo, s.Remark FROM `',
                         REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_HA_tmpPayment'), '`', '``'), '` s ',
                         'LEFT JOIN HR_tblEmpList e ON e.EmpID = s.EmpID LEFT JOIN CL_tblObjectList o ON o.ObjectID = s.BankObjID');
    PREPARE HA_stmt FROM @HA_sql;
    EXECUTE HA_stmt;
    DEALLOCATE PREPARE HA_stmt;
END //

-- A line for each employee of the branch who works in the period and has not quit before it starts, with his account at the bank
-- (the latest); the amount is entered or set later.
CREATE PROCEDURE HA_spPaymentDetail_Get(IN BranchID VARCHAR(10), IN BankObjID VARCHAR(50), IN PeriodID VARCHAR(10))
BEGIN
    DECLARE vDate1 DATE DEFAULT CURDATE();
    DECLARE vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date1, p.Date2 INTO vDate1, vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HR_spEmpList_OnDate(vDate2);
    SELECT e.EmpRowID, e.EmpID, e.EmpName, 0.00 AS PayAmt, 0.00 AS BankFee, IFNULL(BankObjID, '') AS BankObjID,
           IFNULL(o.ObjectName1, '') AS BankObjName,
           IFNULL((SELECT b.AcctNo FROM HR_tblEmpBank b WHERE b.EmpRowID = e.EmpRowID AND b.BankObjID = IFNULL(BankObjID, '') ORDER BY b.Date1 DESC LIMIT 1), '') AS BankNo,
           '' AS Remark
      FROM HR_tmpEmp e
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = IFNULL(BankObjID, '')
     WHERE e.BranchID3 = IFNULL(BranchID, '') AND IFNULL(e.EnterDate, vDate1) <= vDate2
       AND NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit q WHERE q.EmpRowID = e.EmpRowID AND q.iPause = 0 AND q.Date1 < vDate1)
     ORDER BY e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

-- The batch with its lines for the printed payment list (MRowID is the batch's key), written as z<OutputName>_HA_prtPayment.
CREATE PROCEDURE HA_prtPayment(IN MRowID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT p.MRowID, p.BranchID, p.PeriodID, p.BankObjID AS BankID, IFNULL(b.ObjectName1, '') AS BankName, p.Memo1, p.Memo2,
           e.EmpID, e.EmpName, d.PayAmt, d.BankFee, d.BankObjID, IFNULL(o.ObjectName1, '') AS BankObjName, d.Remark
      FROM HA_tblPayment p
      JOIN HA_tblPaymentDetail d ON d.MRowID = p.MRowID AND d.SessionID = ''
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN CL_tblObjectList b ON b.ObjectID = p.BankObjID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.BankObjID
     WHERE p.MRowID = MRowID
     ORDER BY e.EmpID;
    CALL HR_spOutput(OutputName, 'HA_prtPayment', 0);
END //

DELIMITER ;

DELIMITER //

-- The lines staged under SessionID with the amount of the period's salary results: net pay (SysID HAZ2) or the
-- allowances (HAZ3); an employee with no result gets 0; his account at the line's bank. The staged copy is dropped: the save stages the lines again.
CREATE PROCEDURE HA_spPaymentDetail_Set(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN SysID VARCHAR(20))
BEGIN
    SELECT d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName,
           IFNULL(IF(SysID = 'HAZ3', s.Allowance, s.RemainAmt), 0) AS PayAmt, d.BankFee, d.BankObjID,
           IFNULL(o.ObjectName1, '') AS BankObjName,
           IFNULL((SELECT b.AcctNo FROM HR_tblEmpBank b WHERE b.EmpRowID = d.EmpRowID AND b.BankObjID = d.BankObjID ORDER BY b.Date1 DESC LIMIT 1), '') AS BankNo, d.Remark
      FROM HA_tblPaymentDetail d
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.BankObjID
      LEFT JOIN HS_tblSalary s ON s.EmpRowID = d.EmpRowID AND s.PeriodID = PeriodID
     WHERE d.MRowID = '' AND d.SessionID = IFNULL(SessionID, '')
     ORDER BY d.RowID;
    DELETE d FROM HA_tblPaymentDetail d WHERE d.MRowID = '' AND d.SessionID = IFNULL(SessionID, '');
END //

DELIMITER ;

-- Interest on overdue debt documents (DM_frmInterest, DM_clsInterest): a run (DM_tblInterest) of one branch and debt account over
-- Date1..Date2, and its lines (DM_tblInterestDetail), one a document: the balance due, the days overdue in the run, the rate and the
-- interest (balance x rate % a month x days / 30) with its tax. Lines are saved first under SessionID, then the run's save takes them.

CREATE TABLE DM_tblInterest (
    MRowID      VARCHAR(50)   NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)   NOT NULL DEFAULT '',
    DebtAcctID  VARCHAR(50)   NOT NULL DEFAULT '',
    Date1       DATE          NULL,
    Date2       DATE          NULL,
    DocumentDate DATE         AS (Date1) VIRTUAL, -- the run's date, as AP_spActionBarGet reads a document's (and DM_frmInterest gives its action bar)
    Memo1       VARCHAR(250)  NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)  NOT NULL DEFAULT '',
    EarlyRate   DECIMAL(18,4) NOT NULL DEFAULT 0,
    TaxRate     DECIMAL(18,4) NOT NULL DEFAULT 0,
    TaxAcctID   VARCHAR(50)   NOT NULL DEFAULT '',
    ExpAcctID   VARCHAR(50)   NOT NULL DEFAULT '',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    TransID     VARCHAR(10)   NOT NULL DEFAULT 'DMI',
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE DM_tblInterestDetail (
    iRowID    INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(50)   NOT NULL DEFAULT '',
    SessionID VARCHAR(50)   NOT NULL DEFAULT '',
    DebtID    VARCHAR(20)   NOT NULL DEFAULT '',
    Date1     DATE          NULL,
    Date2     DATE          NULL,
    DebtCalc  DECIMAL(18,4) NOT NULL DEFAULT 0,
    InterDay  INT           NOT NULL DEFAULT 0,
    InterRate DECIMAL(18,4) NOT NULL DEFAULT 0,
    InterAmt  DECIMAL(18,4) NOT NULL DEFAULT 0,
    TaxAmt    DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID),
    KEY (SessionID)
);

DELIMITER //

CREATE PROCEDURE DM_spInterest_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @DM_sql = CONCAT('SELECT R.* FROM (SELECT i.*, DATE_FORMAT(i.Date2, ''%Y/%m'') AS PeriodID, ',
        '(SELECT IFNULL(SUM(d.InterAmt), 0) FROM DM_tblInterestDetail d WHERE d.MRowID = i.MRowID) AS InterAmt FROM DM_tblInterest i) R ',
        IFNULL(`Where`, ''), ' ORDER BY R.Date2, R.DebtAcctID');
    PREPARE DM_stmt FROM @DM_sql;
    EXECUTE DM_stmt;
    DEALLOCATE PREPARE DM_stmt;
END //

-- Another run of the same branch and account whose dates overlap.
CREATE PROCEDURE DM_spInterest_Chk(IN MRowID VARCHAR(50), IN DebtAcctID VARCHAR(50), IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE)
BEGIN
    SELECT i.MRowID FROM DM_tblInterest i
     WHERE i.MRowID <> IFNULL(MRowID, '') AND i.DebtAcctID = DebtAcctID AND i.BranchID = BranchID AND i.Date1 <= Date2 AND i.Date2 >= Date1;
END //

CREATE PROCEDURE DM_spInterest_Save(IN MRowID VARCHAR(50), IN BranchID VARCHAR(10), IN DebtAcctID VARCHAR(50), IN Date1 DATE, IN Date2 DATE,
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN EarlyRate DECIMAL(18,4), IN TaxRate DECIMAL(18,4), IN TaxAcctID VARCHAR(50),
    IN ExpAcctID VARCHAR(50), IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(50))
BEGIN
    DECLARE vID VARCHAR(50) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM DM_tblInterest x WHERE x.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO DM_tblInterest (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE DM_tblInterest i
       SET i.BranchID = IFNULL(BranchID, ''), i.DebtAcctID = IFNULL(DebtAcctID, ''), i.Date1 = Date1, i.Date2 = Date2,
           i.Memo1 = IFNULL(Memo1, ''), i.Memo2 = IFNULL(Memo2, ''), i.EarlyRate = IFNULL(EarlyRate, 0), i.TaxRate = IFNULL(TaxRate, 0),
           i.TaxAcctID = IFNULL(TaxAcctID, ''), i.ExpAcctID = IFNULL(ExpAcctID, ''), i.iApp = IFNULL(iApp, 3)
     WHERE i.MRowID = vID;
    IF EXISTS (SELECT 1 FROM DM_tblInterestDetail d WHERE d.SessionID = SessionID AND d.MRowID = '') THEN
        DELETE d FROM DM_tblInterestDetail d WHERE d.MRowID = vID;
        UPDATE DM_tblInterestDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    END IF;
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE DM_spInterest_Del(IN MenuID VARCHAR(20), IN MRowID VARCHAR(50))
BEGIN
    DELETE d FROM DM_tblInterestDetail d WHERE d.MRowID = MRowID;
    DELETE i FROM DM_tblInterest i WHERE i.MRowID = MRowID;
END //

-- The overdue documents of the account: each one's balance at Date2 from the journal, the days it is overdue within Date1..Date2.
CREATE PROCEDURE DM_spInterest_Calc(IN BranchID VARCHAR(10), IN DebtAcctID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN EarlyRate DECIMAL(18,4),
    IN TaxRate DECIMAL(18,4))
BEGIN
    SELECT q.DebtID, q.RefID, q.RefDate, q.DueDate, q.DebtObjID, q.ObjectName1, q.Date1, q.Date2, q.DebtCalc,
           DATEDIFF(q.Date2, q.Date1) + 1 AS InterDay, IFNULL(EarlyRate, 0) AS InterRate,
           ROUND(q.DebtCalc * IFNULL(EarlyRate, 0) / 100 * (DATEDIFF(q.Date2, q.Date1) + 1) / 30, 0) AS InterAmt,
           ROUND(ROUND(q.DebtCalc * IFNULL(EarlyRate, 0) / 100 * (DATEDIFF(q.Date2, q.Date1) + 1) / 30, 0) * IFNULL(TaxRate, 0) / 100, 0) AS TaxAmt,
           ROUND(q.DebtCalc * IFNULL(EarlyRate, 0) / 100 * (DATEDIFF(q.Date2, q.Date1) + 1) / 30, 0)
             - ROUND(ROUND(q.DebtCalc * IFNULL(EarlyRate, 0) / 100 * (DATEDIFF(q.Date2, q.Date1) + 1) / 30, 0) * IFNULL(TaxRate, 0) / 100, 0) AS IncomeAmt,
           q.InvRemark AS Remark1, '' AS Remark2
      FROM (SELECT l.DebtID, l.RefID, l.RefDate, l.DueDate, l.DebtObjID, IFNULL(o.ObjectName1, '') AS ObjectName1, l.InvRemark,
                   GREATEST(Date1, DATE_ADD(IFNULL(l.DueDate, l.DebtDate), INTERVAL 1 DAY)) AS Date1, Date2 AS Date2,
                   ABS(SUM(d.Debit - d.Credit)) AS DebtCalc
              FROM DM_tblDebtList l
              JOIN GA_tblEntryDetail d ON d.DebtID = l.DebtID AND d.SessionID = '' AND d.MRowID <> ''
              JOIN GA_tblEntry e ON e.MRowID = d.MRowID AND e.DocumentDate <= Date2
              LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID
             WHERE l.DebtAcctID = DebtAcctID AND (IFNULL(BranchID, '') IN ('', '%') OR l.BranchID = BranchID)
               AND IFNULL(l.DueDate, l.DebtDate) < Date2
             GROUP BY l.DebtID, l.RefID, l.RefDate, l.DueDate, l.DebtDate, l.DebtObjID, o.ObjectName1, l.InvRemark
            HAVING SUM(d.Debit - d.Credit) <> 0) q
     ORDER BY q.DueDate, q.RefID;
END //

-- A run's lines (IsTemp 1: those saved under MRowID as a session).
CREATE PROCEDURE DM_spInterestDetail_Load(IN MRowID VARCHAR(50), IN IsTemp TINYINT)
BEGIN
    SELECT d.DebtID, l.RefID, l.RefDate, l.DueDate, l.DebtObjID, IFNULL(o.ObjectName1, '') AS ObjectName1, d.Date1, d.Date2, d.DebtCalc,
           d.InterDay, d.InterRate, d.InterAmt, d.TaxAmt, d.Remark1, d.Remark2
      FROM DM_tblInterestDetail d
      LEFT JOIN DM_tblDebtList l ON l.DebtID = d.DebtID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID
     WHERE (IFNULL(IsTemp, 0) = 0 AND d.MRowID = MRowID) OR (IsTemp = 1 AND d.SessionID = MRowID AND d.MRowID = '')
     ORDER BY d.iRowID;
END //

CREATE PROCEDURE DM_spInterestDetail_Save(IN SessionID VARCHAR(50), IN DebtID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DebtCalc DECIMAL(18,4),
    IN InterDay INT, IN InterRate DECIMAL(18,4), IN InterAmt DECIMAL(18,4), IN TaxAmt DECIMAL(18,4), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250))
BEGIN
    INSERT INTO DM_tblInterestDetail (SessionID, DebtID, Date1, Date2, DebtCalc, InterDay, InterRate, InterAmt, TaxAmt, Remark1, Remark2)
    VALUES (SessionID, DebtID, Date1, Date2, IFNULL(DebtCalc, 0), IFNULL(InterDay, 0), IFNULL(InterRate, 0), IFNULL(InterAmt, 0),
            IFNULL(TaxAmt, 0), IFNULL(Remark1, ''), IFNULL(Remark2, ''));
END //

-- The print of the runs picked under SessionID (CZ_tblSelectedList, AP.Func.ListPrt): each run with its lines, as
-- z<OutputName>_DM_prtInterest for DMI's template (rows/DM_Print.sql).
CREATE PROCEDURE DM_prtInterest(IN SessionID VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    SET @DM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_DM_prtInterest'), '`', '``'), '`');
    SET @DM_sql = CONCAT('DROP TABLE IF EXISTS ', @DM_tbl);
    PREPARE DM_stmt FROM @DM_sql; EXECUTE DM_stmt; DEALLOCATE PREPARE DM_stmt;
    SET @DM_sql = CONCAT('CREATE TABLE ', @DM_tbl, ' AS SELECT i.MRowID, i.BranchID, i.DebtAcctID, IFNULL(a.AccountName1, '''') AS DebtAcctName, ',
        'i.Date1 AS RunDate1, i.Date2 AS RunDate2, i.Memo1, i.EarlyRate, i.TaxRate, d.iRowID, d.DebtID, IFNULL(l.RefID, '''') AS RefID, l.DueDate, ',
        'IFNULL(l.DebtObjID, '''') AS DebtObjID, IFNULL(o.ObjectName1, '''') AS ObjectName1, d.Date1, d.Date2, d.DebtCalc, d.InterDay, d.InterRate, ',
        'd.InterAmt, d.TaxAmt, d.InterAmt - d.TaxAmt AS IncomeAmt, d.Remark1 ',
        'FROM DM_tblInterest i JOIN CZ_tblSelectedList s ON s.SessionID = ? AND s.MRowID = i.MRowID ',
        'JOIN DM_tblInterestDetail d ON d.MRowID = i.MRowID LEFT JOIN DM_tblDebtList l ON l.DebtID = d.DebtID ',
        'LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID LEFT JOIN CL_tblAccountList a ON a.AccountID = i.DebtAcctID');
    SET @DM_session = IFNULL(SessionID, '');
    PREPARE DM_stmt FROM @DM_sql; EXECUTE DM_stmt USING @DM_session; DEALLOCATE PREPARE DM_stmt;
END //

DELIMITER ;

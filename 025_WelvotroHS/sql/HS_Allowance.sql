-- HS allowance entries (HS_clsAllowance, HSA/HSG): a batch per branch, period and allowance kind (HR_tblAllowance), with the amount
-- of each employee (MenuID: HSA the allowances, HSG those given as goods, HS_tblAllowanceGift). The allowance calculation (HAZ3/HS92) totals the chosen kinds into the salary results; HA64/HS41 lists them.

CREATE TABLE HS_tblAllowance (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    AllowanceID VARCHAR(20)  NOT NULL DEFAULT '',
    MenuID      VARCHAR(10)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HS_tblAllowanceDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    Amount    DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    RefRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    KEY (MRowID, SessionID)
);

DELIMITER //

-- The kinds picked on the dialog (CZ_tblSelectedList under SessionID, EntryID the kind): each employee's amounts of those kinds
-- in the period become his Allowance in the salary results (a row is added for one with none yet): AllowanceM those of the kinds fixed
-- by the month (CalcID C03), AllowanceP the others.
CREATE PROCEDURE HS_spAllowanceA_Run(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN IsAudit BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO HS_tblSalary (PeriodID, EmpRowID, Allowance, AllowanceM, AllowanceP)
    SELECT PeriodID, d.EmpRowID, SUM(d.Amount), SUM(IF(k.CalcID = 'C03', d.Amount, 0)), SUM(IF(k.CalcID = 'C03', 0, d.Amount))
      FROM HS_tblAllowance a
      JOIN HS_tblAllowanceDetail d ON d.MRowID = a.MRowID AND d.SessionID = ''
      LEFT JOIN HR_tblAllowance k ON k.AllowanceID = a.AllowanceID
     WHERE a.PeriodID = PeriodID AND a.AllowanceID IN (SELECT c.EntryID FROM CZ_tblSelectedList c WHERE c.SessionID = SessionID)
     GROUP BY d.EmpRowID
    ON DUPLICATE KEY UPDATE Allowance = VALUES(Allowance), AllowanceM = VALUES(AllowanceM), AllowanceP = VALUES(AllowanceP);
END //

-- HA64/HS41: each employee's allowance amounts of the periods between the dates (AllowanceID: one kind, or all), the taxable
-- part being what is above the kind's tax-free amount (AmtCalcPit, none when 0); written as z<OutputName>_HS_tmpAllowanceA2.
CREATE PROCEDURE HS_rptAllowanceA(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(20),
    IN AllowanceID VARCHAR(20), IN IsAudit BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spEmpList_OnDate(Date2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.BranchID3 AS BranchID, e.DepartID3 AS DepartID, e.DepartName, e.EmpID, e.EmpName, a.PeriodID, p.Date2 AS Workdate,
           a.AllowanceID, IFNULL(k.AllowanceName1, '') AS AllowanceName1, d.Amount AS AllowanceAmt,
           IF(IFNULL(k.AmtCalcPit, 0) > 0, GREATEST(d.Amount - k.AmtCalcPit, 0), d.Amount) AS AllowancePIT, d.Remark1
      FROM HS_tblAllowance a
      JOIN AD_tblPeriodList p ON p.PeriodID = a.PeriodID
      JOIN HS_tblAllowanceDetail d ON d.MRowID = a.MRowID AND d.SessionID = ''
      JOIN HR_tmpEmp e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN HR_tblAllowance k ON k.AllowanceID = a.AllowanceID
     WHERE p.Date2 >= Date1 AND p.Date1 <= Date2 AND WM_fnIn(SessionID, 'HRA', a.AllowanceID, AllowanceID)
       AND HR_fnEmpIn(SessionID, e.BranchID3, e.DepartID3, e.EmpID, DepartID, EmpID)
     ORDER BY e.DepartID3, e.EmpID, a.AllowanceID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HS_tmpAllowanceA2', IsReturn);
END //

DELIMITER ;

-- The goods given in place of an allowance (HSG): lines of a batch (SessionID '') and lines staged under a session until it is saved.
CREATE TABLE HS_tblAllowanceGift (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    GiftName  VARCHAR(100)  NOT NULL DEFAULT '',
    GiftUM    VARCHAR(15)   NOT NULL DEFAULT '',
    GiftQty   DECIMAL(18,2) NOT NULL DEFAULT 0,
    GiftPrice DECIMAL(18,2) NOT NULL DEFAULT 0,
    GiftAmt   DECIMAL(18,2) NOT NULL DEFAULT 0,
    KEY (MRowID, SessionID)
);

DELIMITER //

-- The batches the user may see; the find bar's Where uses H (the batch, MenuID HSA or HSG) and A (the user's right on the menu).
CREATE PROCEDURE HS_spAllowance_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HS_sql = CONCAT('SELECT H.* FROM (SELECT a.MRowID, a.BranchID, a.PeriodID, a.AllowanceID, IFNULL(k.AllowanceName1, '''') AS AllowanceName1, ',
        'a.MenuID, a.Memo1, a.Memo2, a.CreatorID, a.CreatedDate, ',
        '(SELECT COUNT(*) FROM HS_tblAllowanceDetail d WHERE d.MRowID = a.MRowID AND d.SessionID = '''') AS EmpCount, ',
        '(SELECT IFNULL(SUM(d.Amount), 0) FROM HS_tblAllowanceDetail d WHERE d.MRowID = a.MRowID AND d.SessionID = '''') AS Amount ',
        'FROM HS_tblAllowance a LEFT JOIN HR_tblAllowance k ON k.AllowanceID = a.AllowanceID) H ',
        'LEFT JOIN AD_tblMenuAllow A ON A.UserID = ? AND A.MenuID = ? AND A.BranchID = H.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY H.PeriodID, H.BranchID, H.CreatedDate');
    PREPARE HS_stmt FROM @HS_sql;
    EXECUTE HS_stmt USING UserID, MenuID;
    DEALLOCATE PREPARE HS_stmt;
END //

-- Saves the header (a new one gets its key) and puts the lines and goods staged under SessionID in place of the old ones.
CREATE PROCEDURE HS_spAllowance_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10), IN AllowanceID VARCHAR(20),
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HS_tblAllowance a WHERE a.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HS_tblAllowance (MRowID, MenuID, CreatorID) VALUES (vID, IFNULL(MenuID, ''), IFNULL(CreatorID, ''));
    END IF;
    UPDATE HS_tblAllowance a
       SET a.BranchID = IFNULL(BranchID, ''), a.PeriodID = IFNULL(PeriodID, ''), a.AllowanceID = IFNULL(AllowanceID, ''),
           a.Memo1 = IFNULL(Memo1, ''), a.Memo2 = IFNULL(Memo2, '')
     WHERE a.MRowID = vID;
    DELETE d FROM HS_tblAllowanceDetail d WHERE d.MRowID = vID AND d.SessionID = '';
    UPDATE HS_tblAllowanceDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    DELETE g FROM HS_tblAllowanceGift g WHERE g.MRowID = vID AND g.SessionID = '';
    UPDATE HS_tblAllowanceGift g SET g.MRowID = vID, g.SessionID = '' WHERE g.SessionID = SessionID AND g.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HS_spAllowance_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HS_tblAllowanceDetail d WHERE d.MRowID = MRowID;
    DELETE g FROM HS_tblAllowanceGift g WHERE g.MRowID = MRowID;
    DELETE a FROM HS_tblAllowance a WHERE a.MRowID = MRowID;
END //

CREATE PROCEDURE HS_spAllowanceDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.Amount, d.Remark1, d.Remark2, d.RefRowID
      FROM HS_tblAllowanceDetail d
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE d.MRowID = IFNULL(MRowID, '') AND d.SessionID = ''
     ORDER BY e.EmpID;
END //

-- One line of the grid, staged under SessionID (DetailSave sends every line that remains).
CREATE PROCEDURE HS_spAllowanceDetail_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN Amount DECIMAL(18,2), IN Remark1 VARCHAR(250),
    IN Remark2 VARCHAR(250), IN RefRowID VARCHAR(20))
BEGIN
    INSERT INTO HS_tblAllowanceDetail (MRowID, SessionID, EmpRowID, Amount, Remark1, Remark2, RefRowID)
    VALUES ('', IFNULL(SessionID, ''), IFNULL(EmpRowID, ''), IFNULL(Amount, 0), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(RefRowID, ''));
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_HS_tmpAllowance (EmpID, Amount, Remark1, Remark2).
CREATE PROCEDURE HS_spAllowanceDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HS_sql = CONCAT('SELECT IFNULL(e.EmpRowID, '''') AS EmpRowID, s.EmpID, IFNULL(e.EmpName, '''') AS EmpName, s.Amount, s.Remark1, s.Remark2, ',
                         ''''' AS RefRowID FROM `', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_HS_tmpAllowance'), '`', '``'), '` s ',
                         'LEFT JOIN HR_tblEmpList e ON e.EmpID = s.EmpID');
    PREPARE HS_stmt FROM @HS_sql;
    EXECUTE HS_stmt;
    DEALLOCATE PREPARE HS_stmt;
END //

-- A line for each employee of the branch working in the period, at the kind's fixed amount (AmtTitular).
CREATE PROCEDURE HS_spAllowanceDetail_Get(IN AllowanceID VARCHAR(20), IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10))
BEGIN
    DECLARE vDate1 DATE DEFAULT CURDATE();
    DECLARE vDate2 DATE DEFAULT CURDATE();
    DECLARE vAmt DECIMAL(18,2) DEFAULT 0;
    SELECT p.Date1, p.Date2 INTO vDate1, vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    SELECT k.AmtTitular INTO vAmt FROM HR_tblAllowance k WHERE k.AllowanceID = AllowanceID;
    CALL HR_spEmpList_OnDate(vDate2);
    SELECT e.EmpRowID, e.EmpID, e.EmpName, vAmt AS Amount, '' AS Remark1, '' AS Remark2, '' AS RefRowID
      FROM HR_tmpEmp e
     WHERE e.BranchID3 = IFNULL(BranchID, '') AND IFNULL(e.EnterDate, vDate1) <= vDate2
       AND NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit q WHERE q.EmpRowID = e.EmpRowID AND q.iPause = 0 AND q.Date1 < vDate1)
     ORDER BY e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

-- A line for each child (a dependant born within Month1..Month2 months before Date2) of the branch's employees, at Amount each.
CREATE PROCEDURE HS_spAllowanceDetail_Family(IN BranchID VARCHAR(10), IN Date2 DATE, IN Month1 INT, IN Month2 INT, IN Amount DECIMAL(18,2))
BEGIN
    CALL HR_spEmpList_OnDate(Date2);
    SELECT e.EmpRowID, e.EmpID, e.EmpName, IFNULL(Amount, 0) AS Amount, f.FullName AS Remark1, DATE_FORMAT(f.BirthDay, '%d/%m/%Y') AS Remark2,
           f.RowID AS RefRowID
      FROM HR_tblEmpFamily f
      JOIN HR_tmpEmp e ON e.EmpRowID = f.EmpRowID
     WHERE e.BranchID3 = IFNULL(BranchID, '') AND e.IsQuited = 0 AND f.BirthDay IS NOT NULL
       AND TIMESTAMPDIFF(MONTH, f.BirthDay, Date2) BETWEEN IFNULL(Month1, 0) AND IFNULL(Month2, 0)
     ORDER BY e.EmpID, f.BirthDay;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

CREATE PROCEDURE HS_spAllowanceGift_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT g.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, g.GiftName, g.GiftUM, g.GiftQty, g.GiftPrice, g.GiftAmt
      FROM HS_tblAllowanceGift g
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = g.EmpRowID
     WHERE g.MRowID = IFNULL(MRowID, '') AND g.SessionID = ''
     ORDER BY e.EmpID, g.RowID;
END //

-- The goods proposed for the lines staged under SessionID: one of the kind's name a line, priced at the line's amount.
CREATE PROCEDURE HS_spAllowanceGift_Calc(IN SessionID VARCHAR(20), IN AllowanceID VARCHAR(20))
BEGIN
    SELECT d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, IFNULL(k.AllowanceName1, '') AS GiftName, '' AS GiftUM,
           1.00 AS GiftQty, d.Amount AS GiftPrice, d.Amount AS GiftAmt
      FROM HS_tblAllowanceDetail d
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN HR_tblAllowance k ON k.AllowanceID = AllowanceID
     WHERE d.SessionID = SessionID AND d.MRowID = '' AND d.Amount <> 0
     ORDER BY e.EmpID;
END //

CREATE PROCEDURE HS_spAllowanceGift_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN GiftName VARCHAR(100), IN GiftUM VARCHAR(15),
    IN GiftQty DECIMAL(18,2), IN GiftPrice DECIMAL(18,2), IN GiftAmt DECIMAL(18,2))
BEGIN
    INSERT INTO HS_tblAllowanceGift (MRowID, SessionID, EmpRowID, GiftName, GiftUM, GiftQty, GiftPrice, GiftAmt)
    VALUES ('', IFNULL(SessionID, ''), IFNULL(EmpRowID, ''), IFNULL(GiftName, ''), IFNULL(GiftUM, ''), IFNULL(GiftQty, 0), IFNULL(GiftPrice, 0),
            IFNULL(GiftAmt, 0));
END //

-- The employees whose goods staged under SessionID are not worth their allowance (within 1,000).
CREATE PROCEDURE HS_spAllowanceGift_Check(IN SessionID VARCHAR(20))
BEGIN
    SELECT t.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, SUM(t.Amount) AS Amount, SUM(t.GiftAmt) AS GiftAmt,
           SUM(t.Amount) - SUM(t.GiftAmt) AS DiffAmt
      FROM (SELECT d.EmpRowID, d.Amount, 0 AS GiftAmt FROM HS_tblAllowanceDetail d WHERE d.SessionID = SessionID AND d.MRowID = ''
            UNION ALL
            SELECT g.EmpRowID, 0, g.GiftAmt FROM HS_tblAllowanceGift g WHERE g.SessionID = SessionID AND g.MRowID = '') t
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = t.EmpRowID
     GROUP BY t.EmpRowID, e.EmpID, e.EmpName
    HAVING ABS(SUM(t.Amount) - SUM(t.GiftAmt)) > 1000
     ORDER BY e.EmpID;
END //

-- The printed batches: the picked ones (CZ_tblSelectedList under SessionID, Func.ListPrt) with their lines, as z<OutputName>_HS_prtAllowance.
CREATE PROCEDURE HS_prtAllowance(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT a.MRowID, a.BranchID, a.PeriodID, a.AllowanceID, IFNULL(k.AllowanceName1, '') AS AllowanceName1, a.Memo1, a.Memo2,
           IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.Amount, d.Remark1, d.Remark2
      FROM HS_tblAllowance a
      JOIN HS_tblAllowanceDetail d ON d.MRowID = a.MRowID AND d.SessionID = ''
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN HR_tblAllowance k ON k.AllowanceID = a.AllowanceID
     WHERE a.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID)
     ORDER BY a.MRowID, e.EmpID;
    CALL HR_spOutput(OutputName, 'HS_prtAllowance', FALSE);
END //

DELIMITER ;

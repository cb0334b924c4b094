-- Allocation rules (GA_frmAllocate, GAS) and their run (GA_frmAlloCalc, GAR): a rule takes the movement of a source account (with its
-- project, cost centre and cost item when given; of its own branch when IsBranch) and shares it out over its lines by their ratios.

CREATE TABLE GA_tblAllocate (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    ValueID     VARCHAR(10)      NOT NULL DEFAULT 'PS3',
    AcctID      VARCHAR(50)      NOT NULL DEFAULT '',
    ProjID      VARCHAR(50)      NOT NULL DEFAULT '',
    JobID       VARCHAR(50)      NOT NULL DEFAULT '',
    CostID      VARCHAR(50)      NOT NULL DEFAULT '',
    Memo1       VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)     NOT NULL DEFAULT '',
    iData       TINYINT UNSIGNED NOT NULL DEFAULT 1,
    IsBranch    BOOLEAN          NOT NULL DEFAULT 1,
    IsLocked    BOOLEAN          NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- A rule's lines (SessionID '') or the lines a save stages under its SessionID (MRowID '').
CREATE TABLE GA_tblAllocateDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    AcctID    VARCHAR(50)   NOT NULL DEFAULT '',
    ProjID    VARCHAR(50)   NOT NULL DEFAULT '',
    JobID     VARCHAR(50)   NOT NULL DEFAULT '',
    CostID    VARCHAR(50)   NOT NULL DEFAULT '',
    Ratio     DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (MRowID),
    KEY (SessionID)
);

DELIMITER //

-- The rules Where (alias G) selects, with their account's name.
CREATE PROCEDURE GA_spAllocate_Find(IN UserID VARCHAR(20), IN `Where` TEXT)
BEGIN
    SET @GA_sql = CONCAT('SELECT G.* FROM (SELECT r.MRowID, r.BranchID, r.ValueID, r.AcctID, IFNULL(a.AccountName1, '''') AS AcctName1, ',
        'r.ProjID, r.JobID, r.CostID, r.Memo1, r.Memo2, r.iData, r.IsBranch, r.IsLocked, r.CreatorID, r.CreatedDate ',
        'FROM GA_tblAllocate r LEFT JOIN CL_tblAccountList a ON a.AccountID = r.AcctID) G ', IFNULL(`Where`, ''), ' ORDER BY G.BranchID, G.AcctID');
    PREPARE GA_stmt FROM @GA_sql;
    EXECUTE GA_stmt;
    DEALLOCATE PREPARE GA_stmt;
END //

-- Saves a rule (a new one gets its key) and puts the lines staged under SessionID in place of its old ones.
CREATE PROCEDURE GA_spAllocate_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN ValueID VARCHAR(10), IN AcctID VARCHAR(50),
    IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN iData TINYINT,
    IN IsBranch BOOLEAN, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM GA_tblAllocate r WHERE r.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO GA_tblAllocate (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE GA_tblAllocate r
       SET r.BranchID = IFNULL(BranchID, ''), r.ValueID = IFNULL(ValueID, 'PS3'), r.AcctID = IFNULL(AcctID, ''), r.ProjID = IFNULL(ProjID, ''),
           r.JobID = IFNULL(JobID, ''), r.CostID = IFNULL(CostID, ''), r.Memo1 = IFNULL(Memo1, ''), r.Memo2 = IFNULL(Memo2, ''),
           r.iData = IFNULL(iData, 1), r.IsBranch = IFNULL(IsBranch, 1), r.IsLocked = IFNULL(IsLocked, 0)
     WHERE r.MRowID = vID;
    DELETE d FROM GA_tblAllocateDetail d WHERE d.MRowID = vID AND d.SessionID = '';
    UPDATE GA_tblAllocateDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE GA_spAllocate_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE d FROM GA_tblAllocateDetail d WHERE d.MRowID = MRowID;
    DELETE r FROM GA_tblAllocate r WHERE r.MRowID = MRowID;
END //

-- The lines of a rule (an unsaved one has none).
CREATE PROCEDURE GA_spAllocateDetail_Load(IN MRowID VARCHAR(20))
BEGIN
    SELECT d.AcctID, IFNULL(a.AccountName1, '') AS AcctName1, d.ProjID, d.JobID, d.CostID, d.Ratio
      FROM GA_tblAllocateDetail d LEFT JOIN CL_tblAccountList a ON a.AccountID = d.AcctID
     WHERE d.MRowID = IFNULL(MRowID, '') AND d.MRowID <> '' AND d.SessionID = ''
     ORDER BY d.RowID;
END //

-- Stages one line of a save under SessionID.
CREATE PROCEDURE GA_spAllocateDetail_Save(IN SessionID VARCHAR(20), IN AcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50),
    IN CostID VARCHAR(50), IN Ratio DECIMAL(18,4))
BEGIN
    INSERT INTO GA_tblAllocateDetail (MRowID, SessionID, AcctID, ProjID, JobID, CostID, Ratio)
    VALUES ('', SessionID, IFNULL(AcctID, ''), IFNULL(ProjID, ''), IFNULL(JobID, ''), IFNULL(CostID, ''), IFNULL(Ratio, 0));
END //

-- Runs rule AlloID on Date1..Date2: the source's movement (ValueID PS1 debits, PS2 credits taken as negative debits, else debits less credits) is shared out
-- over the rule's lines by ratio (the last line takes the rounding) and taken off the source in one GJ entry numbered EntryID and
-- dated Date2; the entry the rule made before in these dates is replaced.
CREATE PROCEDURE GA_spAlloCalc_Run(IN AlloID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN EntryID VARCHAR(50), IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vAmt DECIMAL(18,4);
    DECLARE vID VARCHAR(20) DEFAULT LEFT(REPLACE(UUID(), '-', ''), 20);
    DELETE d FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
     WHERE e.SysID = AlloID AND e.TransID = 'GJ' AND e.DocumentDate BETWEEN Date1 AND Date2;
    DELETE e FROM GA_tblEntry e WHERE e.SysID = AlloID AND e.TransID = 'GJ' AND e.DocumentDate BETWEEN Date1 AND Date2;
    SELECT IFNULL(SUM(CASE r.ValueID WHEN 'PS1' THEN d.Debit WHEN 'PS2' THEN -d.Credit ELSE d.Debit - d.Credit END), 0) INTO vAmt
      FROM GA_tblAllocate r
      JOIN GA_tblEntryDetail d ON d.AccountID = r.AcctID AND d.SessionID = '' AND (r.ProjID = '' OR d.ProjID = r.ProjID)
           AND (r.JobID = '' OR d.JobID = r.JobID) AND (r.CostID = '' OR d.CostID = r.CostID)
      JOIN GA_tblEntry e ON e.MRowID = d.MRowID AND e.DocumentDate BETWEEN Date1 AND Date2 AND (r.IsBranch = 0 OR e.BranchID = r.BranchID)
     WHERE r.MRowID = AlloID;
    IF vAmt <> 0 AND EXISTS (SELECT 1 FROM GA_tblAllocateDetail x WHERE x.MRowID = AlloID AND x.SessionID = '') THEN
        INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, Memo1, Memo2, BranchID, TransID, iData, SysID, CreatorID)
        SELECT vID, IFNULL(EntryID, ''), Date2, r.Memo1, r.Memo2, r.BranchID, 'GJ', r.iData, r.MRowID, IFNULL(CreatorID, '')
          FROM GA_tblAllocate r WHERE r.MRowID = AlloID;
        INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, ProjID, JobID, CostID, Remark1, iRow)
        SELECT CONCAT(LEFT(vID, 14), LPAD(t.n, 6, '0')), vID, t.AcctID, IF(t.Amt > 0, t.Amt, 0), IF(t.Amt < 0, -t.Amt, 0), t.ProjID, t.JobID,
               t.CostID, t.Memo1, t.n
          FROM (SELECT x.AcctID, x.ProjID, x.JobID, x.CostID, r.Memo1, ROW_NUMBER() OVER (ORDER BY x.RowID) AS n,
                       IF(ROW_NUMBER() OVER (ORDER BY x.RowID DESC) = 1,
                          vAmt - IFNULL(SUM(ROUND(vAmt * x.Ratio / 100, 0)) OVER (ORDER BY x.RowID ROWS BETWEEN UNBOUNDED PRECEDING AND 1 PRECEDING), 0),
                          ROUND(vAmt * x.Ratio / 100, 0)) AS Amt
                  FROM GA_tblAllocateDetail x JOIN GA_tblAllocate r ON r.MRowID = x.MRowID
                 WHERE x.MRowID = AlloID AND x.SessionID = ''
                UNION ALL
                SELECT r.AcctID, r.ProjID, r.JobID, r.CostID, r.Memo1, 100000, -vAmt FROM GA_tblAllocate r WHERE r.MRowID = AlloID) t;
    END IF;
END //

DELIMITER ;

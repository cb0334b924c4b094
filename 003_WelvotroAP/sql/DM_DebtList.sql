-- Debt documents (AP_frmDebtAdd, DM_clsDebtList) and their balances (AP_clsDebtBal): a balance is the sum of the journal lines
-- (GA_tblEntryDetail) that carry the document's DebtID, debit positive, as DM_spDebtBal_Calc1/Calc2 store it in DM_tblDebtBal; a VND
-- line counts its VND amount in both columns, whatever original amount it carries (the journal screens leave it 0, posting writes it).
-- MRowID (the DebtID), Memo1 (the remark) and iApp are what the entry map's readers (AP_tblEntryMap 'DM') read of a document table.

CREATE TABLE DM_tblDebtList (
    DebtID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    RefID       VARCHAR(50)      NOT NULL DEFAULT '',
    RefDate     DATE             NULL,
    DebtDate    DATE             NULL,
    DebtAcctID  VARCHAR(50)      NOT NULL DEFAULT '',
    DealObjID   VARCHAR(50)      NOT NULL DEFAULT '',
    DebtObjID   VARCHAR(50)      NOT NULL DEFAULT '',
    StaffID     VARCHAR(50)      NOT NULL DEFAULT '',
    CreditID    VARCHAR(50)      NOT NULL DEFAULT '',
    OrglID      VARCHAR(10)      NOT NULL DEFAULT 'VND',
    OrglRate    DECIMAL(18,4)    NOT NULL DEFAULT 1,
    TransID     VARCHAR(10)      NOT NULL DEFAULT 'DM',
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    ProjID      VARCHAR(50)      NOT NULL DEFAULT '',
    DisDate     DATE             NULL,
    DueDate     DATE             NULL,
    DisPer      DECIMAL(18,4)    NOT NULL DEFAULT 0,
    InvForm     VARCHAR(20)      NOT NULL DEFAULT '',
    InvSeri     VARCHAR(20)      NOT NULL DEFAULT '',
    InvNo       VARCHAR(250)     NOT NULL DEFAULT '',
    InvDate     DATE             NULL,
    InvRemark   VARCHAR(250)     NOT NULL DEFAULT '',
    iData       TINYINT UNSIGNED NOT NULL DEFAULT 1,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    MRowID      VARCHAR(20)      AS (DebtID) VIRTUAL,
    Memo1       VARCHAR(250)     AS (InvRemark) VIRTUAL,
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (RefID),
    KEY (DebtObjID)
);

CREATE TABLE DM_tblDebtBal (
    DebtID  VARCHAR(20)   NOT NULL PRIMARY KEY,
    BaseBal DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglBal DECIMAL(18,4) NOT NULL DEFAULT 0
);

DELIMITER //

-- The documents that Where (alias R: a document with its period and object name) selects (DM_clsDebtList.ListLoad, AP_frmDebtGet).
CREATE PROCEDURE DM_spDebtList_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @DM_sql = CONCAT('SELECT R.* FROM (SELECT l.*, DATE_FORMAT(l.DebtDate, ''%Y/%m'') AS PeriodID, IFNULL(o.ObjectName1, '''') AS DebtObjName ',
        'FROM DM_tblDebtList l LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID) R ', IFNULL(`Where`, ''), ' ORDER BY R.DebtDate, R.RefID');
    PREPARE DM_stmt FROM @DM_sql;
    EXECUTE DM_stmt;
    DEALLOCATE PREPARE DM_stmt;
END //

-- iSave 2 adds a document (a new DebtID), 3 changes the one of DebtID; returns DebtID and IsReturn.
CREATE PROCEDURE DM_spDebtList_Save(IN DebtID VARCHAR(20), IN RefID VARCHAR(50), IN RefDate DATE, IN DebtDate DATE, IN DebtAcctID VARCHAR(50),
    IN DealObjID VARCHAR(50), IN DebtObjID VARCHAR(50), IN StaffID VARCHAR(50), IN CreditID VARCHAR(50), IN OrglID VARCHAR(10),
    IN OrglRate DECIMAL(18,4), IN TransID VARCHAR(10), IN BranchID VARCHAR(10), IN ProjID VARCHAR(50), IN DisDate DATE, IN DueDate DATE,
    IN DisPer DECIMAL(18,4), IN InvForm VARCHAR(20), IN InvSeri VARCHAR(20), IN InvNo VARCHAR(250), IN InvDate DATE,
    IN InvRemark VARCHAR(250), IN iData TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(DebtID, '');
    IF iSave = 2 OR vID = '' THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO DM_tblDebtList (DebtID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE DM_tblDebtList l
       SET l.RefID = IFNULL(RefID, ''), l.RefDate = RefDate, l.DebtDate = DebtDate, l.DebtAcctID = IFNULL(DebtAcctID, ''),
           l.DealObjID = IFNULL(DealObjID, ''), l.DebtObjID = IFNULL(DebtObjID, ''), l.StaffID = IFNULL(StaffID, ''),
           l.CreditID = IFNULL(CreditID, ''), l.OrglID = IFNULL(OrglID, 'VND'), l.OrglRate = IFNULL(OrglRate, 1),
           l.TransID = IFNULL(TransID, 'DM'), l.BranchID = IFNULL(BranchID, ''), l.ProjID = IFNULL(ProjID, ''), l.DisDate = DisDate,
           l.DueDate = DueDate, l.DisPer = IFNULL(DisPer, 0), l.InvForm = IFNULL(InvForm, ''), l.InvSeri = IFNULL(InvSeri, ''),
           l.InvNo = IFNULL(InvNo, ''), l.InvDate = InvDate, l.InvRemark = IFNULL(InvRemark, ''), l.iData = IFNULL(iData, 1)
     WHERE l.DebtID = vID;
    SELECT vID AS DebtID, TRUE AS IsReturn;
END //

-- The balances of the documents whose DebtID or number (RefID) is DebtID.
CREATE PROCEDURE DM_spDebtBal_Calc1(IN DebtID VARCHAR(50))
BEGIN
    REPLACE INTO DM_tblDebtBal (DebtID, BaseBal, OrglBal)
    SELECT l.DebtID, IFNULL(SUM(d.Debit - d.Credit), 0), IFNULL(SUM(IF(d.OrglID = 'VND', d.Debit - d.Credit, SIGN(d.Debit - d.Credit) * d.OrglAmt)), 0)
      FROM DM_tblDebtList l
      LEFT JOIN GA_tblEntryDetail d ON d.DebtID = l.DebtID AND d.SessionID = '' AND d.MRowID <> ''
     WHERE l.DebtID = DebtID OR l.RefID = DebtID
     GROUP BY l.DebtID;
END //

-- The balances of a branch's documents of one object and debt account ('' or '%': all).
CREATE PROCEDURE DM_spDebtBal_Calc2(IN BranchID VARCHAR(10), IN DebtObjID VARCHAR(50), IN DebtAcctID VARCHAR(50))
BEGIN
    REPLACE INTO DM_tblDebtBal (DebtID, BaseBal, OrglBal)
    SELECT l.DebtID, IFNULL(SUM(d.Debit - d.Credit), 0), IFNULL(SUM(IF(d.OrglID = 'VND', d.Debit - d.Credit, SIGN(d.Debit - d.Credit) * d.OrglAmt)), 0)
      FROM DM_tblDebtList l
      LEFT JOIN GA_tblEntryDetail d ON d.DebtID = l.DebtID AND d.SessionID = '' AND d.MRowID <> ''
     WHERE (IFNULL(BranchID, '') IN ('', '%') OR l.BranchID = BranchID)
       AND (IFNULL(DebtObjID, '') IN ('', '%') OR l.DebtObjID = DebtObjID)
       AND (IFNULL(DebtAcctID, '') IN ('', '%') OR l.DebtAcctID = DebtAcctID)
     GROUP BY l.DebtID;
END //

-- The documents of one object and debt account ('' or '%': all) with their last calculated balance; a settled one (journal lines
-- netting to zero) only with IsShowZero.
CREATE PROCEDURE DM_spDebtBal_Get(IN TransID VARCHAR(10), IN BranchID VARCHAR(10), IN iData TINYINT, IN DebtObjID VARCHAR(50),
    IN DebtAcctID VARCHAR(50), IN IsShowZero BOOLEAN)
BEGIN
    SELECT l.DebtID, l.RefID, l.RefDate, l.DebtDate, DATE_FORMAT(l.DebtDate, '%Y/%m') AS PeriodID, l.DebtAcctID,
           IFNULL(a.AccountName1, '') AS DebtAcctName, l.DealObjID, l.DebtObjID, IFNULL(o.ObjectName1, '') AS DebtObjName, l.StaffID,
           l.CreditID, l.OrglID, l.OrglRate, IFNULL(b.OrglBal, 0) AS OrglBal, IFNULL(b.BaseBal, 0) AS BaseBal, l.TransID, l.BranchID,
           l.iData, l.ProjID, l.DisDate, l.DueDate, l.DisPer, l.InvForm, l.InvSeri, l.InvNo, l.InvDate, l.InvRemark, l.CreatorID
      FROM DM_tblDebtList l
      LEFT JOIN DM_tblDebtBal b ON b.DebtID = l.DebtID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID
      LEFT JOIN CL_tblAccountList a ON a.AccountID = l.DebtAcctID
     WHERE (IFNULL(DebtObjID, '') IN ('', '%') OR l.DebtObjID = DebtObjID)
       AND (IFNULL(DebtAcctID, '') IN ('', '%') OR l.DebtAcctID = DebtAcctID)
       AND (IsShowZero OR IFNULL(b.BaseBal, 0) <> 0 OR IFNULL(b.OrglBal, 0) <> 0
            OR NOT EXISTS (SELECT 1 FROM GA_tblEntryDetail d WHERE d.DebtID = l.DebtID AND d.SessionID = '' AND d.MRowID <> ''))
     ORDER BY l.DebtDate, l.RefID;
END //

-- Makes the document of TransID numbered MRowID (or, with no number, every one dated Date1..Date2) a debt document of the same
-- number, object, date and branch; its table and columns are TransID's in AP_tblEntryMap.
CREATE PROCEDURE DM_spDebtList_Post(IN TransID VARCHAR(10), IN MRowID VARCHAR(50), IN Date1 DATE, IN Date2 DATE)
BEGIN
    DECLARE t VARCHAR(64); DECLARE k VARCHAR(64); DECLARE dt VARCHAR(64);
    SELECT m.TblName, m.IDName, m.DateName INTO t, k, dt FROM AP_tblEntryMap m WHERE m.TransID = TransID;
    IF t IS NOT NULL THEN
        SET @DM_t = TransID, @DM_id = IFNULL(MRowID, ''), @DM_d1 = Date1, @DM_d2 = Date2;
        SET @DM_sql = CONCAT('INSERT INTO DM_tblDebtList (DebtID, RefID, RefDate, DebtDate, DealObjID, DebtObjID, TransID, BranchID, ',
            'DisDate, DueDate, InvDate, InvRemark) SELECT e.MRowID, e.`', k, '`, e.`', dt, '`, e.`', dt, '`, e.ObjectID, e.ObjectID, ',
            'e.TransID, e.BranchID, e.`', dt, '`, e.`', dt, '`, e.`', dt, '`, e.Memo1 FROM `', t, '` e WHERE e.TransID = ? ',
            'AND ((? <> '''' AND e.`', k, '` = ?) OR (? = '''' AND e.`', dt, '` BETWEEN ? AND ?)) ',
            'AND NOT EXISTS (SELECT 1 FROM DM_tblDebtList l WHERE l.DebtID = e.MRowID)');
        PREPARE DM_stmt FROM @DM_sql;
        EXECUTE DM_stmt USING @DM_t, @DM_id, @DM_id, @DM_id, @DM_d1, @DM_d2;
        DEALLOCATE PREPARE DM_stmt;
    END IF;
END //

DELIMITER ;

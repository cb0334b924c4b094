-- Payment (DP) and collection (DR) requests (CB_clsRequire, CB_frmRequire): header, lines, lines staged by a save under its SessionID.

CREATE TABLE CB_tblRequire (
    MRowID       VARCHAR(20)      NOT NULL PRIMARY KEY,
    DocumentID   VARCHAR(50)      NOT NULL DEFAULT '',
    DocumentDate DATE             NULL,
    RequireDate  DATE             NULL,
    Memo1        VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2        VARCHAR(250)     NOT NULL DEFAULT '',
    ObjectID     VARCHAR(50)      NOT NULL DEFAULT '',
    BranchID     VARCHAR(10)      NOT NULL DEFAULT '',
    TransID      VARCHAR(10)      NOT NULL DEFAULT '',
    OrglID       VARCHAR(10)      NOT NULL DEFAULT 'VND',
    OrglRate     DECIMAL(18,4)    NOT NULL DEFAULT 1,
    PRTypeID     VARCHAR(50)      NOT NULL DEFAULT '',
    ProjID       VARCHAR(50)      NOT NULL DEFAULT '',
    Payer        VARCHAR(250)     NOT NULL DEFAULT '',
    OrglAmt      DECIMAL(18,4)    NOT NULL DEFAULT 0,
    BaseAmt      DECIMAL(18,4)    NOT NULL DEFAULT 0,
    DocAttach    VARCHAR(250)     NOT NULL DEFAULT '',
    BankRowID    VARCHAR(50)      NOT NULL DEFAULT '',
    iApp         TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed      TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID    VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate  DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (DocumentID)
);

CREATE TABLE CB_tblRequireDetail (
    RowID     VARCHAR(20)   NOT NULL,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    AccountID VARCHAR(50)   NOT NULL DEFAULT '',
    DebtObjID VARCHAR(50)   NOT NULL DEFAULT '',
    DebtID    VARCHAR(50)   NOT NULL DEFAULT '',
    OrglID    VARCHAR(10)   NOT NULL DEFAULT 'VND',
    OrglRate  DECIMAL(18,4) NOT NULL DEFAULT 1,
    OrglAmt1  DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmt1  DECIMAL(18,4) NOT NULL DEFAULT 0,
    VatID     VARCHAR(20)   NOT NULL DEFAULT '',
    OrglAmt2  DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmt2  DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmt   DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmt   DECIMAL(18,4) NOT NULL DEFAULT 0,
    ProjID    VARCHAR(50)   NOT NULL DEFAULT '',
    JobID     VARCHAR(50)   NOT NULL DEFAULT '',
    CostID    VARCHAR(50)   NOT NULL DEFAULT '',
    InvName   VARCHAR(250)  NOT NULL DEFAULT '',
    InvAddr   VARCHAR(250)  NOT NULL DEFAULT '',
    InvCode   VARCHAR(50)   NOT NULL DEFAULT '',
    InvSeri   VARCHAR(50)   NOT NULL DEFAULT '',
    InvNo     VARCHAR(50)   NOT NULL DEFAULT '',
    InvDate   DATE          NULL,
    InvRemark VARCHAR(250)  NOT NULL DEFAULT '',
    InvMode   VARCHAR(50)   NOT NULL DEFAULT '',
    IsImpInv  BOOLEAN       NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    PRIMARY KEY (RowID, SessionID),
    KEY (MRowID)
);

DELIMITER //

-- How far request MRowID is paid or collected (the list's ProcPer and bar prgProcPer; AP_tblEntryMap's ProgrFn for the approval's
-- withdraw rule): the percent of its amount that the vouchers taking it over (their lines carrying its PRMRowID) have paid or collected.
CREATE FUNCTION CB_fnRequireProgr(MRowID VARCHAR(20)) RETURNS DECIMAL(18,2)
    READS SQL DATA
BEGIN
    RETURN (SELECT IF(q.BaseAmt = 0, 0, ROUND(100 * IFNULL((SELECT SUM(d.Debit + d.Credit) FROM GA_tblEntryDetail d
                       WHERE d.PRMRowID = q.MRowID AND d.PRDRowID <> '' AND d.SessionID = ''), 0) / q.BaseAmt))
              FROM CB_tblRequire q WHERE q.MRowID = MRowID);
END //

-- A request's state as the list colours it, as SO's (SM_fnOrderColor): 0 closed, 2 awaiting approval (iApp below 3), and of the
-- approved ones by the date it is required 3 not yet due, 4 due today, 5 overdue; else 0.
CREATE FUNCTION CB_fnRequireColor(MRowID VARCHAR(20)) RETURNS TINYINT
    READS SQL DATA
BEGIN
    RETURN (SELECT AP_fnDueColor(q.iClosed, q.iApp, q.RequireDate) FROM CB_tblRequire q WHERE q.MRowID = MRowID);
END //

-- The list of one menu (DP or DR); the find bar's Where uses R (the request) and A (the user's right on the menu for its branch). ProcPer
-- is CB_fnRequireProgr, iColor CB_fnRequireColor.
CREATE PROCEDURE CB_spRequire_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @CB_sql = CONCAT('SELECT R.* FROM (SELECT q.MRowID, q.DocumentID, q.DocumentDate, q.RequireDate, ',
        'DATE_FORMAT(q.DocumentDate, ''%Y/%m'') AS PeriodID, q.Memo1, q.Memo2, q.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, ',
        'q.BranchID, q.TransID, q.OrglID, q.OrglRate, q.PRTypeID, IFNULL(t.PRTypeName1, '''') AS PRTypeName1, q.ProjID, q.Payer, ',
        'q.OrglAmt, q.BaseAmt, q.DocAttach, q.BankRowID, IFNULL(b.BankNo, '''') AS BankNo, IFNULL(b.BankName, '''') AS BankName, ',
        'q.iApp, q.iClosed, CB_fnRequireColor(q.MRowID) AS iColor, 0 AS Inherited, CB_fnRequireProgr(q.MRowID) AS ProcPer, ',
        'q.CreatorID, q.CreatedDate ',
        'FROM CB_tblRequire q LEFT JOIN CL_tblObjectList o ON o.ObjectID = q.ObjectID ',
        'LEFT JOIN CL_tblPRTypeList t ON t.PRTypeID = q.PRTypeID LEFT JOIN CL_tblObjectBank b ON b.MRowID = q.BankRowID) R ',
        'LEFT JOIN (SELECT a.BranchID AS aBranchID, a.iSPC FROM AD_tblMenuAllow a WHERE a.UserID = ? AND a.MenuID = ?) A ON A.aBranchID = R.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY R.DocumentDate, R.DocumentID');
    PREPARE CB_stmt FROM @CB_sql;
    EXECUTE CB_stmt USING UserID, TransID;
    DEALLOCATE PREPARE CB_stmt;
END //

-- One request by its number (or key), for a voucher that takes it over (CB_clsVoucher.InfoPR_Get).
CREATE PROCEDURE CB_spRequire_Get(IN PRID VARCHAR(50))
BEGIN
    SELECT q.MRowID, q.DocumentID, q.DocumentDate, q.RequireDate, q.Memo1, q.Memo2, q.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           q.BranchID, q.TransID, q.OrglID, q.OrglRate, q.PRTypeID, q.ProjID, q.Payer, q.OrglAmt, q.BaseAmt, q.DocAttach, q.BankRowID
      FROM CB_tblRequire q LEFT JOIN CL_tblObjectList o ON o.ObjectID = q.ObjectID
     WHERE q.DocumentID = PRID OR q.MRowID = PRID
     ORDER BY (q.DocumentID = PRID) DESC
     LIMIT 1;
END //

-- Saves the header (a new one gets its key here) and puts the lines staged under SessionID in place of its old ones.
CREATE PROCEDURE CB_spRequire_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN RequireDate DATE,
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10),
    IN OrglID VARCHAR(10), IN OrglRate DECIMAL(18,4), IN PRTypeID VARCHAR(50), IN ProjID VARCHAR(50), IN Payer VARCHAR(250),
    IN OrglAmt DECIMAL(18,4), IN BaseAmt DECIMAL(18,4), IN DocAttach VARCHAR(250), IN iApp TINYINT, IN CreatorID VARCHAR(20),
    IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM CB_tblRequire q WHERE q.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO CB_tblRequire (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CB_tblRequire q
       SET q.DocumentID = IFNULL(DocumentID, ''), q.DocumentDate = DocumentDate, q.RequireDate = RequireDate,
           q.Memo1 = IFNULL(Memo1, ''), q.Memo2 = IFNULL(Memo2, ''), q.ObjectID = IFNULL(ObjectID, ''), q.BranchID = IFNULL(BranchID, ''),
           q.TransID = IFNULL(TransID, ''), q.OrglID = IFNULL(OrglID, 'VND'), q.OrglRate = IFNULL(OrglRate, 1),
           q.PRTypeID = IFNULL(PRTypeID, ''), q.ProjID = IFNULL(ProjID, ''), q.Payer = IFNULL(Payer, ''),
           q.OrglAmt = IFNULL(OrglAmt, 0), q.BaseAmt = IFNULL(BaseAmt, 0), q.DocAttach = IFNULL(DocAttach, ''), q.iApp = IFNULL(iApp, 3)
     WHERE q.MRowID = vID;
    IF EXISTS (SELECT 1 FROM CB_tblRequireDetail d WHERE d.SessionID = SessionID AND d.MRowID = '') THEN
        DELETE d FROM CB_tblRequireDetail d WHERE d.MRowID = vID AND d.SessionID = '';
        UPDATE CB_tblRequireDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    END IF;
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE CB_spRequire_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE d FROM CB_tblRequireDetail d WHERE d.MRowID = MRowID;
    DELETE q FROM CB_tblRequire q WHERE q.MRowID = MRowID;
END //

-- The object's bank account (CL_tblObjectBank) that the request pays into.
CREATE PROCEDURE CB_spRequire_Bank(IN MRowID VARCHAR(20), IN BankRowID VARCHAR(50))
BEGIN
    UPDATE CB_tblRequire q SET q.BankRowID = IFNULL(BankRowID, '') WHERE q.MRowID = MRowID;
END //

-- The lines of a request, or (IsTemp) the lines staged under the session given as MRowID. iLocked 2 (no edit, no delete on the
-- screen, whose grids let 1 go): a line that a voucher took over (a voucher line carrying its PRDRowID).
CREATE PROCEDURE CB_spRequireDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.AccountID, d.DebtObjID, IFNULL(o.ObjectName1, '') AS DebtObjName, IFNULL(o.Address1, '') AS Address1,
           IFNULL(o.TaxCode, '') AS TaxCode, d.DebtID, '' AS RefID, d.OrglID, d.OrglRate, d.OrglAmt1, d.BaseAmt1, d.VatID,
           d.OrglAmt2, d.BaseAmt2, d.OrglAmt, d.BaseAmt, d.ProjID, d.JobID, d.CostID, d.InvName, d.InvAddr, d.InvCode, d.InvSeri,
           d.InvNo, d.InvDate, d.InvRemark, d.InvMode, d.IsImpInv, d.Remark1, d.Remark2, d.iRow,
           IF(EXISTS (SELECT 1 FROM GA_tblEntryDetail g WHERE g.PRDRowID = d.RowID AND g.SessionID = '' AND g.MRowID <> ''), 2, 0) AS iLocked
      FROM CB_tblRequireDetail d LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.DebtObjID
     WHERE (IsTemp AND d.SessionID = MRowID AND d.MRowID = '') OR (NOT IsTemp AND d.MRowID = MRowID AND d.SessionID = '')
     ORDER BY d.iRow;
END //

-- Stages one line of a save under SessionID; a new line gets its key here. The blank line the grid keeps last (no account, no amount,
-- which the screen's check passes over) is not staged.
CREATE PROCEDURE CB_spRequireDetail_Save1(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN AccountID VARCHAR(50), IN DebtObjID VARCHAR(50),
    IN DebtID VARCHAR(50), IN OrglID VARCHAR(10), IN OrglRate DECIMAL(18,4), IN OrglAmt1 DECIMAL(18,4), IN BaseAmt1 DECIMAL(18,4),
    IN VatID VARCHAR(20), IN OrglAmt2 DECIMAL(18,4), IN BaseAmt2 DECIMAL(18,4), IN OrglAmt DECIMAL(18,4), IN BaseAmt DECIMAL(18,4),
    IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN InvName VARCHAR(250), IN InvAddr VARCHAR(250),
    IN InvCode VARCHAR(50), IN InvSeri VARCHAR(50), IN InvNo VARCHAR(50), IN InvDate DATE, IN InvRemark VARCHAR(250),
    IN InvMode VARCHAR(50), IN IsImpInv BOOLEAN, IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    IF IFNULL(AccountID, '') <> '' OR IFNULL(BaseAmt, 0) <> 0 THEN
    REPLACE INTO CB_tblRequireDetail (RowID, MRowID, SessionID, AccountID, DebtObjID, DebtID, OrglID, OrglRate, OrglAmt1, BaseAmt1, VatID,
        OrglAmt2, BaseAmt2, OrglAmt, BaseAmt, ProjID, JobID, CostID, InvName, InvAddr, InvCode, InvSeri, InvNo, InvDate, InvRemark,
        InvMode, IsImpInv, Remark1, Remark2, iRow)
    VALUES (vID, '', SessionID, IFNULL(AccountID, ''), IFNULL(DebtObjID, ''), IFNULL(DebtID, ''), IFNULL(OrglID, 'VND'), IFNULL(OrglRate, 1),
        IFNULL(OrglAmt1, 0), IFNULL(BaseAmt1, 0), IFNULL(VatID, ''), IFNULL(OrglAmt2, 0), IFNULL(BaseAmt2, 0), IFNULL(OrglAmt, 0),
        IFNULL(BaseAmt, 0), IFNULL(ProjID, ''), IFNULL(JobID, ''), IFNULL(CostID, ''), IFNULL(InvName, ''), IFNULL(InvAddr, ''),
        IFNULL(InvCode, ''), IFNULL(InvSeri, ''), IFNULL(InvNo, ''), InvDate, IFNULL(InvRemark, ''), IFNULL(InvMode, ''),
        IFNULL(IsImpInv, 0), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(iRow, 0));
    END IF;
END //

-- The print rows of the requests picked under SessionID (CZ_tblSelectedList, Func.ListPrt): z<OutputName>_CB_tmpRequire.
CREATE PROCEDURE CB_prtRequire(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SET @CB_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_CB_tmpRequire`');
    SET @CB_sql = CONCAT('DROP TABLE IF EXISTS ', @CB_tbl);
    PREPARE CB_stmt FROM @CB_sql; EXECUTE CB_stmt; DEALLOCATE PREPARE CB_stmt;
    SET @CB_sql = CONCAT('CREATE TABLE ', @CB_tbl, ' AS SELECT q.MRowID, q.DocumentID, q.DocumentDate, q.RequireDate, q.TransID, q.BranchID, ',
        'q.Memo1, q.Memo2, q.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, IFNULL(o.Address1, '''') AS Address1, q.Payer, ',
        'q.OrglID, q.OrglRate, d.AccountID, d.DebtObjID, d.Remark1, d.OrglAmt, d.BaseAmt, d.iRow, IFNULL(b.BankNo, '''') AS BankNo, ',
        'IFNULL(b.BankName, '''') AS BankName FROM CB_tblRequire q JOIN CB_tblRequireDetail d ON d.MRowID = q.MRowID AND d.SessionID = '''' ',
        'LEFT JOIN CL_tblObjectList o ON o.ObjectID = q.ObjectID LEFT JOIN CL_tblObjectBank b ON b.MRowID = q.BankRowID ',
        'WHERE q.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?)');
    PREPARE CB_stmt FROM @CB_sql; EXECUTE CB_stmt USING SessionID; DEALLOCATE PREPARE CB_stmt;
END //

DELIMITER ;

DELIMITER //

-- The lines that settle the debt documents picked in AP_frmDebtBal (CZ_tblSelectedList under SessionID, MRowID = DebtID): each
-- document's balance on its own account, before VAT (CB_clsRequire.RefLoad; the screen recalculates the amounts).
CREATE PROCEDURE CB_spRequireDetail_Debt(IN SessionID VARCHAR(20), IN TransID VARCHAR(10))
BEGIN
    SELECT '' AS RowID, l.DebtAcctID AS AccountID, l.DebtObjID, IFNULL(o.ObjectName1, '') AS DebtObjName, l.DebtID, l.RefID, l.OrglID,
           l.OrglRate, ABS(IF(IFNULL(b.OrglBal, 0) = 0, IFNULL(b.BaseBal, 0), b.OrglBal)) AS OrglAmt1, ABS(IFNULL(b.BaseBal, 0)) AS BaseAmt1,
           '' AS VatID, 0.0 AS OrglAmt2, 0.0 AS BaseAmt2, ABS(IF(IFNULL(b.OrglBal, 0) = 0, IFNULL(b.BaseBal, 0), b.OrglBal)) AS OrglAmt,
           ABS(IFNULL(b.BaseBal, 0)) AS BaseAmt, l.ProjID, '' AS JobID, '' AS CostID, '' AS InvName, '' AS InvAddr, '' AS InvCode,
           l.InvSeri, l.InvNo, l.InvDate, l.InvRemark, '' AS InvMode, 0 AS IsImpInv, CONCAT(IF(TransID = 'DR', 'Thu ', 'Trả '), l.RefID) AS Remark1,
           '' AS Remark2, ROW_NUMBER() OVER (ORDER BY l.DebtDate, l.RefID) AS iRow, 0 AS iLocked
      FROM CZ_tblSelectedList s
      JOIN DM_tblDebtList l ON l.DebtID = s.MRowID
      LEFT JOIN DM_tblDebtBal b ON b.DebtID = l.DebtID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID
     WHERE s.SessionID = SessionID
     ORDER BY l.DebtDate, l.RefID;
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_CB_tmpRequireDetail (AccountID, DebtObjID, OrglAmt1,
-- BaseAmt1, VatID, BaseAmt2, Remark1), added to the request's lines.
CREATE PROCEDURE CB_spRequireDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @CB_sql = CONCAT('SELECT '''' AS RowID, s.AccountID, s.DebtObjID, IFNULL(o.ObjectName1, '''') AS DebtObjName, '''' AS DebtID, ',
        '''VND'' AS OrglID, 1.0 AS OrglRate, CAST(s.OrglAmt1 AS DECIMAL(18,4)) AS OrglAmt1, CAST(s.BaseAmt1 AS DECIMAL(18,4)) AS BaseAmt1, ',
        'IFNULL(s.VatID, '''') AS VatID, CAST(s.BaseAmt2 AS DECIMAL(18,4)) AS OrglAmt2, CAST(s.BaseAmt2 AS DECIMAL(18,4)) AS BaseAmt2, ',
        'CAST(s.OrglAmt1 AS DECIMAL(18,4)) + CAST(s.BaseAmt2 AS DECIMAL(18,4)) AS OrglAmt, CAST(s.BaseAmt1 AS DECIMAL(18,4)) + CAST(s.BaseAmt2 AS DECIMAL(18,4)) AS BaseAmt, ',
        ''''' AS ProjID, '''' AS JobID, '''' AS CostID, IFNULL(s.Remark1, '''') AS Remark1, 0 AS iLocked FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_CB_tmpRequireDetail'), '`', '``'), '` s LEFT JOIN CL_tblObjectList o ON o.ObjectID = s.DebtObjID');
    PREPARE CB_stmt FROM @CB_sql;
    EXECUTE CB_stmt;
    DEALLOCATE PREPARE CB_stmt;
END //

-- The state of the requests of TransID (DP payment, DR collection): each request's amount, what the vouchers that took it over have paid
-- or collected by Date2 (their lines that carry its PRMRowID), and what remains. iPR 1: the requests still open at Date2; 2: those
-- made in the period; 3: those not closed. ObjectID, PRID: '<Listed>' those picked (CZ_tblPrintListed CLO, PR), else a LIKE pattern
-- ('%' all); the branches typed or picked (ADB) when any. Writes z<OutputName>_CB_tmp<Name>1 and 2 (CB_rptDPTrial, CB_rptDRTrial).
CREATE PROCEDURE CB_spRequire_Trial(IN TransID VARCHAR(10), IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50),
    IN PRID VARCHAR(50), IN iPR TINYINT, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100), IN Name VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS CB_tmpOut;
    CREATE TEMPORARY TABLE CB_tmpOut AS
    SELECT r.*, r.BaseAmtDP - r.BaseAmtCP AS BaseAmtRM, r.OrglAmtDP - r.OrglAmtCP AS OrglAmtRM
      FROM (SELECT q.MRowID, q.TransID, q.BranchID, q.ObjectID, q.DocumentID, q.DocumentDate, q.RequireDate, q.Memo1, q.OrglID, q.OrglRate,
                   q.BaseAmt AS BaseAmtDP, q.OrglAmt AS OrglAmtDP,
                   IFNULL((SELECT SUM(d.Debit + d.Credit) FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
                            WHERE d.PRMRowID = q.MRowID AND d.PRDRowID <> '' AND d.SessionID = '' AND e.DocumentDate <= Date2), 0) AS BaseAmtCP,
                   IFNULL((SELECT SUM(d.OrglAmt) FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
                            WHERE d.PRMRowID = q.MRowID AND d.PRDRowID <> '' AND d.SessionID = '' AND e.DocumentDate <= Date2), 0) AS OrglAmtCP,
                   IFNULL(o.ObjectName1, '') AS ObjectName1, q.iClosed, q.CreatorID, q.CreatedDate
              FROM CB_tblRequire q
              LEFT JOIN CL_tblObjectList o ON o.ObjectID = q.ObjectID
             WHERE q.TransID = TransID AND q.DocumentDate <= Date2 AND (iPR <> 2 OR q.DocumentDate >= Date1) AND (iPR <> 3 OR q.iClosed <> 2)
               AND (IFNULL(ObjectID, '') = '' OR q.ObjectID LIKE ObjectID OR (ObjectID = '<Listed>' AND q.ObjectID IN
                    (SELECT p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = 'CLO')))
               AND (IFNULL(PRID, '') = '' OR q.DocumentID LIKE PRID OR (PRID = '<Listed>' AND q.DocumentID IN
                    (SELECT p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = 'PR')))
               AND CZ_fnBranch(SessionID, 'ADB', q.BranchID)) r
     WHERE iPR <> 1 OR r.BaseAmtDP <> r.BaseAmtCP
     ORDER BY r.ObjectID, r.DocumentDate, r.DocumentID;
    CALL CB_spCash_Output(OutputName, Name, IsReturn);
END //

CREATE PROCEDURE CB_rptDPTrial(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN PRID VARCHAR(50),
    IN iPR TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL CB_spRequire_Trial('DP', SessionID, Date1, Date2, ObjectID, PRID, iPR, IsReturn, OutputName, 'DPTrial');
END //

CREATE PROCEDURE CB_rptDRTrial(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN PRID VARCHAR(50),
    IN iPR TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL CB_spRequire_Trial('DR', SessionID, Date1, Date2, ObjectID, PRID, iPR, IsReturn, OutputName, 'DRTrial');
END //

DELIMITER ;

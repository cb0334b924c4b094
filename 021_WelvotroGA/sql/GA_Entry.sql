-- General journal (GA_clsEntry, GA_clsEntryDev, GA_frmEntry, GA_frmClosing, GA_frmChecking): the entries every part saves into, their lines and delivery/invoice data.

CREATE TABLE GA_tblEntry (
    MRowID       VARCHAR(20)      NOT NULL PRIMARY KEY,
    DocumentID   VARCHAR(50)      NOT NULL DEFAULT '',
    DocumentDate DATE             NULL,
    EntryTime    DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP,
    Memo1        VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2        VARCHAR(250)     NOT NULL DEFAULT '',
    ObjectID     VARCHAR(50)      NOT NULL DEFAULT '',
    BranchID     VARCHAR(10)      NOT NULL DEFAULT '',
    TransID      VARCHAR(10)      NOT NULL DEFAULT '',
    iData        TINYINT UNSIGNED NOT NULL DEFAULT 1,
    OrglID       VARCHAR(10)      NOT NULL DEFAULT 'VND',
    OrglRate     DECIMAL(18,4)    NOT NULL DEFAULT 1,
    PRTypeID     VARCHAR(50)      NOT NULL DEFAULT '',
    ProjID       VARCHAR(50)      NOT NULL DEFAULT '',
    IsCleared    BOOLEAN          NOT NULL DEFAULT 0,
    IsPosted     BOOLEAN          NOT NULL DEFAULT 0,
    iApp         TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed      TINYINT UNSIGNED NOT NULL DEFAULT 0,
    SysID        VARCHAR(20)      NOT NULL DEFAULT '',
    CreatorID    VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate  DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (DocumentID),
    KEY (DocumentDate)
);

-- A line is the voucher's (SessionID '') or staged by a save under its SessionID (MRowID '').
CREATE TABLE GA_tblEntryDetail (
    RowID         VARCHAR(20)   NOT NULL,
    MRowID        VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID     VARCHAR(20)   NOT NULL DEFAULT '',
    AccountID     VARCHAR(50)   NOT NULL DEFAULT '',
    Debit         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Credit        DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmt       DECIMAL(18,4) NOT NULL DEFAULT 0,
    DebtObjID     VARCHAR(50)   NOT NULL DEFAULT '',
    DebtID        VARCHAR(50)   NOT NULL DEFAULT '',
    OrglID        VARCHAR(10)   NOT NULL DEFAULT 'VND',
    OrglRate      DECIMAL(18,4) NOT NULL DEFAULT 1,
    ProjID        VARCHAR(50)   NOT NULL DEFAULT '',
    JobID         VARCHAR(50)   NOT NULL DEFAULT '',
    CostID        VARCHAR(50)   NOT NULL DEFAULT '',
    Remark1       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2       VARCHAR(250)  NOT NULL DEFAULT '',
    OffsetID      VARCHAR(10)   NOT NULL DEFAULT '1',
    VatID         VARCHAR(20)   NOT NULL DEFAULT '',
    VatAcctID     VARCHAR(50)   NOT NULL DEFAULT '',
    BaseAmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtVat    DECIMAL(18,4) NOT NULL DEFAULT 0,
    InvName       VARCHAR(250)  NOT NULL DEFAULT '',
    InvAddr       VARCHAR(250)  NOT NULL DEFAULT '',
    InvForm       VARCHAR(20)   NOT NULL DEFAULT '',
    InvSeri       VARCHAR(20)   NOT NULL DEFAULT '',
    InvNo         VARCHAR(250)  NOT NULL DEFAULT '',
    InvDate       DATE          NULL,
    InvCode       VARCHAR(20)   NOT NULL DEFAULT '',
    InvRemark     VARCHAR(250)  NOT NULL DEFAULT '',
    InvMode       VARCHAR(50)   NOT NULL DEFAULT '',
    InvRank       INT           NOT NULL DEFAULT 0,
    IsImpInv      BOOLEAN       NOT NULL DEFAULT 0,
    CFID          VARCHAR(5)    NOT NULL DEFAULT '',
    BankRowID     VARCHAR(50)   NOT NULL DEFAULT '',
    PRDRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    PRMRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    iRow          INT           NOT NULL DEFAULT 0,
    PRIMARY KEY (RowID, SessionID),
    KEY (MRowID),
    KEY (AccountID)
);

-- Delivery, invoice and customs data of an entry (one row an MRowID; staged rows under SessionID while it is new).
CREATE TABLE GA_tblEntryDev (
    MRowID      VARCHAR(20)  NOT NULL,
    SessionID   VARCHAR(20)  NOT NULL DEFAULT '',
    IsCleared   BOOLEAN      NOT NULL DEFAULT 0,
    DevTruckID  VARCHAR(50)  NOT NULL DEFAULT '',
    DevAddrID   VARCHAR(50)  NOT NULL DEFAULT '',
    DevShipper  VARCHAR(250) NOT NULL DEFAULT '',
    DevReceiver VARCHAR(250) NOT NULL DEFAULT '',
    DevDriver   VARCHAR(250) NOT NULL DEFAULT '',
    DevTruck    VARCHAR(250) NOT NULL DEFAULT '',
    DevAddr     VARCHAR(500) NOT NULL DEFAULT '',
    DevTel      VARCHAR(100) NOT NULL DEFAULT '',
    DevMobile   VARCHAR(100) NOT NULL DEFAULT '',
    DevWeigh    VARCHAR(100) NOT NULL DEFAULT '',
    DevRemark   VARCHAR(500) NOT NULL DEFAULT '',
    BankRowID   VARCHAR(50)  NOT NULL DEFAULT '',
    Invoice     VARCHAR(250) NOT NULL DEFAULT '',
    InvForm     VARCHAR(50)  NOT NULL DEFAULT '',
    InvSeri     VARCHAR(50)  NOT NULL DEFAULT '',
    InvNo       VARCHAR(250) NOT NULL DEFAULT '',
    InvDate     DATE         NULL,
    InvName     VARCHAR(250) NOT NULL DEFAULT '',
    InvAddr     VARCHAR(500) NOT NULL DEFAULT '',
    InvCode     VARCHAR(50)  NOT NULL DEFAULT '',
    InvIDNo     VARCHAR(50)  NOT NULL DEFAULT '',
    InvBuyer    VARCHAR(250) NOT NULL DEFAULT '',
    InvMode     VARCHAR(50)  NOT NULL DEFAULT '',
    InvRemark   VARCHAR(500) NOT NULL DEFAULT '',
    CusNo       VARCHAR(50)  NOT NULL DEFAULT '',
    CusDate     DATE         NULL,
    CusNationID VARCHAR(50)  NOT NULL DEFAULT '',
    CusText     VARCHAR(500) NOT NULL DEFAULT '',
    CusItem     VARCHAR(500) NOT NULL DEFAULT '',
    CusTruck    VARCHAR(250) NOT NULL DEFAULT '',
    LoginID     VARCHAR(20)  NOT NULL DEFAULT '',
    PRIMARY KEY (MRowID, SessionID)
);

-- The vouchers that GA_frmChecking found, by the checking session.
CREATE TABLE GA_tblChecking (
    SessionID VARCHAR(20)  NOT NULL,
    MRowID    VARCHAR(20)  NOT NULL,
    ErrorText VARCHAR(250) NOT NULL DEFAULT '',
    PRIMARY KEY (SessionID, MRowID)
);

DELIMITER //

-- The vouchers of one menu; the find bar's Where uses G (the voucher with its object's name and period) and A (the user's right
-- on the menu for the voucher's branch, read by a non-administrator's Except).
CREATE PROCEDURE GA_spEntry_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @GA_sql = CONCAT('SELECT G.* FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, DATE_FORMAT(e.DocumentDate, ''%Y/%m'') AS PeriodID, ',
        'e.EntryTime, e.Memo1, e.Memo2, e.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, e.BranchID, e.TransID, e.iData, e.OrglID, ',
        'e.OrglRate, e.IsCleared, e.iApp, e.iClosed, e.SysID, 0 AS iColor, e.CreatorID, e.CreatedDate, ',
        '(SELECT IFNULL(SUM(d.Debit), 0) FROM GA_tblEntryDetail d WHERE d.MRowID = e.MRowID AND d.SessionID = '''') AS BaseAmt ',
        'FROM GA_tblEntry e LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID WHERE e.TransID = ?) G ',
        'LEFT JOIN (SELECT a.BranchID AS aBranchID, a.iSPC FROM AD_tblMenuAllow a WHERE a.UserID = ? AND a.MenuID = ?) A ON A.aBranchID = G.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY G.DocumentDate, G.DocumentID');
    PREPARE GA_stmt FROM @GA_sql;
    EXECUTE GA_stmt USING TransID, UserID, TransID;
    DEALLOCATE PREPARE GA_stmt;
END //

-- Saves the header (a new one gets its key, and an empty number the next one on FixedID) and puts the lines and
-- delivery data staged under SessionID in place of the old ones.
CREATE PROCEDURE GA_spEntry_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN iData TINYINT,
    IN iApp TINYINT, IN SysID VARCHAR(20), IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20),
    IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(50) DEFAULT IFNULL(DocumentID, '');
    DECLARE vFix VARCHAR(50) DEFAULT IFNULL(FixedID, '');
    DECLARE vLen TINYINT DEFAULT IF(IFNULL(LenNo, 0) = 0, 4, LenNo);
    DECLARE vNo INT DEFAULT 0;
    IF vDoc = '' THEN
        SELECT IFNULL(MAX(CAST(IF(IsFront, LEFT(e.DocumentID, vLen), RIGHT(e.DocumentID, vLen)) AS UNSIGNED)), 0) + 1 INTO vNo
          FROM GA_tblEntry e
         WHERE CHAR_LENGTH(e.DocumentID) = CHAR_LENGTH(vFix) + vLen
           AND IF(IsFront, RIGHT(e.DocumentID, CHAR_LENGTH(vFix)), LEFT(e.DocumentID, CHAR_LENGTH(vFix))) = vFix;
        SET vDoc = IF(IsFront, CONCAT(LPAD(vNo, vLen, '0'), vFix), CONCAT(vFix, LPAD(vNo, vLen, '0')));
    END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO GA_tblEntry (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE GA_tblEntry e
       SET e.DocumentID = vDoc, e.DocumentDate = DocumentDate, e.Memo1 = IFNULL(Memo1, ''), e.Memo2 = IFNULL(Memo2, ''),
           e.ObjectID = IFNULL(ObjectID, ''), e.BranchID = IFNULL(BranchID, ''), e.TransID = IFNULL(TransID, ''),
           e.iData = IFNULL(iData, 1), e.iApp = IFNULL(iApp, 3), e.SysID = IFNULL(SysID, ''), e.IsPosted = 0
     WHERE e.MRowID = vID;
    IF EXISTS (SELECT 1 FROM GA_tblEntryDetail d WHERE d.SessionID = SessionID AND d.MRowID = '') THEN
        DELETE d FROM GA_tblEntryDetail d WHERE d.MRowID = vID AND d.SessionID = '';
        UPDATE GA_tblEntryDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    END IF;
    IF EXISTS (SELECT 1 FROM GA_tblEntryDev v WHERE v.SessionID = SessionID) THEN
        DELETE v FROM GA_tblEntryDev v WHERE v.MRowID = vID AND v.SessionID = '';
        UPDATE GA_tblEntryDev v SET v.MRowID = vID, v.SessionID = '' WHERE v.SessionID = SessionID;
        UPDATE GA_tblEntry e JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = '' SET e.IsCleared = v.IsCleared WHERE e.MRowID = vID;
    END IF;
    SELECT vID AS MRowID, vDoc AS DocumentID, TRUE AS IsReturn;
END //

-- Deletes the voucher with its lines; its own debt document (DebtID its MRowID) goes with them once no line carries it.
CREATE PROCEDURE GA_spEntry_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE d FROM GA_tblEntryDetail d WHERE d.MRowID = MRowID;
    DELETE v FROM GA_tblEntryDev v WHERE v.MRowID = MRowID;
    DELETE e FROM GA_tblEntry e WHERE e.MRowID = MRowID;
    DELETE l FROM DM_tblDebtList l
     WHERE l.DebtID = MRowID AND NOT EXISTS (SELECT 1 FROM GA_tblEntryDetail d WHERE d.DebtID = l.DebtID AND d.SessionID = '');
END //

-- Posts the entries to the ledger: one voucher (MRowID), or all of TransID/BranchID ('' or '%' all) between Date1 and Date2. A module
-- voucher (SI, ST, SV, PI, PT, PV, II, IE, IA, MF, OF, OT, OV, with its part's row) gets its journal lines worked out again from its own
-- header and lines (GA_EntryPost.sql) in place of those posted before, its debt lines on its debt document (the one it names, or its
-- own: DebtID its MRowID, numbered as the voucher, in DM_tblDebtList); vouchers entered as journal lines keep theirs. A voucher whose
-- debits and credits differ stays unposted.
CREATE PROCEDURE GA_spEntry_Post(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN BranchID VARCHAR(10), IN MRowID VARCHAR(20),
    IN Date1 DATE, IN Date2 DATE)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_ttVch;
    CREATE TEMPORARY TABLE GA_ttVch (PRIMARY KEY (MRowID)) AS
    SELECT e.MRowID, e.TransID,
           CASE WHEN e.TransID IN ('SI', 'ST', 'SV') THEN EXISTS (SELECT 1 FROM SM_tblDelivery s WHERE s.MRowID = e.MRowID)
                WHEN e.TransID IN ('PI', 'PT') THEN EXISTS (SELECT 1 FROM PM_tblReceive r WHERE r.MRowID = e.MRowID)
                WHEN e.TransID = 'PV' THEN EXISTS (SELECT 1 FROM PM_tblInvoice p WHERE p.MRowID = e.MRowID)
                WHEN e.TransID IN ('II', 'IE') THEN EXISTS (SELECT 1 FROM IM_tblEntry m WHERE m.MRowID = e.MRowID)
                WHEN e.TransID = 'IA' THEN EXISTS (SELECT 1 FROM IM_tblAlter a WHERE a.MRowID = e.MRowID)
                WHEN e.TransID IN ('MF', 'OF', 'OT') THEN EXISTS (SELECT 1 FROM MM_tblProduct f WHERE f.MRowID = e.MRowID)
                WHEN e.TransID = 'OV' THEN EXISTS (SELECT 1 FROM OM_tblInvoice o WHERE o.MRowID = e.MRowID)
                ELSE FALSE END AS IsMod
      FROM GA_tblEntry e
     WHERE (IFNULL(MRowID, '') <> '' AND e.MRowID = MRowID)
        OR (IFNULL(MRowID, '') = '' AND e.DocumentDate BETWEEN Date1 AND Date2
            AND (IFNULL(TransID, '') IN ('', '%') OR e.TransID = TransID) AND (IFNULL(BranchID, '') IN ('', '%') OR e.BranchID = BranchID));
    DROP TEMPORARY TABLE IF EXISTS GA_ttPair;
    CREATE TEMPORARY TABLE GA_ttPair (MRowID VARCHAR(20), Tag CHAR(1), KeyAcct VARCHAR(110), DrAcct VARCHAR(50), CrAcct VARCHAR(50),
        Amt DECIMAL(18,4), Orgl DECIMAL(18,4), IsBase BOOLEAN, DebtSide SMALLINT, DebtObjID VARCHAR(50), DebtID VARCHAR(50), ProjID VARCHAR(50),
        JobID VARCHAR(50), CostID VARCHAR(50), VatSide SMALLINT, VatID VARCHAR(20), BefVat DECIMAL(18,4), IsInv BOOLEAN);
    IF EXISTS (SELECT 1 FROM GA_ttVch v WHERE v.IsMod) THEN
        CALL GA_spEntryPost_SM();
        CALL GA_spEntryPost_PM();
        CALL GA_spEntryPost_IM();
        CALL GA_spEntryPost_OM();
        DELETE d FROM GA_tblEntryDetail d JOIN GA_ttVch v ON v.MRowID = d.MRowID AND v.IsMod WHERE d.SessionID = '';
        -- Each pair's two sides (k 1 the debit, -1 the credit), summed a line per account, offset and debt/VAT data.
        INSERT INTO GA_tblEntryDetail (RowID, MRowID, SessionID, AccountID, Debit, Credit, OrglAmt, DebtObjID, DebtID, OrglID, OrglRate, ProjID,
               JobID, CostID, Remark1, Remark2, OffsetID, VatID, VatAcctID, BaseAmtBefVat, BaseAmtVat, InvName, InvAddr, InvForm, InvSeri, InvNo,
               InvDate, InvCode, InvRemark, InvMode, iRow)
        SELECT LEFT(REPLACE(UUID(), '-', ''), 20), g.MRowID, '', g.AccountID, IF(g.Amt > 0, g.Amt, 0), IF(g.Amt < 0, -g.Amt, 0),
               ABS(IF(g.IsBase, g.Amt, g.Orgl)), g.DebtObjID, g.DebtID, IF(g.IsBase, 'VND', e.OrglID), IF(g.IsBase, 1, e.OrglRate), g.ProjID,
               g.JobID, g.CostID, e.Memo1, e.Memo2, CAST(DENSE_RANK() OVER (PARTITION BY g.MRowID ORDER BY g.PairKey) AS CHAR), g.VatID,
               IF(g.VatID <> '', g.AccountID, ''), g.BefVat, IF(g.VatID <> '', g.VatSide * g.Amt, 0), IF(g.IsInv, v.InvName, ''),
               IF(g.IsInv, v.InvAddr, ''), IF(g.IsInv, v.InvForm, ''), IF(g.IsInv, v.InvSeri, ''), IF(g.IsInv, v.InvNo, ''),
               IF(g.IsInv, v.InvDate, NULL), IF(g.IsInv, v.InvCode, ''), IF(g.IsInv, v.InvRemark, ''), IF(g.IsInv, v.InvMode, ''),
               ROW_NUMBER() OVER (PARTITION BY g.MRowID ORDER BY g.PairKey, g.Amt < 0, g.AccountID)
          FROM (SELECT p.MRowID, CONCAT(p.Tag, '|', p.KeyAcct) AS PairKey, IF(x.k = 1, p.DrAcct, p.CrAcct) AS AccountID, p.IsBase,
                       IF(x.k = p.DebtSide, p.DebtObjID, '') AS DebtObjID, IF(x.k = p.DebtSide, p.DebtID, '') AS DebtID, p.ProjID, p.JobID,
                       p.CostID, IF(x.k = p.VatSide, p.VatID, '') AS VatID, MAX(p.VatSide) AS VatSide, x.k = p.VatSide AND p.IsInv AS IsInv,
                       SUM(x.k * p.Amt) AS Amt, SUM(x.k * p.Orgl) AS Orgl, SUM(IF(x.k = p.VatSide, p.BefVat, 0)) AS BefVat
                  FROM GA_ttPair p JOIN (SELECT 1 AS k UNION ALL SELECT -1) x
                 GROUP BY p.MRowID, CONCAT(p.Tag, '|', p.KeyAcct), IF(x.k = 1, p.DrAcct, p.CrAcct), p.IsBase, IF(x.k = p.DebtSide, p.DebtObjID, ''),
                          IF(x.k = p.DebtSide, p.DebtID, ''), p.ProjID, p.JobID, p.CostID, IF(x.k = p.VatSide, p.VatID, ''), x.k = p.VatSide AND p.IsInv
                HAVING SUM(x.k * p.Amt) <> 0) g
          JOIN GA_tblEntry e ON e.MRowID = g.MRowID
          LEFT JOIN GA_tblEntryDev v ON v.MRowID = g.MRowID AND v.SessionID = '';
        -- An outsourcing receipt's or return's fee and VAT against the outsourcer (its lines on the debt, with their offsets) make the
        -- offset GC, which the second journal print of OF and OT (GJ2) asks for.
        UPDATE GA_tblEntryDetail d JOIN GA_ttVch v ON v.MRowID = d.MRowID AND v.IsMod AND v.TransID IN ('OF', 'OT')
          JOIN (SELECT DISTINCT t.MRowID, t.OffsetID FROM GA_tblEntryDetail t JOIN GA_ttVch x ON x.MRowID = t.MRowID
                 WHERE t.SessionID = '' AND t.DebtID <> '' AND x.TransID IN ('OF', 'OT')) g ON g.MRowID = d.MRowID AND g.OffsetID = d.OffsetID
           SET d.OffsetID = 'GC'
         WHERE d.SessionID = '';
        CALL GA_spEntryPost_Debt();
    END IF;
    UPDATE GA_tblEntry e JOIN GA_ttVch v ON v.MRowID = e.MRowID
       SET e.IsPosted = ((SELECT IFNULL(SUM(d.Debit - d.Credit), 0) FROM GA_tblEntryDetail d WHERE d.MRowID = e.MRowID AND d.SessionID = '') = 0);
    DROP TEMPORARY TABLE IF EXISTS GA_ttPair;
    DROP TEMPORARY TABLE IF EXISTS GA_ttVch;
END //

-- The lines of a voucher, or (IsTemp) the lines staged under the session given as MRowID. iLocked 1 (no edit, no delete on GA_frmEntry
-- and CB_frmVoucher): a credit line of a voucher whose e-invoice is issued, which the invoice took as its item or VAT (EV_spInvoice_Data).
CREATE PROCEDURE GA_spEntryDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.MRowID, d.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, IFNULL(a.iAccount, 9) AS iAccount, d.Debit, d.Credit,
           d.OrglAmt, d.DebtObjID, IFNULL(o.ObjectName1, '') AS DebtObjName, IFNULL(o.Address1, '') AS Address1, IFNULL(o.TaxCode, '') AS TaxCode,
           d.DebtID, IFNULL(l.RefID, '') AS RefID, d.OrglID, d.OrglRate, d.ProjID, d.JobID, IFNULL(j.JobName1, '') AS JobName1, d.CostID,
           IFNULL(c.CostName1, '') AS CostName1, d.Remark1, d.Remark2, d.OffsetID, d.VatID, d.VatAcctID, d.BaseAmtBefVat, d.BaseAmtVat,
           d.BaseAmtBefVat + d.BaseAmtVat AS BaseAmtAftVat, d.InvName, d.InvAddr, d.InvForm, d.InvSeri, d.InvNo, d.InvDate, d.InvCode,
           d.InvRemark, d.InvMode, d.InvRank, d.IsImpInv, d.CFID, IFNULL(b.BankNo, '') AS BankNo, d.BankRowID, d.PRDRowID, d.PRMRowID, d.iRow,
           IF(d.Credit <> 0 AND EXISTS (SELECT 1 FROM EV_tblInvoice v WHERE v.GAMRowID = d.MRowID AND v.InvStatus = 1), 1, 0) AS iLocked
      FROM GA_tblEntryDetail d
      LEFT JOIN CL_tblAccountList a ON a.AccountID = d.AccountID
      LEFT JOIN DM_tblDebtList l ON l.DebtID = d.DebtID
      LEFT JOIN CL_tblObjectBank b ON b.MRowID = d.BankRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.DebtObjID
      LEFT JOIN CL_tblJobList j ON j.JobID = d.JobID
      LEFT JOIN CL_tblCostList c ON c.CostID = d.CostID
     WHERE (IsTemp AND d.SessionID = MRowID AND d.MRowID = '') OR (NOT IsTemp AND d.MRowID = MRowID AND d.SessionID = '')
     ORDER BY d.iRow;
END //

-- Stages one line of a save under SessionID; a new line gets its key here. The blank line the grid keeps last (no account, no
-- amount, which the screens' checks pass over) is not staged; a line with no currency (its account names none) is in VND.
CREATE PROCEDURE GA_spEntryDetail_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN AccountID VARCHAR(50),
    IN Debit DECIMAL(18,4), IN Credit DECIMAL(18,4), IN OrglAmt DECIMAL(18,4), IN DebtObjID VARCHAR(50), IN DebtID VARCHAR(50),
    IN OrglID VARCHAR(10), IN OrglRate DECIMAL(18,4), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50),
    IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN OffsetID VARCHAR(10), IN VatID VARCHAR(20), IN VatAcctID VARCHAR(50),
    IN BaseAmtBefVat DECIMAL(18,4), IN BaseAmtVat DECIMAL(18,4), IN InvName VARCHAR(250), IN InvAddr VARCHAR(250),
    IN InvForm VARCHAR(20), IN InvSeri VARCHAR(20), IN InvNo VARCHAR(250), IN InvDate DATE, IN InvCode VARCHAR(20),
    IN InvRemark VARCHAR(250), IN InvMode VARCHAR(50), IN InvRank INT, IN IsImpInv BOOLEAN, IN CFID VARCHAR(5),
    IN BankRowID VARCHAR(50), IN PRDRowID VARCHAR(20), IN PRMRowID VARCHAR(20), IN iRow INT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    IF IFNULL(AccountID, '') <> '' OR IFNULL(Debit, 0) <> 0 OR IFNULL(Credit, 0) <> 0 THEN
        REPLACE INTO GA_tblEntryDetail (RowID, MRowID, SessionID, AccountID, Debit, Credit, OrglAmt, DebtObjID, DebtID, OrglID, OrglRate,
            ProjID, JobID, CostID, Remark1, Remark2, OffsetID, VatID, VatAcctID, BaseAmtBefVat, BaseAmtVat, InvName, InvAddr, InvForm,
            InvSeri, InvNo, InvDate, InvCode, InvRemark, InvMode, InvRank, IsImpInv, CFID, BankRowID, PRDRowID, PRMRowID, iRow)
        VALUES (vID, '', SessionID, IFNULL(AccountID, ''), IFNULL(Debit, 0), IFNULL(Credit, 0), IFNULL(OrglAmt, 0), IFNULL(DebtObjID, ''),
            IFNULL(DebtID, ''), IFNULL(NULLIF(OrglID, ''), 'VND'), IFNULL(OrglRate, 1), IFNULL(ProjID, ''), IFNULL(JobID, ''), IFNULL(CostID, ''),
            IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(OffsetID, '1'), IFNULL(VatID, ''), IFNULL(VatAcctID, ''),
            IFNULL(BaseAmtBefVat, 0), IFNULL(BaseAmtVat, 0), IFNULL(InvName, ''), IFNULL(InvAddr, ''), IFNULL(InvForm, ''),
            IFNULL(InvSeri, ''), IFNULL(InvNo, ''), InvDate, IFNULL(InvCode, ''), IFNULL(InvRemark, ''), IFNULL(InvMode, ''),
            IFNULL(InvRank, 0), IFNULL(IsImpInv, 0), IFNULL(CFID, ''), IFNULL(BankRowID, ''), IFNULL(PRDRowID, ''), IFNULL(PRMRowID, ''),
            IFNULL(iRow, 0));
    END IF;
END //

-- Stages the delivery, invoice and customs data of a save under SessionID (GA_clsEntryDev.DevSave).
CREATE PROCEDURE GA_spEntryDev_Save1(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN IsCleared BOOLEAN, IN DevTruckID VARCHAR(50),
    IN DevAddrID VARCHAR(50), IN DevShipper VARCHAR(250), IN DevReceiver VARCHAR(250), IN DevDriver VARCHAR(250), IN DevTruck VARCHAR(250),
    IN DevAddr VARCHAR(500), IN DevTel VARCHAR(100), IN DevRemark VARCHAR(500), IN Invoice VARCHAR(250), IN InvForm VARCHAR(50),
    IN InvSeri VARCHAR(50), IN InvNo VARCHAR(250), IN InvDate DATE, IN InvName VARCHAR(250), IN InvAddr VARCHAR(500),
    IN InvCode VARCHAR(50), IN InvIDNo VARCHAR(50), IN InvBuyer VARCHAR(250), IN InvMode VARCHAR(50), IN InvRemark VARCHAR(500),
    IN CusNo VARCHAR(50), IN CusDate DATE, IN CusNationID VARCHAR(50), IN CusText VARCHAR(500), IN CusItem VARCHAR(500),
    IN CusTruck VARCHAR(250), IN iSave TINYINT, IN DevMobile VARCHAR(100), IN DevWeigh VARCHAR(100))
BEGIN
    DECLARE vWeigh VARCHAR(100) DEFAULT '';
    DECLARE vBank VARCHAR(50) DEFAULT '';
    SELECT v.DevWeigh, v.BankRowID INTO vWeigh, vBank FROM GA_tblEntryDev v WHERE v.MRowID = MRowID AND v.SessionID = '' LIMIT 1;
    DELETE v FROM GA_tblEntryDev v WHERE v.SessionID = SessionID;
    INSERT INTO GA_tblEntryDev (MRowID, SessionID, IsCleared, DevTruckID, DevAddrID, DevShipper, DevReceiver, DevDriver, DevTruck, DevAddr,
        DevTel, DevWeigh, DevRemark, Invoice, InvForm, InvSeri, InvNo, InvDate, InvName, InvAddr, InvCode, InvIDNo, InvBuyer, InvMode,
        InvRemark, CusNo, CusDate, CusNationID, CusText, CusItem, CusTruck, DevMobile, BankRowID)
    VALUES (IFNULL(MRowID, ''), SessionID, IFNULL(IsCleared, 0), IFNULL(DevTruckID, ''), IFNULL(DevAddrID, ''), IFNULL(DevShipper, ''),
        IFNULL(DevReceiver, ''), IFNULL(DevDriver, ''), IFNULL(DevTruck, ''), IFNULL(DevAddr, ''), IFNULL(DevTel, ''), IFNULL(DevWeigh, vWeigh),
        IFNULL(DevRemark, ''), IFNULL(Invoice, ''), IFNULL(InvForm, ''), IFNULL(InvSeri, ''), IFNULL(InvNo, ''), InvDate,
        IFNULL(InvName, ''), IFNULL(InvAddr, ''), IFNULL(InvCode, ''), IFNULL(InvIDNo, ''), IFNULL(InvBuyer, ''), IFNULL(InvMode, ''),
        IFNULL(InvRemark, ''), IFNULL(CusNo, ''), CusDate, IFNULL(CusNationID, ''), IFNULL(CusText, ''), IFNULL(CusItem, ''),
        IFNULL(CusTruck, ''), IFNULL(DevMobile, ''), vBank);
END //

-- Links the delivery address (with its receiver, address and tel, and its customer's remark), weight and bank row to a saved entry; what is
-- sent empty stays as stored.
CREATE PROCEDURE GA_spEntryDev_Set(IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN DevAddrID VARCHAR(50), IN DevWeigh VARCHAR(100),
    IN BankRowID VARCHAR(50), IN LoginID VARCHAR(20))
BEGIN
    INSERT IGNORE INTO GA_tblEntryDev (MRowID, SessionID) VALUES (MRowID, '');
    UPDATE GA_tblEntryDev v LEFT JOIN CL_tblObjectAddr a ON a.MRowID = DevAddrID LEFT JOIN CL_tblObjectList c ON c.ObjectID = a.ObjectID
       SET v.DevAddrID = IF(IFNULL(DevAddrID, '') = '', v.DevAddrID, DevAddrID), v.DevReceiver = IFNULL(a.Name, v.DevReceiver),
           v.DevAddr = IFNULL(a.Addr, v.DevAddr), v.DevTel = IFNULL(a.Tel, v.DevTel), v.DevRemark = IFNULL(c.Remark, v.DevRemark), v.DevWeigh = IF(IFNULL(DevWeigh, '') = '', v.DevWeigh, DevWeigh),
           v.BankRowID = IF(IFNULL(BankRowID, '') = '', v.BankRowID, BankRowID), v.LoginID = IFNULL(LoginID, '')
     WHERE v.MRowID = MRowID AND v.SessionID = '';
END //

-- The closing lines of a period (GA_clsEntry.Closing): each revenue/expense account (5*-8*) of the branch (IsBranch: all branches)
-- is closed into the result account 911, and 911's balance into the profit account 421, one offset group a pair.
CREATE PROCEDURE GA_spClosing_Calc(IN PeriodID VARCHAR(10), IN BranchID VARCHAR(10), IN iData TINYINT, IN `911` VARCHAR(50),
    IN `421` VARCHAR(50), IN IsBranch BOOLEAN)
BEGIN
    DECLARE vD1 DATE; DECLARE vD2 DATE; DECLARE vNet DECIMAL(18,4);
    SELECT p.Date1, p.Date2 INTO vD1, vD2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpClosing;
    CREATE TEMPORARY TABLE GA_tmpClosing AS
    SELECT d.AccountID, SUM(d.Debit - d.Credit) AS Bal
      FROM GA_tblEntry e JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
     WHERE e.DocumentDate BETWEEN vD1 AND vD2 AND (IsBranch OR e.BranchID = BranchID) AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
       AND LEFT(d.AccountID, 1) IN ('5', '6', '7', '8') AND d.AccountID NOT LIKE CONCAT(`911`, '%')
     GROUP BY d.AccountID
    HAVING SUM(d.Debit - d.Credit) <> 0;
    SELECT IFNULL(SUM(t.Bal), 0) INTO vNet FROM GA_tmpClosing t;
    SELECT '' AS RowID, '' AS MRowID, x.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, IFNULL(a.iAccount, 9) AS iAccount,
           x.Debit, x.Credit, x.Debit + x.Credit AS OrglAmt, '' AS DebtObjID, '' AS DebtObjName, '' AS DebtID, '' AS RefID, 'VND' AS OrglID,
           1 AS OrglRate, '' AS ProjID, '' AS JobID, '' AS JobName1, '' AS CostID, '' AS CostName1, x.Remark1, x.Remark2, x.OffsetID,
           '' AS VatID, '' AS VatAcctID, 0 AS BaseAmtBefVat, 0 AS BaseAmtVat, 0 AS BaseAmtAftVat, '' AS InvName, '' AS InvAddr, '' AS InvForm,
           '' AS InvSeri, '' AS InvNo, NULL AS InvDate, '' AS InvCode, '' AS InvRemark, '' AS InvMode, 0 AS InvRank, 0 AS IsImpInv,
           '' AS CFID, '' AS BankRowID, '' AS PRDRowID, '' AS PRMRowID, x.iRow, 0 AS iLocked
      FROM (SELECT t.AccountID, IF(t.Bal < 0, -t.Bal, 0) AS Debit, IF(t.Bal > 0, t.Bal, 0) AS Credit,
                   CONCAT('Kết chuyển ', t.AccountID, ' sang ', `911`) AS Remark1, CONCAT('Closing ', t.AccountID) AS Remark2,
                   CAST(ROW_NUMBER() OVER (ORDER BY t.AccountID) AS CHAR) AS OffsetID, ROW_NUMBER() OVER (ORDER BY t.AccountID) * 2 - 1 AS iRow
              FROM GA_tmpClosing t
            UNION ALL
            SELECT `911`, IF(t.Bal > 0, t.Bal, 0), IF(t.Bal < 0, -t.Bal, 0), CONCAT('Kết chuyển ', t.AccountID, ' sang ', `911`),
                   CONCAT('Closing ', t.AccountID), CAST(ROW_NUMBER() OVER (ORDER BY t.AccountID) AS CHAR), ROW_NUMBER() OVER (ORDER BY t.AccountID) * 2
              FROM GA_tmpClosing t
            UNION ALL
            SELECT `911`, IF(vNet < 0, -vNet, 0), IF(vNet > 0, vNet, 0), CONCAT('Kết chuyển lãi lỗ sang ', `421`), 'Closing profit', 'KQ', 100000
              FROM DUAL WHERE vNet <> 0
            UNION ALL
            SELECT `421`, IF(vNet > 0, vNet, 0), IF(vNet < 0, -vNet, 0), CONCAT('Kết chuyển lãi lỗ sang ', `421`), 'Closing profit', 'KQ', 100001
              FROM DUAL WHERE vNet <> 0) x
      LEFT JOIN CL_tblAccountList a ON a.AccountID = x.AccountID
     ORDER BY x.iRow;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpClosing;
END //

-- Finds the vouchers between Date1 and Date2 with a fault of kind iOption (1 a line on a missing or parent account, 2 an offset
-- group whose debits and credits differ, 3 no lines, 4 debits and credits that differ), after re-posting them when IsRePost.
CREATE PROCEDURE GA_spChecking_Run(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN iOption TINYINT, IN IsRePost BOOLEAN,
    IN UserID VARCHAR(20))
BEGIN
    IF IsRePost THEN CALL GA_spEntry_Post(SessionID, '', '', '', Date1, Date2); END IF;
    DELETE c FROM GA_tblChecking c WHERE c.SessionID = SessionID;
    INSERT INTO GA_tblChecking (SessionID, MRowID, ErrorText)
    SELECT SessionID, e.MRowID,
           CASE iOption WHEN 1 THEN 'Tài khoản không có hoặc là tài khoản tổng hợp' WHEN 2 THEN 'Không đối ứng'
                        WHEN 3 THEN 'Không hạch toán' ELSE 'Nợ và Có không cân' END
      FROM GA_tblEntry e
     WHERE e.DocumentDate BETWEEN Date1 AND Date2
       AND CASE iOption
           WHEN 1 THEN EXISTS (SELECT 1 FROM GA_tblEntryDetail d LEFT JOIN CL_tblAccountList a ON a.AccountID = d.AccountID
                                WHERE d.MRowID = e.MRowID AND d.SessionID = '' AND (a.AccountID IS NULL OR a.IsParent = 1))
           WHEN 2 THEN EXISTS (SELECT 1 FROM GA_tblEntryDetail d WHERE d.MRowID = e.MRowID AND d.SessionID = ''
                                GROUP BY d.OffsetID HAVING SUM(d.Debit) <> SUM(d.Credit))
           WHEN 3 THEN NOT EXISTS (SELECT 1 FROM GA_tblEntryDetail d WHERE d.MRowID = e.MRowID AND d.SessionID = '')
           ELSE (SELECT IFNULL(SUM(d.Debit - d.Credit), 0) FROM GA_tblEntryDetail d WHERE d.MRowID = e.MRowID AND d.SessionID = '') <> 0
           END;
    SELECT e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, e.BranchID, e.Memo1, e.ObjectID, c.ErrorText,
           (SELECT IFNULL(SUM(d.Debit), 0) FROM GA_tblEntryDetail d WHERE d.MRowID = e.MRowID AND d.SessionID = '') AS Debit,
           (SELECT IFNULL(SUM(d.Credit), 0) FROM GA_tblEntryDetail d WHERE d.MRowID = e.MRowID AND d.SessionID = '') AS Credit
      FROM GA_tblChecking c JOIN GA_tblEntry e ON e.MRowID = c.MRowID
     WHERE c.SessionID = SessionID
     ORDER BY e.TransID, e.DocumentDate, e.DocumentID;
END //

-- The lines of the vouchers the last GA_spChecking_Run of the session found.
CREATE PROCEDURE GA_spChecking_Detail(IN SessionID VARCHAR(20), IN UserID VARCHAR(20))
BEGIN
    SELECT d.MRowID, d.RowID, d.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, d.Debit, d.Credit, d.OffsetID, d.DebtObjID,
           d.ProjID, d.JobID, d.CostID, d.Remark1, d.iRow
      FROM GA_tblChecking c
      JOIN GA_tblEntryDetail d ON d.MRowID = c.MRowID AND d.SessionID = ''
      LEFT JOIN CL_tblAccountList a ON a.AccountID = d.AccountID
     WHERE c.SessionID = SessionID
     ORDER BY d.MRowID, d.iRow;
END //

DELIMITER ;

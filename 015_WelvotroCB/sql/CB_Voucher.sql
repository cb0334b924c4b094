-- Cash and bank vouchers (CB_clsVoucher, CB_frmVoucher: CP, CR, BP, BR). The header is the general entry (GA_tblEntry, which
-- holds OrglID, OrglRate, PRTypeID, ProjID); CB_tblVoucher holds its cash fields. The lines are the entry's (GA_tblEntryDetail),
-- staged under the save's SessionID by GA_spEntryDetail_Save, its delivery/invoice data GA_tblEntryDev by GA_spEntryDev_Save1.

CREATE TABLE CB_tblVoucher (
    MRowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    CashAcctID VARCHAR(50)   NOT NULL DEFAULT '',
    Payer      VARCHAR(250)  NOT NULL DEFAULT '',
    OrglAmt    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmt    DECIMAL(18,4) NOT NULL DEFAULT 0,
    DocAttach  VARCHAR(250)  NOT NULL DEFAULT '',
    DocBank    VARCHAR(250)  NOT NULL DEFAULT '',
    BankAcnoID VARCHAR(50)   NOT NULL DEFAULT ''
);

DELIMITER //

-- The vouchers of TransID that Where selects (G the voucher, A the user's right on the menu for the voucher's branch).
CREATE PROCEDURE CB_spVoucher_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @CB_TransID = TransID;
    SET @CB_sql = CONCAT('SELECT G.* FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, DATE_FORMAT(e.DocumentDate, ''%Y/%m'') AS PeriodID, ',
        'e.EntryTime, e.Memo1, e.Memo2, e.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, e.BranchID, e.TransID, e.iData, e.iApp, ',
        'e.iClosed, e.SysID, e.OrglID, e.OrglRate, e.PRTypeID, IFNULL(t.PRTypeName1, '''') AS PRTypeName1, e.ProjID, ',
        'IFNULL(c.CashAcctID, '''') AS CashAcctID, IFNULL(c.Payer, '''') AS Payer, IFNULL(c.OrglAmt, 0) AS OrglAmt, IFNULL(c.BaseAmt, 0) AS BaseAmt, ',
        'IFNULL(c.DocAttach, '''') AS DocAttach, IFNULL(c.DocBank, '''') AS DocBank, IFNULL(c.BankAcnoID, '''') AS BankAcnoID, ',
        'IFNULL((SELECT GROUP_CONCAT(DISTINCT l.RefID SEPARATOR '', '') FROM GA_tblEntryDetail d JOIN DM_tblDebtList l ON l.DebtID = d.DebtID ',
        'WHERE d.MRowID = e.MRowID AND d.SessionID = ''''), '''') AS DebtList, ',
        'IFNULL((SELECT GROUP_CONCAT(DISTINCT d.InvNo SEPARATOR '', '') FROM GA_tblEntryDetail d ',
        'WHERE d.MRowID = e.MRowID AND d.SessionID = '''' AND d.InvNo <> ''''), '''') AS InvNo, ',
        'IFNULL(b.BankNo, '''') AS BankNo, IFNULL(b.BankName, '''') AS BankName, 0 AS iColor, e.CreatorID, e.CreatedDate ',
        'FROM GA_tblEntry e LEFT JOIN CB_tblVoucher c ON c.MRowID = e.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID ',
        'LEFT JOIN CL_tblPRTypeList t ON t.PRTypeID = e.PRTypeID ',
        'LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = '''' LEFT JOIN CL_tblObjectBank b ON b.MRowID = v.BankRowID ',
        'WHERE e.TransID = ?) G ',
        'LEFT JOIN (SELECT a.BranchID AS aBranchID, a.iSPC FROM AD_tblMenuAllow a WHERE a.UserID = ? AND a.MenuID = ?) A ON A.aBranchID = G.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY G.DocumentDate, G.DocumentID');
    PREPARE CB_stmt FROM @CB_sql;
    EXECUTE CB_stmt USING @CB_TransID, UserID, @CB_TransID;
    DEALLOCATE PREPARE CB_stmt;
END //

-- Adds or changes a voucher and puts the lines and delivery data staged under SessionID in place of its old ones.
CREATE PROCEDURE CB_spVoucher_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN iData TINYINT, IN iApp TINYINT,
    IN iClosed TINYINT, IN SysID VARCHAR(20), IN CashAcctID VARCHAR(50), IN PRTypeID VARCHAR(50), IN ProjID VARCHAR(50),
    IN Payer VARCHAR(250), IN OrglID VARCHAR(10), IN OrglRate DECIMAL(18,4), IN OrglAmt DECIMAL(18,4), IN BaseAmt DECIMAL(18,4),
    IN DocAttach VARCHAR(250), IN DocBank VARCHAR(250), IN BankAcnoID VARCHAR(50), IN CreatorID VARCHAR(20), IN iSave TINYINT,
    IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO GA_tblEntry (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE GA_tblEntry e
       SET e.DocumentID = IFNULL(DocumentID, ''), e.DocumentDate = DocumentDate, e.Memo1 = IFNULL(Memo1, ''), e.Memo2 = IFNULL(Memo2, ''),
           e.ObjectID = IFNULL(ObjectID, ''), e.BranchID = IFNULL(BranchID, ''), e.TransID = IFNULL(TransID, ''), e.iData = IFNULL(iData, 1),
           e.iApp = IFNULL(iApp, 3), e.iClosed = IFNULL(iClosed, 0), e.SysID = IFNULL(SysID, ''), e.OrglID = IFNULL(OrglID, 'VND'),
           e.OrglRate = IFNULL(OrglRate, 1), e.PRTypeID = IFNULL(PRTypeID, ''), e.ProjID = IFNULL(ProjID, ''), e.IsPosted = 0
     WHERE e.MRowID = vID;
    REPLACE INTO CB_tblVoucher (MRowID, CashAcctID, Payer, OrglAmt, BaseAmt, DocAttach, DocBank, BankAcnoID)
    VALUES (vID, IFNULL(CashAcctID, ''), IFNULL(Payer, ''), IFNULL(OrglAmt, 0), IFNULL(BaseAmt, 0), IFNULL(DocAttach, ''),
            IFNULL(DocBank, ''), IFNULL(BankAcnoID, ''));
    IF EXISTS (SELECT 1 FROM GA_tblEntryDetail d WHERE d.SessionID = SessionID AND d.MRowID = '') THEN
        DELETE d FROM GA_tblEntryDetail d WHERE d.MRowID = vID AND d.SessionID = '';
        UPDATE GA_tblEntryDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    END IF;
    IF EXISTS (SELECT 1 FROM GA_tblEntryDev v WHERE v.SessionID = SessionID) THEN
        DELETE v FROM GA_tblEntryDev v WHERE v.MRowID = vID AND v.SessionID = '';
        UPDATE GA_tblEntryDev v SET v.MRowID = vID, v.SessionID = '' WHERE v.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, IFNULL(DocumentID, '') AS DocumentID, TRUE AS IsReturn;
END //

CREATE PROCEDURE CB_spVoucher_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE d FROM GA_tblEntryDetail d WHERE d.MRowID = MRowID;
    DELETE v FROM GA_tblEntryDev v WHERE v.MRowID = MRowID;
    DELETE c FROM CB_tblVoucher c WHERE c.MRowID = MRowID;
    DELETE e FROM GA_tblEntry e WHERE e.MRowID = MRowID;
END //

-- The lines of the requests (TransID DP or DR) that a voucher takes over. IsLoad 0: the lines of the requests picked under
-- SessionID (CZ_tblSelectedList), for CB_frmVoucherGPR to pick from. IsLoad 1: the picked lines (CZ_tblItemList.dRowID under
-- SessionID; none picked: every line of the request numbered SessionID) as voucher lines: each line's account on the request's
-- side (DP debit, DR credit) before VAT, its VAT on the VAT account, and the cash account on the other side for their total.
CREATE PROCEDURE CB_spVoucher_GPR(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN CashAcctID VARCHAR(50), IN OrglID VARCHAR(10),
    IN OrglRate DECIMAL(18,4), IN IsLoad BOOLEAN)
BEGIN
    IF NOT IFNULL(IsLoad, 0) THEN
        SELECT d.RowID AS PRDRowID, q.MRowID AS PRMRowID, q.DocumentID, q.DocumentDate, d.AccountID, d.DebtObjID,
               IFNULL(o.ObjectName1, '') AS DebtObjName, d.OrglID, d.OrglRate, d.OrglAmt1, d.BaseAmt1, d.VatID, d.OrglAmt2, d.BaseAmt2,
               d.OrglAmt, d.BaseAmt, d.ProjID, d.JobID, d.CostID, d.InvNo, d.InvDate, d.Remark1, d.iRow
          FROM CZ_tblSelectedList s
          JOIN CB_tblRequire q ON q.MRowID = s.MRowID AND q.TransID = TransID
          JOIN CB_tblRequireDetail d ON d.MRowID = q.MRowID AND d.SessionID = ''
          LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.DebtObjID
         WHERE s.SessionID = SessionID
         ORDER BY q.DocumentDate, q.DocumentID, d.iRow;
    ELSE
        DROP TEMPORARY TABLE IF EXISTS CB_tmpGPR;
        CREATE TEMPORARY TABLE CB_tmpGPR AS
        SELECT d.*, q.Memo1 AS QMemo1, IFNULL(v.VatAcctID, '') AS VatAcctID
          FROM CB_tblRequireDetail d
          JOIN CB_tblRequire q ON q.MRowID = d.MRowID AND q.TransID = TransID
          LEFT JOIN CL_tblVatList v ON v.VatID = d.VatID
         WHERE d.SessionID = ''
           AND (d.RowID IN (SELECT i.dRowID FROM CZ_tblItemList i WHERE i.SessionID = SessionID)
                OR (NOT EXISTS (SELECT 1 FROM CZ_tblItemList i2 WHERE i2.SessionID = SessionID) AND q.DocumentID = SessionID));
        SELECT '' AS RowID, '' AS MRowID, x.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, IFNULL(a.iAccount, 9) AS iAccount,
               IF(TransID = 'DP' XOR x.IsCash, x.BaseAmt, 0) AS Debit, IF(TransID = 'DP' XOR x.IsCash, 0, x.BaseAmt) AS Credit, x.OrglAmt,
               x.DebtObjID, IFNULL(o.ObjectName1, '') AS DebtObjName, x.DebtID, '' AS RefID, IFNULL(OrglID, 'VND') AS OrglID,
               IFNULL(OrglRate, 1) AS OrglRate, x.ProjID, x.JobID, '' AS JobName1, x.CostID, '' AS CostName1, x.Remark1, '' AS Remark2,
               '1' AS OffsetID, x.VatID, x.VatAcctID, x.BaseAmtBefVat, x.BaseAmtVat, x.BaseAmtBefVat + x.BaseAmtVat AS BaseAmtAftVat,
               x.InvName, x.InvAddr, '' AS InvForm, x.InvSeri, x.InvNo, x.InvDate, x.InvCode, x.InvRemark, x.InvMode, 0 AS InvRank,
               x.IsImpInv, '' AS CFID, '' AS BankNo, '' AS BankRowID, x.PRDRowID, x.PRMRowID, x.iRow, 0 AS iLocked
          FROM (SELECT t.AccountID, FALSE AS IsCash, t.BaseAmt1 AS BaseAmt, t.OrglAmt1 AS OrglAmt, t.DebtObjID, t.DebtID, t.ProjID, t.JobID,
                       t.CostID, t.Remark1, t.VatID, t.VatAcctID, t.BaseAmt1 AS BaseAmtBefVat, t.BaseAmt2 AS BaseAmtVat, t.InvName, t.InvAddr,
                       t.InvSeri, t.InvNo, t.InvDate, t.InvCode, t.InvRemark, t.InvMode, t.IsImpInv, t.RowID AS PRDRowID, t.MRowID AS PRMRowID,
                       t.iRow * 2 AS iRow
                  FROM CB_tmpGPR t
                UNION ALL
                SELECT t.VatAcctID, FALSE, t.BaseAmt2, t.OrglAmt2, t.DebtObjID, '', t.ProjID, t.JobID, t.CostID, t.Remark1, '', '', 0, 0,
                       '', '', '', '', NULL, '', '', '', 0, t.RowID, t.MRowID, t.iRow * 2 + 1
                  FROM CB_tmpGPR t WHERE t.BaseAmt2 <> 0
                UNION ALL
                SELECT CashAcctID, TRUE, SUM(t.BaseAmt), SUM(t.OrglAmt), MIN(t.DebtObjID), '', '', '', '', MIN(t.QMemo1), '', '', 0, 0,
                       '', '', '', '', NULL, '', '', '', 0, '', '', 0
                  FROM CB_tmpGPR t HAVING COUNT(*) > 0) x
          LEFT JOIN CL_tblAccountList a ON a.AccountID = x.AccountID
          LEFT JOIN CL_tblObjectList o ON o.ObjectID = x.DebtObjID
         ORDER BY x.iRow;
        DROP TEMPORARY TABLE IF EXISTS CB_tmpGPR;
    END IF;
END //

DELIMITER ;

DELIMITER //

-- The print rows of the vouchers picked under SessionID (CZ_tblSelectedList, Func.ListPrt), or of voucher number EntryID, one a
-- line with its header: z<OutputName>_CB_tmpVoucher (CB_prtVoucherCP/CR/BP/BR).
CREATE PROCEDURE CB_prtVoucher1(IN EntryID VARCHAR(50), IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SET @CB_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_CB_tmpVoucher`');
    SET @CB_sql = CONCAT('DROP TABLE IF EXISTS ', @CB_tbl);
    PREPARE CB_stmt FROM @CB_sql; EXECUTE CB_stmt; DEALLOCATE PREPARE CB_stmt;
    SET @CB_sql = CONCAT('CREATE TABLE ', @CB_tbl, ' AS SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.BranchID, e.Memo1, e.Memo2, ',
        'e.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, IFNULL(o.Address1, '''') AS Address1, IFNULL(c.Payer, '''') AS Payer, ',
        'IFNULL(c.CashAcctID, '''') AS CashAcctID, e.OrglID, e.OrglRate, IFNULL(c.OrglAmt, 0) AS OrglAmt0, IFNULL(c.BaseAmt, 0) AS BaseAmt0, ',
        'IFNULL(c.DocAttach, '''') AS DocAttach, IFNULL(c.DocBank, '''') AS DocBank, IFNULL(c.BankAcnoID, '''') AS BankAcnoID, ',
        'IFNULL(k.BankNo, '''') AS BankNo, IFNULL(k.BankName, '''') AS BankName, d.AccountID, IFNULL(a.AccountName1, '''') AS AccountName1, ',
        'd.Debit, d.Credit, d.OrglAmt, d.DebtObjID, d.Remark1, d.OffsetID, d.iRow, e.CreatorID ',
        'FROM GA_tblEntry e JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = '''' ',
        'LEFT JOIN CB_tblVoucher c ON c.MRowID = e.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID ',
        'LEFT JOIN CL_tblAccountList a ON a.AccountID = d.AccountID LEFT JOIN CL_tblBankAcno k ON k.BankAcnoID = c.BankAcnoID ',
        'WHERE e.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?) OR (? <> '''' AND e.DocumentID = ?) ',
        'ORDER BY e.DocumentDate, e.DocumentID, d.iRow');
    SET @CB_Session = IFNULL(SessionID, ''), @CB_Entry = IFNULL(EntryID, '');
    PREPARE CB_stmt FROM @CB_sql; EXECUTE CB_stmt USING @CB_Session, @CB_Entry, @CB_Entry; DEALLOCATE PREPARE CB_stmt;
END //

-- The voucher that a purchase receipt's cash or bank payment (PM_frmReceiveCP) saved as number EntryID, as CB_prtVoucher1 prints it.
CREATE PROCEDURE CB_prtVoucher(IN SessionID VARCHAR(20), IN EntryID VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    CALL CB_prtVoucher1(EntryID, SessionID, OutputName);
END //

-- The list of beneficiaries (CB_prtVoucherBP's UList) of the vouchers picked under SessionID, or of voucher number EntryID: each line
-- paid out (its debit) with its beneficiary (the line's object, else the voucher's) and the bank account paid into (the line's, else
-- the voucher's, else the beneficiary's default one): z<OutputName>_CB_tmpVoucherList.
CREATE PROCEDURE CB_prtVoucher2(IN EntryID VARCHAR(50), IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SET @CB_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_CB_tmpVoucherList`');
    SET @CB_sql = CONCAT('DROP TABLE IF EXISTS ', @CB_tbl);
    PREPARE CB_stmt FROM @CB_sql; EXECUTE CB_stmt; DEALLOCATE PREPARE CB_stmt;
    SET @CB_sql = CONCAT('CREATE TABLE ', @CB_tbl, ' AS SELECT x.MRowID, x.DocumentID, x.DocumentDate, x.BranchID, x.ObjectID, ',
        'IFNULL(NULLIF(b.OwnerName, ''''), IFNULL(o.ObjectName1, '''')) AS ObjectName1, IFNULL(b.BankNo, '''') AS BankNo, ',
        'IFNULL(b.BankName, '''') AS BankName, IFNULL(b.BankBranch, '''') AS BankBranch, x.OrglID, x.OrglAmt, x.BaseAmt, x.Remark1, x.iRow ',
        'FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.BranchID, IF(d.DebtObjID <> '''', d.DebtObjID, e.ObjectID) AS ObjectID, ',
        'COALESCE(NULLIF(d.BankRowID, ''''), NULLIF(v.BankRowID, ''''), (SELECT MIN(k.MRowID) FROM CL_tblObjectBank k ',
        'WHERE k.ObjectID = IF(d.DebtObjID <> '''', d.DebtObjID, e.ObjectID) AND k.IsDefault = 1)) AS BankRowID, ',
        'd.OrglID, d.OrglAmt, d.Debit AS BaseAmt, IF(d.Remark1 <> '''', d.Remark1, e.Memo1) AS Remark1, d.iRow ',
        'FROM GA_tblEntry e JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = '''' AND d.Debit <> 0 ',
        'LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = '''' ',
        'WHERE e.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?) OR (? <> '''' AND e.DocumentID = ?)) x ',
        'LEFT JOIN CL_tblObjectList o ON o.ObjectID = x.ObjectID LEFT JOIN CL_tblObjectBank b ON b.MRowID = x.BankRowID ',
        'ORDER BY x.DocumentDate, x.DocumentID, x.iRow');
    SET @CB_Session = IFNULL(SessionID, ''), @CB_Entry = IFNULL(EntryID, '');
    PREPARE CB_stmt FROM @CB_sql; EXECUTE CB_stmt USING @CB_Session, @CB_Entry, @CB_Entry; DEALLOCATE PREPARE CB_stmt;
END //

DELIMITER ;

DELIMITER //

-- The voucher lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_CB_tmpVoucherDetail (AccountID, Debit, Credit,
-- DebtObjID, Remark1), in GA_spEntryDetail_Load's columns: they take the place of the voucher's lines (CB_clsVoucher.DetailExcel).
CREATE PROCEDURE CB_spVoucherDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @CB_sql = CONCAT('SELECT '''' AS RowID, '''' AS MRowID, s.AccountID, IFNULL(a.AccountName1, '''') AS AccountName1, IFNULL(a.iAccount, 9) AS iAccount, ',
        'CAST(IFNULL(s.Debit, 0) AS DECIMAL(18,4)) AS Debit, CAST(IFNULL(s.Credit, 0) AS DECIMAL(18,4)) AS Credit, ',
        'CAST(IFNULL(s.Debit, 0) AS DECIMAL(18,4)) + CAST(IFNULL(s.Credit, 0) AS DECIMAL(18,4)) AS OrglAmt, IFNULL(s.DebtObjID, '''') AS DebtObjID, ',
        'IFNULL(o.ObjectName1, '''') AS DebtObjName, '''' AS DebtID, '''' AS RefID, ''VND'' AS OrglID, 1.0 AS OrglRate, '''' AS ProjID, '''' AS JobID, ',
        ''''' AS JobName1, '''' AS CostID, '''' AS CostName1, IFNULL(s.Remark1, '''') AS Remark1, '''' AS Remark2, ''1'' AS OffsetID, '''' AS VatID, ',
        ''''' AS VatAcctID, 0.0 AS BaseAmtBefVat, 0.0 AS BaseAmtVat, 0.0 AS BaseAmtAftVat, '''' AS InvName, '''' AS InvAddr, '''' AS InvForm, ',
        ''''' AS InvSeri, '''' AS InvNo, NULL AS InvDate, '''' AS InvCode, '''' AS InvRemark, '''' AS InvMode, 0 AS InvRank, 0 AS IsImpInv, ',
        ''''' AS CFID, '''' AS BankNo, '''' AS BankRowID, '''' AS PRDRowID, '''' AS PRMRowID, ROW_NUMBER() OVER () AS iRow, 0 AS iLocked FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_CB_tmpVoucherDetail'), '`', '``'), '` s LEFT JOIN CL_tblAccountList a ON a.AccountID = s.AccountID ',
        'LEFT JOIN CL_tblObjectList o ON o.ObjectID = s.DebtObjID');
    PREPARE CB_stmt FROM @CB_sql;
    EXECUTE CB_stmt;
    DEALLOCATE PREPARE CB_stmt;
END //

DELIMITER ;

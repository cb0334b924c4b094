-- DM's reports: each computes from the journal lines (GA_tblEntryDetail of GA_tblEntry, debit positive) on the debt accounts, and,
-- for the document reports, from the debt documents (DM_tblDebtList) that the lines carry in DebtID; each writes its rows as
-- z<OutputName>_DM_tmp<Name>1 (print) and 2 (pivot) and returns them. The common filters: AccountID '', '%' all, '<Listed>' the
-- accounts picked under SessionID (ListID CLA), else the accounts under it, and always within ListID ('1%' receivable, '3%'
-- payable); ObjGrpID and ObjectID the same ('<Listed>': CLOG, CLO); iData 0 every data set; the branches typed or picked in the
-- branch picker (ADB) under SessionID, none every branch; IsBranch (a print grouping by branch) leaves the rows as they are.

DELIMITER //

-- Whether a value passes a report picker's filter, as PM_fnPick reads it ('' or '%' all, '<Listed>' the codes picked under SessionID for
-- the list, else LIKE), an account with its sub-accounts; the branch picker (ADB), sent by SessionID alone, as CZ_fnBranch reads it.
CREATE FUNCTION DM_fnIn(pSessionID VARCHAR(50), pListID VARCHAR(20), pValue VARCHAR(50), pFilter VARCHAR(50)) RETURNS BOOLEAN
    READS SQL DATA
BEGIN
    IF pListID = 'ADB' THEN RETURN CZ_fnBranch(pSessionID, 'ADB', pValue); END IF;
    RETURN PM_fnPick(pSessionID, pListID, IF(pListID = 'CLA' AND IFNULL(pFilter, '') NOT IN ('', '%', '<Listed>'), CONCAT(pFilter, '%'), pFilter),
                     IFNULL(pValue, ''));
END //

-- The lines up to Date2 on debt accounts (iAccount 3) that pass the filters, in the session table DM_tmpLine; the line's object is its debt object, else the
-- voucher's; a VND line's original amount is its VND amount, as DM_spDebtBal_Calc1 reads it.
CREATE PROCEDURE DM_spReport_Line(IN SessionID VARCHAR(50), IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN ListID VARCHAR(20), IN iData TINYINT, IN IsBranch BOOLEAN)
BEGIN
    DECLARE vAcct VARCHAR(51) DEFAULT IF(IFNULL(AccountID, '') IN ('', '%', '<Listed>'), '%', CONCAT(AccountID, '%'));
    DECLARE vGrp VARCHAR(51) DEFAULT IF(IFNULL(ObjGrpID, '') IN ('', '%', '<Listed>'), '%', CONCAT(ObjGrpID, '%'));
    DECLARE vObj VARCHAR(51) DEFAULT IF(IFNULL(ObjectID, '') IN ('', '%', '<Listed>'), '%', ObjectID);
    DROP TEMPORARY TABLE IF EXISTS DM_tmpLine;
    CREATE TEMPORARY TABLE DM_tmpLine AS
    SELECT e.MRowID, d.RowID, e.TransID, e.DocumentID, e.DocumentDate, e.Memo1, e.BranchID, d.AccountID,
           IF(d.DebtObjID = '', e.ObjectID, d.DebtObjID) AS ObjectID, d.DebtID, d.Debit, d.Credit,
           IF(d.OrglID = 'VND', d.Debit, IF(d.Debit > 0, d.OrglAmt, 0)) AS OrglDeb, IF(d.OrglID = 'VND', d.Credit, IF(d.Credit > 0, d.OrglAmt, 0)) AS OrglCrd,
           d.OrglID, d.OrglRate, d.Remark1,
           IFNULL((SELECT GROUP_CONCAT(DISTINCT o.AccountID) FROM GA_tblEntryDetail o
                    WHERE o.MRowID = d.MRowID AND o.SessionID = '' AND o.OffsetID = d.OffsetID AND o.RowID <> d.RowID
                      AND SIGN(o.Debit - o.Credit) = SIGN(d.Credit - d.Debit)), '') AS OffAcctID, d.iRow
      FROM GA_tblEntry e JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
      JOIN CL_tblAccountList c ON c.AccountID = d.AccountID AND c.iAccount = 3
      LEFT JOIN CL_tblObjectList b ON b.ObjectID = IF(d.DebtObjID = '', e.ObjectID, d.DebtObjID)
     WHERE e.DocumentDate <= Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData) AND DM_fnIn(SessionID, 'ADB', e.BranchID, '')
       AND d.AccountID LIKE vAcct AND d.AccountID LIKE IFNULL(NULLIF(ListID, ''), '%')
       AND (IFNULL(AccountID, '') <> '<Listed>' OR d.AccountID IN
            (SELECT p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = 'CLA'))
       AND IFNULL(b.ObjGrpID, '') LIKE vGrp
       AND (IFNULL(ObjGrpID, '') <> '<Listed>' OR b.ObjGrpID IN
            (SELECT p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = 'CLOG'))
       AND IF(d.DebtObjID = '', e.ObjectID, d.DebtObjID) LIKE vObj
       AND (IFNULL(ObjectID, '') <> '<Listed>' OR IF(d.DebtObjID = '', e.ObjectID, d.DebtObjID) IN
            (SELECT p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = 'CLO'));
END //

-- Writes the session table DM_tmpOut as z<OutputName>_DM_tmp<Name>1 and 2; returns its rows when IsReturn.
CREATE PROCEDURE DM_spReport_Output(IN OutputName VARCHAR(100), IN Name VARCHAR(50), IN IsReturn BOOLEAN)
BEGIN
    DECLARE i INT DEFAULT 1;
    WHILE i <= 2 DO
        SET @DM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_DM_tmp', Name, i), '`', '``'), '`');
        SET @DM_sql = CONCAT('DROP TABLE IF EXISTS ', @DM_tbl);
        PREPARE DM_stmt FROM @DM_sql; EXECUTE DM_stmt; DEALLOCATE PREPARE DM_stmt;
        SET @DM_sql = CONCAT('CREATE TABLE ', @DM_tbl, ' AS SELECT o.* FROM DM_tmpOut o');
        PREPARE DM_stmt FROM @DM_sql; EXECUTE DM_stmt; DEALLOCATE PREPARE DM_stmt;
        SET i = i + 1;
    END WHILE;
    IF IFNULL(IsReturn, 1) THEN SELECT o.* FROM DM_tmpOut o; END IF;
    DROP TEMPORARY TABLE IF EXISTS DM_tmpOut;
    DROP TEMPORARY TABLE IF EXISTS DM_tmpLine;
END //

-- Each document's opening (A, before Date1), period (B) and closing (C) balances, base and currency, debit and credit sides.
CREATE PROCEDURE DM_rptDebtTrial(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN ListID VARCHAR(20), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL DM_spReport_Line(SessionID, Date2, AccountID, ObjGrpID, ObjectID, ListID, iData, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS DM_tmpOut;
    CREATE TEMPORARY TABLE DM_tmpOut AS
    SELECT t.DebtID, l.RefID, l.RefDate, l.DebtDate, l.DueDate, t.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, t.ObjectID,
           IFNULL(o.ObjectName1, '') AS ObjectName1, l.InvRemark, l.OrglID, l.OrglRate,
           IF(t.BalA > 0, t.BalA, 0) AS BaseDebA, IF(t.BalA < 0, -t.BalA, 0) AS BaseCrdA, t.DebB AS BaseDebB, t.CrdB AS BaseCrdB,
           IF(t.BalA + t.DebB - t.CrdB > 0, t.BalA + t.DebB - t.CrdB, 0) AS BaseDebC, IF(t.BalA + t.DebB - t.CrdB < 0, t.CrdB - t.DebB - t.BalA, 0) AS BaseCrdC,
           IF(t.OBalA > 0, t.OBalA, 0) AS OrglDebA, IF(t.OBalA < 0, -t.OBalA, 0) AS OrglCrdA, t.ODebB AS OrglDebB, t.OCrdB AS OrglCrdB,
           IF(t.OBalA + t.ODebB - t.OCrdB > 0, t.OBalA + t.ODebB - t.OCrdB, 0) AS OrglDebC, IF(t.OBalA + t.ODebB - t.OCrdB < 0, t.OCrdB - t.ODebB - t.OBalA, 0) AS OrglCrdC
      FROM (SELECT x.DebtID, MIN(x.AccountID) AS AccountID, MIN(x.ObjectID) AS ObjectID,
                   SUM(IF(x.DocumentDate < Date1, x.Debit - x.Credit, 0)) AS BalA, SUM(IF(x.DocumentDate >= Date1, x.Debit, 0)) AS DebB,
                   SUM(IF(x.DocumentDate >= Date1, x.Credit, 0)) AS CrdB, SUM(IF(x.DocumentDate < Date1, x.OrglDeb - x.OrglCrd, 0)) AS OBalA,
                   SUM(IF(x.DocumentDate >= Date1, x.OrglDeb, 0)) AS ODebB, SUM(IF(x.DocumentDate >= Date1, x.OrglCrd, 0)) AS OCrdB
              FROM DM_tmpLine x WHERE x.DebtID <> '' GROUP BY x.DebtID) t
      JOIN DM_tblDebtList l ON l.DebtID = t.DebtID
      LEFT JOIN CL_tblAccountList a ON a.AccountID = t.AccountID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = t.ObjectID
     WHERE t.BalA <> 0 OR t.DebB <> 0 OR t.CrdB <> 0 OR t.OBalA <> 0 OR t.ODebB <> 0 OR t.OCrdB <> 0
     ORDER BY t.AccountID, t.ObjectID, l.DebtDate, l.RefID;
    CALL DM_spReport_Output(OutputName, 'DebtTrial', IsReturn);
END //

-- Each account, object and currency's opening, period and closing balances.
CREATE PROCEDURE DM_rptObjectTrial(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL DM_spReport_Line(SessionID, Date2, AccountID, ObjGrpID, ObjectID, '', iData, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS DM_tmpOut;
    CREATE TEMPORARY TABLE DM_tmpOut AS
    SELECT t.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, t.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, t.OrglID,
           IF(t.BalA > 0, t.BalA, 0) AS BaseDebA, IF(t.BalA < 0, -t.BalA, 0) AS BaseCrdA, t.DebB AS BaseDebB, t.CrdB AS BaseCrdB,
           IF(t.BalA + t.DebB - t.CrdB > 0, t.BalA + t.DebB - t.CrdB, 0) AS BaseDebC, IF(t.BalA + t.DebB - t.CrdB < 0, t.CrdB - t.DebB - t.BalA, 0) AS BaseCrdC,
           IF(t.OBalA > 0, t.OBalA, 0) AS OrglDebA, IF(t.OBalA < 0, -t.OBalA, 0) AS OrglCrdA, t.ODebB AS OrglDebB, t.OCrdB AS OrglCrdB,
           IF(t.OBalA + t.ODebB - t.OCrdB > 0, t.OBalA + t.ODebB - t.OCrdB, 0) AS OrglDebC, IF(t.OBalA + t.ODebB - t.OCrdB < 0, t.OCrdB - t.ODebB - t.OBalA, 0) AS OrglCrdC
      FROM (SELECT x.AccountID, x.ObjectID, x.OrglID,
                   SUM(IF(x.DocumentDate < Date1, x.Debit - x.Credit, 0)) AS BalA, SUM(IF(x.DocumentDate >= Date1, x.Debit, 0)) AS DebB,
                   SUM(IF(x.DocumentDate >= Date1, x.Credit, 0)) AS CrdB, SUM(IF(x.DocumentDate < Date1, x.OrglDeb - x.OrglCrd, 0)) AS OBalA,
                   SUM(IF(x.DocumentDate >= Date1, x.OrglDeb, 0)) AS ODebB, SUM(IF(x.DocumentDate >= Date1, x.OrglCrd, 0)) AS OCrdB
              FROM DM_tmpLine x GROUP BY x.AccountID, x.ObjectID, x.OrglID) t
      LEFT JOIN CL_tblAccountList a ON a.AccountID = t.AccountID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = t.ObjectID
     WHERE t.BalA <> 0 OR t.DebB <> 0 OR t.CrdB <> 0 OR t.OBalA <> 0 OR t.ODebB <> 0 OR t.OCrdB <> 0
     ORDER BY t.AccountID, t.ObjectID, t.OrglID;
    CALL DM_spReport_Output(OutputName, 'ObjectTrial', IsReturn);
END //

-- The ledger of each account and object: an opening line (the balance before Date1), then the lines of Date1..Date2.
CREATE PROCEDURE DM_rptLedger(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN iReport TINYINT, IN ListID VARCHAR(20),
    IN OutputName VARCHAR(100))
BEGIN
    CALL DM_spReport_Line(SessionID, Date2, AccountID, ObjGrpID, ObjectID, ListID, iData, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS DM_tmpOut;
    CREATE TEMPORARY TABLE DM_tmpOut (iLine INT, MRowID VARCHAR(20), DocumentDate DATE, DocumentID VARCHAR(50), TransID VARCHAR(10),
        AccountID VARCHAR(50), AccountName1 VARCHAR(250), ObjectID VARCHAR(50), ObjectName1 VARCHAR(250), Remark1 VARCHAR(250),
        OffAcctID VARCHAR(250), BaseDeb DECIMAL(18,4), BaseCrd DECIMAL(18,4), OrglID VARCHAR(10), OrglRate DECIMAL(18,4),
        OrglDeb DECIMAL(18,4), OrglCrd DECIMAL(18,4), iRow INT);
    INSERT INTO DM_tmpOut (iLine, MRowID, DocumentID, TransID, AccountID, ObjectID, Remark1, OffAcctID, BaseDeb, BaseCrd, OrglID,
        OrglRate, OrglDeb, OrglCrd, iRow)
    SELECT 0, '', '', '', x.AccountID, x.ObjectID, N'Số dư đầu kỳ', '', GREATEST(SUM(x.Debit - x.Credit), 0),
           GREATEST(-SUM(x.Debit - x.Credit), 0), x.OrglID, 1, GREATEST(SUM(x.OrglDeb - x.OrglCrd), 0), GREATEST(-SUM(x.OrglDeb - x.OrglCrd), 0), 0
      FROM DM_tmpLine x WHERE x.DocumentDate < Date1
     GROUP BY x.AccountID, x.ObjectID, x.OrglID HAVING SUM(x.Debit - x.Credit) <> 0 OR SUM(x.OrglDeb - x.OrglCrd) <> 0;
    INSERT INTO DM_tmpOut (iLine, MRowID, DocumentDate, DocumentID, TransID, AccountID, ObjectID, Remark1, OffAcctID, BaseDeb, BaseCrd,
        OrglID, OrglRate, OrglDeb, OrglCrd, iRow)
    SELECT 1, x.MRowID, x.DocumentDate, x.DocumentID, x.TransID, x.AccountID, x.ObjectID, x.Remark1, x.OffAcctID, x.Debit, x.Credit,
           x.OrglID, x.OrglRate, x.OrglDeb, x.OrglCrd, x.iRow
      FROM DM_tmpLine x WHERE x.DocumentDate >= Date1
     ORDER BY x.AccountID, x.ObjectID, x.DocumentDate, x.DocumentID, x.iRow;
    UPDATE DM_tmpOut o LEFT JOIN CL_tblAccountList a ON a.AccountID = o.AccountID LEFT JOIN CL_tblObjectList b ON b.ObjectID = o.ObjectID
       SET o.AccountName1 = IFNULL(a.AccountName1, ''), o.ObjectName1 = IFNULL(b.ObjectName1, '');
    CALL DM_spReport_Output(OutputName, 'Ledger', IsReturn);
END //

-- The documents' lines of Date1..Date2 (iReport 1) or each document's period totals and closing balance (else); RefID one document.
CREATE PROCEDURE DM_rptDebtLedger(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN RefID VARCHAR(50), IN iData TINYINT, IN iReport TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN ListID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL DM_spReport_Line(SessionID, Date2, AccountID, ObjGrpID, ObjectID, ListID, iData, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS DM_tmpOut;
    IF iReport = 1 THEN
        CREATE TEMPORARY TABLE DM_tmpOut AS
        SELECT l.DebtID, l.RefID, l.RefDate, l.DebtObjID, IFNULL(o.ObjectName1, '') AS ObjectName1, l.DueDate, l.InvRemark, x.MRowID,
               x.DocumentDate, x.DocumentID, x.TransID, x.Memo1, x.AccountID, x.AccountID AS DebtAcctID, x.Debit, x.Credit, x.OrglID, x.OrglDeb, x.OrglCrd, x.Remark1
          FROM DM_tmpLine x JOIN DM_tblDebtList l ON l.DebtID = x.DebtID
          LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID
         WHERE x.DocumentDate >= Date1 AND (IFNULL(RefID, '') IN ('', '%') OR l.RefID = RefID)
         ORDER BY l.DebtDate, l.RefID, x.DocumentDate, x.DocumentID, x.iRow;
    ELSE
        CREATE TEMPORARY TABLE DM_tmpOut AS
        SELECT l.DebtID, l.RefID, l.RefDate, l.DebtObjID, IFNULL(o.ObjectName1, '') AS ObjectName1, l.DueDate, l.InvRemark, l.OrglID,
               t.Debit, t.Credit, t.BaseBal, t.OrglBal
          FROM (SELECT x.DebtID, SUM(IF(x.DocumentDate >= Date1, x.Debit, 0)) AS Debit, SUM(IF(x.DocumentDate >= Date1, x.Credit, 0)) AS Credit,
                       SUM(x.Debit - x.Credit) AS BaseBal, SUM(x.OrglDeb - x.OrglCrd) AS OrglBal
                  FROM DM_tmpLine x WHERE x.DebtID <> '' GROUP BY x.DebtID) t
          JOIN DM_tblDebtList l ON l.DebtID = t.DebtID
          LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID
         WHERE (IFNULL(RefID, '') IN ('', '%') OR l.RefID = RefID) AND (t.Debit <> 0 OR t.Credit <> 0 OR t.BaseBal <> 0 OR t.OrglBal <> 0)
         ORDER BY l.DebtDate, l.RefID;
    END IF;
    CALL DM_spReport_Output(OutputName, 'DebtLedger', IsReturn);
END //

-- Each account, object and currency's balance at Date2 (a receivable's debit, a payable's credit, positive), split by its documents'
-- due dates: not yet due (BaseDue), overdue up to iAged days (1), up to twice iAged (2), beyond (3).
CREATE PROCEDURE DM_rptDebtAged(IN SessionID VARCHAR(50), IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN iAged INT, IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN ListID VARCHAR(20),
    IN OutputName VARCHAR(100))
BEGIN
    DECLARE vSign INT DEFAULT IF(IFNULL(ListID, '') LIKE '3%', -1, 1);
    DECLARE vAged INT DEFAULT IF(IFNULL(iAged, 0) <= 0, 30, iAged);
    CALL DM_spReport_Line(SessionID, Date2, AccountID, ObjGrpID, ObjectID, ListID, iData, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS DM_tmpOut;
    CREATE TEMPORARY TABLE DM_tmpOut AS
    SELECT t.AccountID, t.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, t.OrglID,
           SUM(t.Bal) AS BaseBal, SUM(IF(t.OverDay <= 0, t.Bal, 0)) AS BaseDue, SUM(IF(t.OverDay > 0 AND t.OverDay <= vAged, t.Bal, 0)) AS Base1,
           SUM(IF(t.OverDay > vAged AND t.OverDay <= 2 * vAged, t.Bal, 0)) AS Base2, SUM(IF(t.OverDay > 2 * vAged, t.Bal, 0)) AS Base3,
           SUM(t.OBal) AS OrglBal, SUM(IF(t.OverDay <= 0, t.OBal, 0)) AS OrglDue, SUM(IF(t.OverDay > 0 AND t.OverDay <= vAged, t.OBal, 0)) AS Orgl1,
           SUM(IF(t.OverDay > vAged AND t.OverDay <= 2 * vAged, t.OBal, 0)) AS Orgl2, SUM(IF(t.OverDay > 2 * vAged, t.OBal, 0)) AS Orgl3
      FROM (SELECT x.AccountID, x.ObjectID, IFNULL(l.OrglID, x.OrglID) AS OrglID, vSign * SUM(x.Debit - x.Credit) AS Bal,
                   vSign * SUM(x.OrglDeb - x.OrglCrd) AS OBal, DATEDIFF(Date2, IFNULL(MIN(l.DueDate), MIN(x.DocumentDate))) AS OverDay
              FROM DM_tmpLine x LEFT JOIN DM_tblDebtList l ON l.DebtID = x.DebtID
             GROUP BY x.AccountID, x.ObjectID, IFNULL(l.OrglID, x.OrglID), IF(x.DebtID = '', x.MRowID, x.DebtID)) t
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = t.ObjectID
     GROUP BY t.AccountID, t.ObjectID, o.ObjectName1, t.OrglID
    HAVING SUM(t.Bal) <> 0 OR SUM(t.OBal) <> 0
     ORDER BY t.AccountID, t.ObjectID;
    CALL DM_spReport_Output(OutputName, 'DebtAged', IsReturn);
END //

-- The documents with a balance at Date2 that fall due by Date2 + iDue days: the balance (A), the part not yet due and the overdue part.
CREATE PROCEDURE DM_rptDebtDue(IN SessionID VARCHAR(50), IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN iDue INT, IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN ListID VARCHAR(20),
    IN OutputName VARCHAR(100))
BEGIN
    DECLARE vSign INT DEFAULT IF(IFNULL(ListID, '') LIKE '3%', -1, 1);
    CALL DM_spReport_Line(SessionID, Date2, AccountID, ObjGrpID, ObjectID, ListID, iData, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS DM_tmpOut;
    CREATE TEMPORARY TABLE DM_tmpOut AS
    SELECT l.DebtID, l.RefID, l.RefDate, l.DebtAcctID AS AccountID, l.DebtObjID AS ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           l.StaffID, l.InvNo, l.InvDate, l.InvRemark, IFNULL(l.DueDate, l.DebtDate) AS DueDate,
           DATEDIFF(IFNULL(l.DueDate, l.DebtDate), l.DebtDate) AS DueDay, DATEDIFF(Date2, IFNULL(l.DueDate, l.DebtDate)) AS AgedDay,
           l.OrglID, l.OrglRate, t.Bal AS BaseA, IF(IFNULL(l.DueDate, l.DebtDate) >= Date2, t.Bal, 0) AS BaseDue,
           IF(IFNULL(l.DueDate, l.DebtDate) < Date2, t.Bal, 0) AS BaseOver, t.OBal AS OrglA,
           IF(IFNULL(l.DueDate, l.DebtDate) >= Date2, t.OBal, 0) AS OrglDue, IF(IFNULL(l.DueDate, l.DebtDate) < Date2, t.OBal, 0) AS OrglOver
      FROM (SELECT x.DebtID, vSign * SUM(x.Debit - x.Credit) AS Bal, vSign * SUM(x.OrglDeb - x.OrglCrd) AS OBal
              FROM DM_tmpLine x WHERE x.DebtID <> '' GROUP BY x.DebtID) t
      JOIN DM_tblDebtList l ON l.DebtID = t.DebtID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID
     WHERE (t.Bal <> 0 OR t.OBal <> 0) AND IFNULL(l.DueDate, l.DebtDate) <= DATE_ADD(Date2, INTERVAL IFNULL(iDue, 0) DAY)
     ORDER BY IFNULL(l.DueDate, l.DebtDate), l.RefID;
    CALL DM_spReport_Output(OutputName, 'DebtDue', IsReturn);
END //

-- Each object's balance at Date2 by account and currency, with the object's address and contact, for a confirmation letter.
CREATE PROCEDURE DM_rptConfirm(IN SessionID VARCHAR(50), IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN ListID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL DM_spReport_Line(SessionID, Date2, AccountID, ObjGrpID, ObjectID, ListID, iData, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS DM_tmpOut;
    CREATE TEMPORARY TABLE DM_tmpOut AS
    SELECT t.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, IFNULL(o.Address1, '') AS Address1, IFNULL(o.TaxCode, '') AS TaxCode,
           IFNULL(o.Tel, '') AS Tel, IFNULL(o.Fax, '') AS Fax, IFNULL(o.Email, '') AS Email, IFNULL(o.Contact, '') AS Contact,
           IFNULL(o.Title, '') AS Title, t.AccountID, t.BaseBal, t.OrglID, t.OrglBal
      FROM (SELECT x.ObjectID, x.AccountID, x.OrglID, SUM(x.Debit - x.Credit) AS BaseBal, SUM(x.OrglDeb - x.OrglCrd) AS OrglBal
              FROM DM_tmpLine x GROUP BY x.ObjectID, x.AccountID, x.OrglID) t
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = t.ObjectID
     WHERE t.BaseBal <> 0 OR t.OrglBal <> 0
     ORDER BY t.ObjectID, t.AccountID;
    CALL DM_spReport_Output(OutputName, 'ConfirmBal', IsReturn);
END //

-- Each credit contract (DM_tblCredit) of AccountID and bank ObjectID (as DM_fnIn reads them: CLA, CLO): the currency owed on the
-- documents that carry it before Date1 (OrglOpen, credit positive; the lines of the branches picked), repaid (OrglDeb) and drawn
-- (OrglCrd) in Date1..Date2, owed at Date2 (OrglClose), and what is left of the contract's amount (OrglRemain).
CREATE PROCEDURE DM_rpt51Credit(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjectID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS DM_tmpOut;
    CREATE TEMPORARY TABLE DM_tmpOut AS
    SELECT c.CreditID, c.AcctID, c.BankID, IFNULL(b.ObjectName1, '') AS BankName, c.Date1, c.Date2, c.OrglID, c.OrglAmt, c.Memo1,
           IFNULL(t.OrglOpen, 0) AS OrglOpen, IFNULL(t.OrglDeb, 0) AS OrglDeb, IFNULL(t.OrglCrd, 0) AS OrglCrd,
           IFNULL(t.OrglOpen, 0) - IFNULL(t.OrglDeb, 0) + IFNULL(t.OrglCrd, 0) AS OrglClose,
           c.OrglAmt - (IFNULL(t.OrglOpen, 0) - IFNULL(t.OrglDeb, 0) + IFNULL(t.OrglCrd, 0)) AS OrglRemain
      FROM DM_tblCredit c
      LEFT JOIN CL_tblObjectList b ON b.ObjectID = c.BankID
      LEFT JOIN (SELECT l.CreditID, SUM(IF(e.DocumentDate < Date1, IF(d.Credit > 0, d.OrglAmt, -d.OrglAmt), 0)) AS OrglOpen,
                        SUM(IF(e.DocumentDate >= Date1 AND d.Debit > 0, d.OrglAmt, 0)) AS OrglDeb,
                        SUM(IF(e.DocumentDate >= Date1 AND d.Credit > 0, d.OrglAmt, 0)) AS OrglCrd
                   FROM DM_tblDebtList l
                   JOIN GA_tblEntryDetail d ON d.DebtID = l.DebtID AND d.SessionID = '' AND d.MRowID <> ''
                   JOIN GA_tblEntry e ON e.MRowID = d.MRowID AND e.DocumentDate <= Date2
                  WHERE l.CreditID <> '' AND DM_fnIn(SessionID, 'ADB', e.BranchID, '') GROUP BY l.CreditID) t ON t.CreditID = c.CreditID
     WHERE DM_fnIn(SessionID, 'CLA', c.AcctID, AccountID) AND DM_fnIn(SessionID, 'CLO', c.BankID, ObjectID)
     ORDER BY c.AcctID, c.BankID, c.CreditID;
    CALL DM_spReport_Output(OutputName, '51Credit', IsReturn);
END //

-- Each staff member's documents with a balance at Date2 (a receivable's debit, a payable's credit, positive), split by due date as
-- the aged debt does; StaffID '', '%' all, '<Listed>' the staff picked (CLOS).
CREATE PROCEDURE DM_rptDebtStaff(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN StaffID VARCHAR(50), IN iAged INT, IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN ListID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vSign INT DEFAULT IF(IFNULL(ListID, '') LIKE '3%', -1, 1);
    DECLARE vAged INT DEFAULT IF(IFNULL(iAged, 0) <= 0, 30, iAged);
    CALL DM_spReport_Line(SessionID, Date2, AccountID, ObjGrpID, ObjectID, ListID, iData, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS DM_tmpOut;
    CREATE TEMPORARY TABLE DM_tmpOut AS
    SELECT l.StaffID, IFNULL(s.ObjectName1, '') AS StaffName, l.DebtAcctID AS AccountID, l.DebtObjID AS ObjectID,
           IFNULL(o.ObjectName1, '') AS ObjectName1, l.DebtID, l.RefID, l.RefDate, IFNULL(l.DueDate, l.DebtDate) AS DueDate,
           DATEDIFF(Date2, IFNULL(l.DueDate, l.DebtDate)) AS AgedDay, l.InvRemark, l.OrglID, t.Bal AS BaseBal,
           IF(DATEDIFF(Date2, IFNULL(l.DueDate, l.DebtDate)) <= 0, t.Bal, 0) AS BaseDue,
           IF(DATEDIFF(Date2, IFNULL(l.DueDate, l.DebtDate)) BETWEEN 1 AND vAged, t.Bal, 0) AS Base1,
           IF(DATEDIFF(Date2, IFNULL(l.DueDate, l.DebtDate)) BETWEEN vAged + 1 AND 2 * vAged, t.Bal, 0) AS Base2,
           IF(DATEDIFF(Date2, IFNULL(l.DueDate, l.DebtDate)) > 2 * vAged, t.Bal, 0) AS Base3, t.OBal AS OrglBal
      FROM (SELECT x.DebtID, vSign * SUM(x.Debit - x.Credit) AS Bal, vSign * SUM(x.OrglDeb - x.OrglCrd) AS OBal
              FROM DM_tmpLine x WHERE x.DebtID <> '' GROUP BY x.DebtID) t
      JOIN DM_tblDebtList l ON l.DebtID = t.DebtID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID
      LEFT JOIN CL_tblObjectList s ON s.ObjectID = l.StaffID
     WHERE (t.Bal <> 0 OR t.OBal <> 0)
       AND DM_fnIn(SessionID, 'CLOS', l.StaffID, StaffID)
     ORDER BY l.StaffID, l.DebtObjID, IFNULL(l.DueDate, l.DebtDate), l.RefID;
    CALL DM_spReport_Output(OutputName, 'DebtStaff', IsReturn);
END //

-- The payment appointments of the documents with a balance at Date2 on the accounts of ListID (Sign 1 receivable, -1 payable): the
-- promised date (DM_tblDebtPrm; none: the due date); iFilter 2 only the documents whose balance is on their account's own side. The
-- schedules' day columns, yesterday's (overdue) to Date2, hold each balance under its promised date (PM_spReport_Days).
CREATE PROCEDURE DM_spReport_Schd(IN SessionID VARCHAR(50), IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN StaffID VARCHAR(50), IN iData TINYINT, IN iFilter TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100), IN ListID VARCHAR(20), IN Name VARCHAR(20))
BEGIN
    DECLARE vSign INT DEFAULT IF(ListID LIKE '3%', -1, 1);
    CALL DM_spReport_Line(SessionID, Date2, AccountID, ObjGrpID, ObjectID, ListID, iData, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS DM_tmpOut;
    CREATE TEMPORARY TABLE DM_tmpOut AS
    SELECT l.DebtID, l.RefID, l.RefDate, l.DebtDate, IFNULL(l.DueDate, l.DebtDate) AS DueDate,
           IFNULL(p.PrmDate, IFNULL(l.DueDate, l.DebtDate)) AS PrmDate, l.DebtAcctID AS AccountID, l.DebtObjID AS ObjectID,
           IFNULL(o.ObjectName1, '') AS ObjectName1, l.StaffID, l.InvRemark, l.OrglID, t.Bal AS BaseBal, t.OBal AS OrglBal
      FROM (SELECT x.DebtID, vSign * SUM(x.Debit - x.Credit) AS Bal, vSign * SUM(x.OrglDeb - x.OrglCrd) AS OBal
              FROM DM_tmpLine x WHERE x.DebtID <> '' GROUP BY x.DebtID) t
      JOIN DM_tblDebtList l ON l.DebtID = t.DebtID
      LEFT JOIN DM_tblDebtPrm p ON p.DebtID = l.DebtID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID
     WHERE (t.Bal <> 0 OR t.OBal <> 0) AND (IFNULL(iFilter, 1) <> 2 OR t.Bal > 0)
       AND DM_fnIn(SessionID, 'CLOS', l.StaffID, StaffID)
     ORDER BY IFNULL(p.PrmDate, IFNULL(l.DueDate, l.DebtDate)), l.RefID;
    IF Name <> '30Appro' THEN CALL PM_spReport_Days('DM_tmpOut', 'PrmDate', 'BaseBal', CURDATE() - INTERVAL 1 DAY, Date2); END IF;
    CALL DM_spReport_Output(OutputName, Name, IsReturn);
END //

CREATE PROCEDURE DM_rptARschd(IN SessionID VARCHAR(50), IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN StaffID VARCHAR(50), IN iData TINYINT, IN iFilter TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL DM_spReport_Schd(SessionID, Date2, AccountID, ObjGrpID, ObjectID, StaffID, iData, iFilter, IsBranch, IsReturn, OutputName, '1%', 'ARschd');
END //

CREATE PROCEDURE DM_rptAPschd(IN SessionID VARCHAR(50), IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN StaffID VARCHAR(50), IN iData TINYINT, IN iFilter TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL DM_spReport_Schd(SessionID, Date2, AccountID, ObjGrpID, ObjectID, StaffID, iData, iFilter, IsBranch, IsReturn, OutputName, '3%', 'APschd');
END //

-- The payable documents with a credit balance at Date2, to approve their payment (DM_rpt30Appro reads z<OutputName>_DM_tmp30Appro1).
CREATE PROCEDURE DM_rpt30Appro(IN SessionID VARCHAR(50), IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN iData TINYINT, IN IsBranch BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL DM_spReport_Schd(SessionID, Date2, AccountID, ObjGrpID, ObjectID, '', iData, 2, IsBranch, FALSE, OutputName, '3%', '30Appro');
END //

-- A statement to compare debts with an object (the receivable, payable and both-sides screens: ListID '1%', '3%', '%'): iReport 3
-- each account's opening, period and closing balance (Bal); 4 the period's lines by date (Date); 2 the lines of each voucher (Item);
-- else each document's opening, period and closing balance (Ref). SignID is the signer the print shows.
CREATE PROCEDURE DM_spReport_Compared(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50),
    IN ObjGrpID VARCHAR(50), IN ObjectID VARCHAR(50), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN iReport TINYINT,
    IN SignID VARCHAR(50), IN OutputName VARCHAR(100), IN ListID VARCHAR(20), IN Name VARCHAR(20))
BEGIN
    CALL DM_spReport_Line(SessionID, Date2, AccountID, ObjGrpID, ObjectID, ListID, iData, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS DM_tmpOut;
    IF iReport IN (2, 4) THEN
        CREATE TEMPORARY TABLE DM_tmpOut AS
        SELECT x.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, x.AccountID, x.DocumentDate, x.DocumentID, x.TransID, x.Memo1,
               x.Remark1, x.Debit, x.Credit, x.OrglID, x.OrglDeb, x.OrglCrd, IFNULL(l.RefID, '') AS RefID, IFNULL(SignID, '') AS SignID
          FROM DM_tmpLine x LEFT JOIN DM_tblDebtList l ON l.DebtID = x.DebtID LEFT JOIN CL_tblObjectList o ON o.ObjectID = x.ObjectID
         WHERE x.DocumentDate >= Date1
         ORDER BY x.ObjectID, x.AccountID, x.DocumentDate, x.DocumentID, x.iRow;
        CALL DM_spReport_Output(OutputName, CONCAT(Name, IF(iReport = 2, 'Item', 'Date')), IsReturn);
    ELSE
        CREATE TEMPORARY TABLE DM_tmpOut AS
        SELECT t.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, t.AccountID, IFNULL(l.RefID, '') AS RefID, l.RefDate, l.DueDate,
               l.InvRemark, t.OrglID, t.BalA AS BaseA, t.DebB AS Debit, t.CrdB AS Credit, t.BalA + t.DebB - t.CrdB AS BaseC,
               t.OBalA AS OrglA, t.ODebB AS OrglDeb, t.OCrdB AS OrglCrd, t.OBalA + t.ODebB - t.OCrdB AS OrglC, IFNULL(SignID, '') AS SignID
          FROM (SELECT x.ObjectID, x.AccountID, x.OrglID, IF(iReport = 3, '', x.DebtID) AS DebtID,
                       SUM(IF(x.DocumentDate < Date1, x.Debit - x.Credit, 0)) AS BalA, SUM(IF(x.DocumentDate >= Date1, x.Debit, 0)) AS DebB,
                       SUM(IF(x.DocumentDate >= Date1, x.Credit, 0)) AS CrdB, SUM(IF(x.DocumentDate < Date1, x.OrglDeb - x.OrglCrd, 0)) AS OBalA,
                       SUM(IF(x.DocumentDate >= Date1, x.OrglDeb, 0)) AS ODebB, SUM(IF(x.DocumentDate >= Date1, x.OrglCrd, 0)) AS OCrdB
                  FROM DM_tmpLine x GROUP BY x.ObjectID, x.AccountID, x.OrglID, IF(iReport = 3, '', x.DebtID)) t
          LEFT JOIN DM_tblDebtList l ON l.DebtID = t.DebtID
          LEFT JOIN CL_tblObjectList o ON o.ObjectID = t.ObjectID
         WHERE t.BalA <> 0 OR t.DebB <> 0 OR t.CrdB <> 0 OR t.OBalA <> 0 OR t.ODebB <> 0 OR t.OCrdB <> 0
         ORDER BY t.ObjectID, t.AccountID, l.DebtDate, l.RefID;
        CALL DM_spReport_Output(OutputName, CONCAT(Name, IF(iReport = 3, 'Bal', 'Ref')), IsReturn);
    END IF;
END //

CREATE PROCEDURE DM_rptARCompared(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN iReport TINYINT, IN SignID VARCHAR(50),
    IN OutputName VARCHAR(100))
BEGIN
    CALL DM_spReport_Compared(SessionID, Date1, Date2, AccountID, ObjGrpID, ObjectID, iData, IsBranch, IsReturn, iReport, SignID, OutputName, '1%', 'ARCompared');
END //

CREATE PROCEDURE DM_rptAPCompared(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN iReport TINYINT, IN SignID VARCHAR(50),
    IN OutputName VARCHAR(100))
BEGIN
    CALL DM_spReport_Compared(SessionID, Date1, Date2, AccountID, ObjGrpID, ObjectID, iData, IsBranch, IsReturn, iReport, SignID, OutputName, '3%', 'APCompared');
END //

CREATE PROCEDURE DM_rptDMCompared(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjGrpID VARCHAR(50),
    IN ObjectID VARCHAR(50), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN iReport TINYINT, IN SignID VARCHAR(50),
    IN OutputName VARCHAR(100))
BEGIN
    CALL DM_spReport_Compared(SessionID, Date1, Date2, AccountID, ObjGrpID, ObjectID, iData, IsBranch, IsReturn, iReport, SignID, OutputName, '%', 'DMCompared');
END //

-- The interest lines (DM_tblInterestDetail) of the interest runs ending in Date1..Date2 of the branches picked, on AccountID and the
-- documents of ObjectID (as DM_fnIn reads them: CLA, CLO); written as z<OutputName>_DM_tmp52Interest, which the pivot reads.
CREATE PROCEDURE DM_rpt52Interest(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjectID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    SET @DM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_DM_tmp52Interest'), '`', '``'), '`');
    SET @DM_sql = CONCAT('DROP TABLE IF EXISTS ', @DM_tbl);
    PREPARE DM_stmt FROM @DM_sql; EXECUTE DM_stmt; DEALLOCATE PREPARE DM_stmt;
    DROP TEMPORARY TABLE IF EXISTS DM_tmpOut;
    CREATE TEMPORARY TABLE DM_tmpOut AS
    SELECT i.MRowID, i.BranchID, i.DebtAcctID AS AccountID, l.DebtObjID AS ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, l.RefID,
           l.RefDate, l.DueDate, d.Date1, d.Date2, d.DebtCalc, d.InterDay, d.InterRate, d.InterAmt, d.TaxAmt, d.Remark1, i.Memo1
      FROM DM_tblInterest i
      JOIN DM_tblInterestDetail d ON d.MRowID = i.MRowID
      LEFT JOIN DM_tblDebtList l ON l.DebtID = d.DebtID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID
     WHERE i.Date2 BETWEEN Date1 AND Date2 AND DM_fnIn(SessionID, 'ADB', i.BranchID, '')
       AND DM_fnIn(SessionID, 'CLA', i.DebtAcctID, AccountID) AND DM_fnIn(SessionID, 'CLO', l.DebtObjID, ObjectID)
     ORDER BY i.DebtAcctID, l.DebtObjID, l.RefID, d.Date1;
    SET @DM_sql = CONCAT('CREATE TABLE ', @DM_tbl, ' AS SELECT o.* FROM DM_tmpOut o');
    PREPARE DM_stmt FROM @DM_sql; EXECUTE DM_stmt; DEALLOCATE PREPARE DM_stmt;
    IF IFNULL(IsReturn, 1) THEN SELECT o.* FROM DM_tmpOut o; END IF;
    DROP TEMPORARY TABLE IF EXISTS DM_tmpOut;
END //

DELIMITER ;

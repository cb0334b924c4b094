-- General ledger reports (GA_rptTrial ...), from GA_tblEntry/GA_tblEntryDetail; each fills z<OutputName>_GA_tmp<Name>1 and 2.

DELIMITER //

-- Writes the session table GA_tmpOut as z<OutputName>_GA_tmp<Name>1 (print) and 2 (pivot); returns its rows for the grid.
CREATE PROCEDURE GA_spReport_Output(IN OutputName VARCHAR(100), IN Name VARCHAR(50), IN IsReturn BOOLEAN)
BEGIN
    DECLARE i INT DEFAULT 1;
    WHILE i <= 2 DO
        SET @GA_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_GA_tmp', Name, i), '`', '``'), '`');
        SET @GA_sql = CONCAT('DROP TABLE IF EXISTS ', @GA_tbl);
        PREPARE GA_stmt FROM @GA_sql; EXECUTE GA_stmt; DEALLOCATE PREPARE GA_stmt;
        SET @GA_sql = CONCAT('CREATE TABLE ', @GA_tbl, ' AS SELECT o.* FROM GA_tmpOut o');
        PREPARE GA_stmt FROM @GA_sql; EXECUTE GA_stmt; DEALLOCATE PREPARE GA_stmt;
        SET i = i + 1;
    END WHILE;
    IF IsReturn THEN SELECT o.* FROM GA_tmpOut o; END IF;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
END //

-- Whether a value passes a report's picker: '' or '%' takes all, '<Listed>' the codes picked under SessionID for the list (ListID),
-- else the codes like it (the picker's * as %), an account, project, job or cost item with those under it. The lists that a screen
-- sends by its session only (ADB the branches, ADT the transaction kinds) take all when nothing is picked there.
CREATE FUNCTION GA_fnIn(pSessionID VARCHAR(50), pListID VARCHAR(20), pValue VARCHAR(50), pFilter VARCHAR(50)) RETURNS BOOLEAN
    READS SQL DATA
BEGIN
    DECLARE vFilter VARCHAR(50) DEFAULT REPLACE(IFNULL(pFilter, ''), '*', '%');
    IF pListID = 'ADB' THEN RETURN CZ_fnBranch(pSessionID, pListID, pValue); END IF;
    IF pListID = 'ADT' THEN
        RETURN NOT EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = pSessionID AND p.ListID = pListID AND p.PrintID NOT IN ('', '%', '<Listed>'))
            OR EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = pSessionID AND p.ListID = pListID AND IFNULL(pValue, '') LIKE REPLACE(p.PrintID, '*', '%'));
    END IF;
    IF vFilter IN ('', '%') THEN RETURN TRUE; END IF;
    IF vFilter = '<Listed>' THEN
        RETURN EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = pSessionID AND p.ListID = pListID AND p.PrintID = pValue);
    END IF;
    RETURN IFNULL(pValue, '') LIKE IF(pListID = 'CLO', vFilter, CONCAT(vFilter, '%'));
END //

-- Trial balance: each account's opening (A, before Date1), period (B) and closing (C) debit/credit balances.
-- AccountID as GA_fnIn reads it (list CLA); the branches picked (ADB).
CREATE PROCEDURE GA_rptTrial(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN iData TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT t.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, IFNULL(a.AccountName2, '') AS AccountName2,
           IF(t.BalA > 0, t.BalA, 0) AS BaseDebA, IF(t.BalA < 0, -t.BalA, 0) AS BaseCrdA, t.DebB AS BaseDebB, t.CrdB AS BaseCrdB,
           IF(t.BalA + t.DebB - t.CrdB > 0, t.BalA + t.DebB - t.CrdB, 0) AS BaseDebC,
           IF(t.BalA + t.DebB - t.CrdB < 0, t.CrdB - t.DebB - t.BalA, 0) AS BaseCrdC
      FROM (SELECT d.AccountID, SUM(IF(e.DocumentDate < Date1, d.Debit - d.Credit, 0)) AS BalA,
                   SUM(IF(e.DocumentDate >= Date1, d.Debit, 0)) AS DebB, SUM(IF(e.DocumentDate >= Date1, d.Credit, 0)) AS CrdB
              FROM GA_tblEntry e JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
             WHERE e.DocumentDate <= Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData) AND GA_fnIn(SessionID, 'CLA', d.AccountID, AccountID)
               AND GA_fnIn(SessionID, 'ADB', e.BranchID, '')
             GROUP BY d.AccountID) t
      LEFT JOIN CL_tblAccountList a ON a.AccountID = t.AccountID
     ORDER BY t.AccountID;
    CALL GA_spReport_Output(OutputName, 'Trial', IsReturn);
END //

-- General journal: iReport 2 pairs each debit line with the credit lines of its entry and offset (the debit shared out over them
-- by their credits); else one row a line with its amounts in base and original currency. The transaction kinds (ADT) and branches
-- (ADB) picked under SessionID.
CREATE PROCEDURE GA_rptJournal(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN iData TINYINT, IN iReport TINYINT, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    IF iReport = 2 THEN
        CREATE TEMPORARY TABLE GA_tmpOut AS
        SELECT e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, e.Memo1, e.BranchID,
               b.AccountID AS DebAcctID, c.AccountID AS CrdAcctID, b.ProjID AS DebProjID, c.ProjID AS CrdProjID, b.JobID AS DebJobID,
               c.JobID AS CrdJobID, b.CostID AS DebCostID, c.CostID AS CrdCostID, b.DebtObjID AS DebObjID, c.DebtObjID AS CrdObjID,
               ROUND(b.Debit * c.Credit / t.Credit, 0) AS BaseAmt, e.CreatorID, e.CreatedDate
          FROM GA_tblEntry e
          JOIN GA_tblEntryDetail b ON b.MRowID = e.MRowID AND b.SessionID = '' AND b.Debit <> 0
          JOIN GA_tblEntryDetail c ON c.MRowID = e.MRowID AND c.SessionID = '' AND c.Credit <> 0 AND c.OffsetID = b.OffsetID
          JOIN (SELECT d.MRowID, d.OffsetID, SUM(d.Credit) AS Credit FROM GA_tblEntryDetail d WHERE d.SessionID = '' GROUP BY d.MRowID, d.OffsetID) t
            ON t.MRowID = e.MRowID AND t.OffsetID = b.OffsetID
         WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
           AND GA_fnIn(SessionID, 'ADT', e.TransID, '') AND GA_fnIn(SessionID, 'ADB', e.BranchID, '')
         ORDER BY e.DocumentDate, e.DocumentID, b.iRow, c.iRow;
    ELSE
        CREATE TEMPORARY TABLE GA_tmpOut AS
        SELECT e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, e.Memo1, e.BranchID, d.AccountID, IFNULL(a.AccountName1, '') AS AccountName1,
               d.Debit AS BaseDeb, d.Credit AS BaseCrd, d.OrglID, d.OrglRate, IF(d.Debit <> 0, d.OrglAmt, 0) AS OrglDeb,
               IF(d.Debit = 0, d.OrglAmt, 0) AS OrglCrd, d.ProjID, d.JobID, d.CostID, d.DebtObjID, IFNULL(o.ObjectName1, '') AS ObjectName1,
               d.Remark1, e.CreatorID, e.CreatedDate
          FROM GA_tblEntry e
          JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
          LEFT JOIN CL_tblAccountList a ON a.AccountID = d.AccountID
          LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.DebtObjID
         WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
           AND GA_fnIn(SessionID, 'ADT', e.TransID, '') AND GA_fnIn(SessionID, 'ADB', e.BranchID, '')
         ORDER BY e.DocumentDate, e.DocumentID, d.iRow;
    END IF;
    CALL GA_spReport_Output(OutputName, 'Journal', IsReturn);
END //

-- Cost summary: the lines between the dates on the account, project, cost centre and cost item (each as GA_fnIn reads it) of the
-- branches picked, by account, project, cost centre and cost item; Amount is debit less credit.
CREATE PROCEDURE GA_rptCosting2(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ProjID VARCHAR(50),
    IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT d.AccountID, d.ProjID, d.JobID, IFNULL(j.JobName1, '') AS JobName1, d.CostID, IFNULL(c.CostName1, '') AS CostName1,
           SUM(d.Debit) AS BaseDeb, SUM(d.Credit) AS BaseCrd, SUM(d.Debit - d.Credit) AS Amount
      FROM GA_tblEntry e
      JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
      LEFT JOIN CL_tblJobList j ON j.JobID = d.JobID
      LEFT JOIN CL_tblCostList c ON c.CostID = d.CostID
     WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
       AND GA_fnIn(SessionID, 'CLA', d.AccountID, AccountID) AND GA_fnIn(SessionID, 'CLR', d.ProjID, ProjID)
       AND GA_fnIn(SessionID, 'CLJ', d.JobID, JobID) AND GA_fnIn(SessionID, 'CLC', d.CostID, CostID) AND GA_fnIn(SessionID, 'ADB', e.BranchID, '')
     GROUP BY d.AccountID, d.ProjID, d.JobID, j.JobName1, d.CostID, c.CostName1
     ORDER BY d.AccountID, d.ProjID, d.JobID, d.CostID;
    CALL GA_spReport_Output(OutputName, 'Costing', IsReturn);
END //

DELIMITER ;

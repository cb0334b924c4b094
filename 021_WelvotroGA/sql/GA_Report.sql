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

-- Trial balance: each account's opening (A, before Date1), period (B) and closing (C) debit/credit balances.
-- AccountID '', '%' or '<Listed>' takes all accounts, else the accounts under it.
CREATE PROCEDURE GA_rptTrial(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN iData TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE vAcct VARCHAR(51) DEFAULT IF(IFNULL(AccountID, '') IN ('', '%', '<Listed>'), '%', CONCAT(AccountID, '%'));
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT t.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, IFNULL(a.AccountName2, '') AS AccountName2,
           IF(t.BalA > 0, t.BalA, 0) AS BaseDebA, IF(t.BalA < 0, -t.BalA, 0) AS BaseCrdA, t.DebB AS BaseDebB, t.CrdB AS BaseCrdB,
           IF(t.BalA + t.DebB - t.CrdB > 0, t.BalA + t.DebB - t.CrdB, 0) AS BaseDebC,
           IF(t.BalA + t.DebB - t.CrdB < 0, t.CrdB - t.DebB - t.BalA, 0) AS BaseCrdC
      FROM (SELECT d.AccountID, SUM(IF(e.DocumentDate < Date1, d.Debit - d.Credit, 0)) AS BalA,
                   SUM(IF(e.DocumentDate >= Date1, d.Debit, 0)) AS DebB, SUM(IF(e.DocumentDate >= Date1, d.Credit, 0)) AS CrdB
              FROM GA_tblEntry e JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
             WHERE e.DocumentDate <= Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData) AND d.AccountID LIKE vAcct
             GROUP BY d.AccountID) t
      LEFT JOIN CL_tblAccountList a ON a.AccountID = t.AccountID
     ORDER BY t.AccountID;
    CALL GA_spReport_Output(OutputName, 'Trial', IsReturn);
END //

DELIMITER ;

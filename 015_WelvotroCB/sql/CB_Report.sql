-- Cash and bank reports CB01-CB59 (CB_rptTranR ... CB_rptAnalysis), from the cash lines of GA_tblEntry/GA_tblEntryDetail; each fills z<OutputName>_CB_tmp<Name>1 and 2.

CREATE TABLE CB_tblListUNC (
    BankID      VARCHAR(50)  NOT NULL PRIMARY KEY,
    BankName    VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The voucher lines on a cash account (CB_tblSetup; without setup rows, 111*/112*) into the session table CB_tmpCash: Debit is a receipt, Credit a payment.
-- AccountID/ObjectID/ProjID '' or '%' take all, '<Listed>' those picked under SessionID (CZ_tblPrintListed CLA, CLO, CLR); the branches
-- typed or picked (ADB) when any; Date1 NULL takes everything up to Date2.
CREATE PROCEDURE CB_spCash_Lines(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjectID VARCHAR(50),
    IN ProjID VARCHAR(50), IN iData TINYINT)
BEGIN
    DECLARE vAcct VARCHAR(51) DEFAULT IF(IFNULL(AccountID, '') IN ('', '%'), '%', CONCAT(AccountID, '%'));
    DECLARE vObj VARCHAR(50) DEFAULT IF(IFNULL(ObjectID, '') = '', '%', ObjectID);
    DECLARE vProj VARCHAR(50) DEFAULT IF(IFNULL(ProjID, '') = '', '%', ProjID);
    DROP TEMPORARY TABLE IF EXISTS CB_tmpCash;
    CREATE TEMPORARY TABLE CB_tmpCash AS
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.BranchID, e.Memo1, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           e.PRTypeID, IFNULL(t.PRTypeName1, '') AS PRTypeName1, e.ProjID, IFNULL(p.ProjectName1, '') AS ProjectName1,
           d.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, e.OrglID, e.OrglRate,
           IF(d.Debit <> 0, d.OrglAmt, 0) AS OrglAmtR, IF(d.Credit <> 0, d.OrglAmt, 0) AS OrglAmtP, d.Debit AS BaseAmtR, d.Credit AS BaseAmtP
      FROM GA_tblEntry e
      JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
      LEFT JOIN CL_tblPRTypeList t ON t.PRTypeID = e.PRTypeID
      LEFT JOIN CL_tblProjectList p ON p.ProjectID = e.ProjID
      LEFT JOIN CL_tblAccountList a ON a.AccountID = d.AccountID
     WHERE (Date1 IS NULL OR e.DocumentDate >= Date1) AND e.DocumentDate <= Date2
       AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
       AND (d.AccountID LIKE vAcct OR vAcct = '<Listed>%') AND (e.ObjectID LIKE vObj OR vObj = '<Listed>') AND (e.ProjID LIKE vProj OR vProj = '<Listed>')
       AND (vAcct <> '<Listed>%' OR d.AccountID IN (SELECT p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = 'CLA'))
       AND (vObj <> '<Listed>' OR e.ObjectID IN (SELECT p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = 'CLO'))
       AND (vProj <> '<Listed>' OR e.ProjID IN (SELECT p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = 'CLR'))
       AND CZ_fnBranch(SessionID, 'ADB', e.BranchID)
       AND (d.AccountID IN (SELECT s.AccountID FROM CB_tblSetup s)
            OR (NOT EXISTS (SELECT 1 FROM CB_tblSetup s2) AND (d.AccountID LIKE '111%' OR d.AccountID LIKE '112%')));
END //

-- Writes the session table CB_tmpOut as z<OutputName>_CB_tmp<Name>1 (print) and 2 (pivot); returns its rows for the grid.
CREATE PROCEDURE CB_spCash_Output(IN OutputName VARCHAR(100), IN Name VARCHAR(50), IN IsReturn BOOLEAN)
BEGIN
    DECLARE i INT DEFAULT 1;
    WHILE i <= 2 DO
        SET @CB_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_CB_tmp', Name, i), '`', '``'), '`');
        SET @CB_sql = CONCAT('DROP TABLE IF EXISTS ', @CB_tbl);
        PREPARE CB_stmt FROM @CB_sql; EXECUTE CB_stmt; DEALLOCATE PREPARE CB_stmt;
        SET @CB_sql = CONCAT('CREATE TABLE ', @CB_tbl, ' AS SELECT o.* FROM CB_tmpOut o');
        PREPARE CB_stmt FROM @CB_sql; EXECUTE CB_stmt; DEALLOCATE PREPARE CB_stmt;
        SET i = i + 1;
    END WHILE;
    IF IsReturn THEN SELECT o.* FROM CB_tmpOut o; END IF;
    DROP TEMPORARY TABLE IF EXISTS CB_tmpOut;
END //

-- One row a voucher and cash account; iKind 1 receipts, 2 payments, 3 both.
CREATE PROCEDURE CB_spCash_Tran(IN iKind TINYINT, IN OrderBy VARCHAR(10))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS CB_tmpOut;
    CREATE TEMPORARY TABLE CB_tmpOut AS
    SELECT c.MRowID, c.TransID, c.DocumentID, c.DocumentDate, c.BranchID, c.Memo1, c.ObjectID, c.ObjectName1, c.PRTypeID, c.PRTypeName1,
           c.ProjID, c.ProjectName1, c.AccountID, c.OrglID, c.OrglRate, SUM(c.OrglAmtR) AS OrglAmtR, SUM(c.OrglAmtP) AS OrglAmtP,
           SUM(c.BaseAmtR) AS BaseAmtR, SUM(c.BaseAmtP) AS BaseAmtP, SUM(c.BaseAmtR + c.BaseAmtP) AS BaseAmt
      FROM CB_tmpCash c
     WHERE (iKind = 1 AND c.BaseAmtR <> 0) OR (iKind = 2 AND c.BaseAmtP <> 0) OR iKind = 3
     GROUP BY c.MRowID, c.TransID, c.DocumentID, c.DocumentDate, c.BranchID, c.Memo1, c.ObjectID, c.ObjectName1, c.PRTypeID, c.PRTypeName1,
              c.ProjID, c.ProjectName1, c.AccountID, c.OrglID, c.OrglRate
     ORDER BY CASE OrderBy WHEN 'PRType' THEN c.PRTypeID WHEN 'Proj' THEN c.ProjID ELSE '' END, c.DocumentDate, c.DocumentID;
END //

CREATE PROCEDURE CB_rptTranR(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjectID VARCHAR(50),
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL CB_spCash_Lines(SessionID, Date1, Date2, AccountID, ObjectID, '', iData);
    CALL CB_spCash_Tran(1, '');
    CALL CB_spCash_Output(OutputName, 'TranR', IsReturn);
END //

CREATE PROCEDURE CB_rptTranP(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjectID VARCHAR(50),
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL CB_spCash_Lines(SessionID, Date1, Date2, AccountID, ObjectID, '', iData);
    CALL CB_spCash_Tran(2, '');
    CALL CB_spCash_Output(OutputName, 'TranP', IsReturn);
END //

CREATE PROCEDURE CB_rptTranz(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ObjectID VARCHAR(50),
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL CB_spCash_Lines(SessionID, Date1, Date2, AccountID, ObjectID, '', iData);
    CALL CB_spCash_Tran(3, '');
    CALL CB_spCash_Output(OutputName, 'Tranz', IsReturn);
END //

CREATE PROCEDURE CB_rptTranPR(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50),
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL CB_spCash_Lines(SessionID, Date1, Date2, AccountID, '', '', iData);
    CALL CB_spCash_Tran(3, 'PRType');
    CALL CB_spCash_Output(OutputName, 'TranPR', IsReturn);
END //

CREATE PROCEDURE CB_rptProjPR(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ProjID VARCHAR(50),
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL CB_spCash_Lines(SessionID, Date1, Date2, AccountID, '', ProjID, iData);
    CALL CB_spCash_Tran(3, 'Proj');
    CALL CB_spCash_Output(OutputName, 'ProjPR', IsReturn);
END //

-- The cash book: per account an opening row (balance before Date1), then each voucher with the running balance BaseAmtBal.
CREATE PROCEDURE CB_rptLedger(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50),
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL CB_spCash_Lines(SessionID, NULL, Date2, AccountID, '', '', iData);
    DROP TEMPORARY TABLE IF EXISTS CB_tmpOut;
    CREATE TEMPORARY TABLE CB_tmpOut AS
    SELECT g.AccountID, g.AccountName1, g.iRow, g.MRowID, g.TransID, g.DocumentID, g.DocumentDate, g.Memo1, g.ObjectID, g.ObjectName1,
           g.BaseAmtR, g.BaseAmtP,
           SUM(g.BaseAmtR - g.BaseAmtP) OVER (PARTITION BY g.AccountID ORDER BY g.iRow, g.DocumentDate, g.DocumentID, g.MRowID) AS BaseAmtBal
      FROM (SELECT c.AccountID, MAX(c.AccountName1) AS AccountName1, 0 AS iRow, '' AS MRowID, '' AS TransID, '' AS DocumentID, Date1 AS DocumentDate,
                   'Số dư đầu kỳ' AS Memo1, '' AS ObjectID, '' AS ObjectName1,
                   GREATEST(SUM(c.BaseAmtR - c.BaseAmtP), 0) AS BaseAmtR, GREATEST(SUM(c.BaseAmtP - c.BaseAmtR), 0) AS BaseAmtP
              FROM CB_tmpCash c WHERE c.DocumentDate < Date1 GROUP BY c.AccountID
            UNION ALL
            SELECT c.AccountID, c.AccountName1, 1, c.MRowID, c.TransID, c.DocumentID, c.DocumentDate, c.Memo1, c.ObjectID, c.ObjectName1,
                   SUM(c.BaseAmtR), SUM(c.BaseAmtP)
              FROM CB_tmpCash c WHERE c.DocumentDate >= Date1
             GROUP BY c.AccountID, c.AccountName1, c.MRowID, c.TransID, c.DocumentID, c.DocumentDate, c.Memo1, c.ObjectID, c.ObjectName1) g
     ORDER BY g.AccountID, g.iRow, g.DocumentDate, g.DocumentID, g.MRowID;
    CALL CB_spCash_Output(OutputName, 'Ledger', IsReturn);
END //

-- Per cash account: balance at Date1, receipts and payments of the period, balance at Date2.
CREATE PROCEDURE CB_rptTrial(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50),
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL CB_spCash_Lines(SessionID, NULL, Date2, AccountID, '', '', iData);
    DROP TEMPORARY TABLE IF EXISTS CB_tmpOut;
    CREATE TEMPORARY TABLE CB_tmpOut AS
    SELECT c.AccountID, MAX(c.AccountName1) AS AccountName1,
           SUM(IF(c.DocumentDate < Date1, c.BaseAmtR - c.BaseAmtP, 0)) AS BaseAmtOpen,
           SUM(IF(c.DocumentDate >= Date1, c.BaseAmtR, 0)) AS BaseAmtR,
           SUM(IF(c.DocumentDate >= Date1, c.BaseAmtP, 0)) AS BaseAmtP,
           SUM(c.BaseAmtR - c.BaseAmtP) AS BaseAmtClose
      FROM CB_tmpCash c
     GROUP BY c.AccountID
     ORDER BY c.AccountID;
    CALL CB_spCash_Output(OutputName, 'Trial', IsReturn);
END //

-- Receipts and payments of the period per cash account and receipt/payment type (iReport 1) or object (2).
CREATE PROCEDURE CB_rptAnalysis(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50),
    IN iData TINYINT, IN iReport INT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL CB_spCash_Lines(SessionID, Date1, Date2, AccountID, '', '', iData);
    DROP TEMPORARY TABLE IF EXISTS CB_tmpOut;
    CREATE TEMPORARY TABLE CB_tmpOut AS
    SELECT IF(iReport = 2, c.ObjectID, c.PRTypeID) AS GroupID, MAX(IF(iReport = 2, c.ObjectName1, c.PRTypeName1)) AS GroupName,
           c.AccountID, SUM(c.BaseAmtR) AS BaseAmtR, SUM(c.BaseAmtP) AS BaseAmtP, SUM(c.BaseAmtR - c.BaseAmtP) AS BaseAmtNet
      FROM CB_tmpCash c
     GROUP BY IF(iReport = 2, c.ObjectID, c.PRTypeID), c.AccountID
     ORDER BY 1, c.AccountID;
    CALL CB_spCash_Output(OutputName, 'Analysis', IsReturn);
END //

DELIMITER ;

-- The balance sheet (GA_rptFReportBS, GA41), the income statement (GA_rptFReportPL, GA42) and the cash flows (GA_rptFReportCF, GA43)
-- on their statement lines: each line of a form (BS20, PL20, CF20: the forms of Circular 200) adds up its terms in GA_tblFReportItem, each with its sign: F another line's
-- amount; N the net debit (K the net credit) of the accounts under Ref; D the debit (C the credit) balances of those accounts taken
-- object by object; P the net debit (M the net credit) of their lines in the period, the closing entries (any entry with a line on
-- 911) left out; X the cash (11*) that lines of the cash-flow line Ref (CFID) brought in, O the cash at the start of the period.

CREATE TABLE GA_tblFReport (
    FormID   VARCHAR(10)  NOT NULL,
    CodeID   VARCHAR(10)  NOT NULL,
    Content1 VARCHAR(250) NOT NULL DEFAULT '',
    Content2 VARCHAR(250) NOT NULL DEFAULT '',
    IsGroup  BOOLEAN      NOT NULL DEFAULT 0,
    iRow     INT          NOT NULL DEFAULT 0,
    PRIMARY KEY (FormID, CodeID)
);

CREATE TABLE GA_tblFReportItem (
    FormID VARCHAR(10) NOT NULL,
    CodeID VARCHAR(10) NOT NULL,
    Kind   CHAR(1)     NOT NULL,
    Ref    VARCHAR(20) NOT NULL,
    Sign   SMALLINT    NOT NULL DEFAULT 1
);

DELIMITER //

-- The amounts of the form's lines: Amount1 at (or, IsPeriod, for the period ending at) Date1, Amount2 at Date2 (for the period
-- from Date0), from the lines of the branches picked under SessionID (ADB); into GA_tmpOut in the order of the form.
CREATE PROCEDURE GA_spFReport_Calc(IN SessionID VARCHAR(20), IN FormID VARCHAR(10), IN IsPeriod BOOLEAN, IN Date0 DATE, IN Date1 DATE, IN Date2 DATE,
    IN iData TINYINT)
BEGIN
    CALL GA_spFReport_CalcBy(SessionID, FormID, IsPeriod, Date0, Date1, Date2, iData, FALSE);
END //

-- CFAuto: each cash line's cash-flow line worked out from its offset account (GA_fnFReportCF), not the one entered on it.
CREATE PROCEDURE GA_spFReport_CalcBy(IN SessionID VARCHAR(20), IN FormID VARCHAR(10), IN IsPeriod BOOLEAN, IN Date0 DATE, IN Date1 DATE, IN Date2 DATE,
    IN iData TINYINT, IN CFAuto BOOLEAN)
BEGIN
    DECLARE i INT DEFAULT 0;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpFBal;
    CREATE TEMPORARY TABLE GA_tmpFBal AS
    SELECT d.AccountID, d.DebtObjID, IF(CFAuto AND d.AccountID LIKE '11%', GA_fnFReportCF(d.MRowID, d.OffsetID, d.Debit > d.Credit), d.CFID) AS CFID,
           SUM(IF(e.DocumentDate <= DATE_SUB(Date1, INTERVAL DATEDIFF(Date2, Date0) + 1 DAY), d.Debit - d.Credit, 0)) AS Open1,
           SUM(IF(e.DocumentDate < Date0, d.Debit - d.Credit, 0)) AS Open2,
           SUM(IF(e.DocumentDate <= Date1 AND (NOT IsPeriod OR e.DocumentDate > DATE_SUB(Date1, INTERVAL DATEDIFF(Date2, Date0) + 1 DAY)), d.Debit - d.Credit, 0)) AS Bal1,
           SUM(IF(NOT IsPeriod OR e.DocumentDate >= Date0, d.Debit - d.Credit, 0)) AS Bal2
      FROM GA_tblEntry e JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
     WHERE e.DocumentDate <= Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData) AND GA_fnIn(SessionID, 'ADB', e.BranchID, '')
       AND (NOT IsPeriod OR NOT EXISTS (SELECT 1 FROM GA_tblEntryDetail c WHERE c.MRowID = e.MRowID AND c.SessionID = '' AND c.AccountID LIKE '911%'))
     GROUP BY d.AccountID, d.DebtObjID, 3;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpFLine;
    CREATE TEMPORARY TABLE GA_tmpFLine AS
    SELECT f.CodeID,
           IFNULL((SELECT SUM(t.Sign * CASE t.Kind WHEN 'D' THEN GREATEST(b.Bal1, 0) WHEN 'C' THEN GREATEST(-b.Bal1, 0)
                                   WHEN 'K' THEN -b.Bal1 WHEN 'M' THEN -b.Bal1 WHEN 'O' THEN b.Open1 ELSE b.Bal1 END)
                     FROM GA_tblFReportItem t JOIN GA_tmpFBal b ON IF(t.Kind = 'X', b.CFID = t.Ref AND b.AccountID LIKE '11%',
                          b.AccountID LIKE CONCAT(t.Ref, '%'))
                    WHERE t.FormID = f.FormID AND t.CodeID = f.CodeID AND t.Kind <> 'F'), 0) AS Acct1,
           IFNULL((SELECT SUM(t.Sign * CASE t.Kind WHEN 'D' THEN GREATEST(b.Bal2, 0) WHEN 'C' THEN GREATEST(-b.Bal2, 0)
                                   WHEN 'K' THEN -b.Bal2 WHEN 'M' THEN -b.Bal2 WHEN 'O' THEN b.Open2 ELSE b.Bal2 END)
                     FROM GA_tblFReportItem t JOIN GA_tmpFBal b ON IF(t.Kind = 'X', b.CFID = t.Ref AND b.AccountID LIKE '11%',
                          b.AccountID LIKE CONCAT(t.Ref, '%'))
                    WHERE t.FormID = f.FormID AND t.CodeID = f.CodeID AND t.Kind <> 'F'), 0) AS Acct2,
           CAST(0 AS DECIMAL(18,4)) AS Amount1, CAST(0 AS DECIMAL(18,4)) AS Amount2
      FROM GA_tblFReport f WHERE f.FormID = FormID;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpFDet;
    CREATE TEMPORARY TABLE GA_tmpFDet AS
    SELECT t.CodeID, b.AccountID, b.DebtObjID,
           SUM(t.Sign * CASE t.Kind WHEN 'D' THEN GREATEST(b.Bal2, 0) WHEN 'C' THEN GREATEST(-b.Bal2, 0)
                   WHEN 'K' THEN -b.Bal2 WHEN 'M' THEN -b.Bal2 WHEN 'O' THEN b.Open2 ELSE b.Bal2 END) AS Amount
      FROM GA_tblFReportItem t JOIN GA_tmpFBal b ON IF(t.Kind = 'X', b.CFID = t.Ref AND b.AccountID LIKE '11%',
           b.AccountID LIKE CONCAT(t.Ref, '%'))
     WHERE t.FormID = FormID AND t.Kind <> 'F'
     GROUP BY t.CodeID, b.AccountID, b.DebtObjID;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpFBal;
    UPDATE GA_tmpFLine l SET l.Amount1 = l.Acct1, l.Amount2 = l.Acct2;
    -- A line adds lines that add lines: five passes carry the sums up five levels.
    WHILE i < 5 DO
        DROP TEMPORARY TABLE IF EXISTS GA_tmpFPrev;
        CREATE TEMPORARY TABLE GA_tmpFPrev AS SELECT l.CodeID, l.Amount1, l.Amount2 FROM GA_tmpFLine l;
        UPDATE GA_tmpFLine l
          JOIN (SELECT t.CodeID, SUM(t.Sign * p.Amount1) AS Sum1, SUM(t.Sign * p.Amount2) AS Sum2
                  FROM GA_tblFReportItem t JOIN GA_tmpFPrev p ON p.CodeID = t.Ref
                 WHERE t.FormID = FormID AND t.Kind = 'F' GROUP BY t.CodeID) s ON s.CodeID = l.CodeID
           SET l.Amount1 = l.Acct1 + s.Sum1, l.Amount2 = l.Acct2 + s.Sum2;
        SET i = i + 1;
    END WHILE;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpFPrev;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT f.CodeID, f.Content1, f.Content2, f.IsGroup, l.Amount1, l.Amount2, l.Amount2 AS Amount, f.iRow
      FROM GA_tblFReport f JOIN GA_tmpFLine l ON l.CodeID = f.CodeID
     WHERE f.FormID = FormID ORDER BY f.iRow;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpFLine;
END //

-- Balance sheet: Amount1 at Date1 (the day before the period the screen picked), Amount2 at Date2; iReport 2 the form of
-- Decision 15 (BS15), else BS20. The pivot reads the list under its own name too.
CREATE PROCEDURE GA_rptFReportBS(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN iData TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN iReport TINYINT, IN OutputName VARCHAR(100))
BEGIN
    CALL GA_spFReport_Calc(SessionID, IF(iReport = 2, 'BS15', 'BS20'), FALSE, Date1, Date1, Date2, iData);
    SET @GA_sql = CONCAT('CREATE OR REPLACE TABLE `z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_GA_tmpFReportBS'), '`', '``'),
        '` AS SELECT o.* FROM GA_tmpOut o');
    PREPARE GA_stmt FROM @GA_sql; EXECUTE GA_stmt; DEALLOCATE PREPARE GA_stmt;
    CALL GA_spFReport_Keep(OutputName, 'BS');
    CALL GA_spReport_Output(OutputName, 'FReportBS', IsReturn);
END //

-- Income statement: Amount2 for the period Date1..Date2, Amount1 for the period as long just before it; iReport 2 PL15, else PL20.
CREATE PROCEDURE GA_rptFReportPL(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN iData TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN iReport TINYINT, IN OutputName VARCHAR(100))
BEGIN
    CALL GA_spFReport_Calc(SessionID, IF(iReport = 2, 'PL15', 'PL20'), TRUE, Date1, DATE_SUB(Date1, INTERVAL 1 DAY), Date2, iData);
    CALL GA_spFReport_Keep(OutputName, 'PL');
    CALL GA_spReport_Output(OutputName, 'FReportPL', IsReturn);
END //

-- Cash flows, iMethod 2 by the indirect method (CF20I), else the direct (CF20), from the cash-flow line (CFID) of each cash line:
-- as entered on it, or (iSource 2) as its offset account gives it; Amount2 for the period Date1..Date2, Amount1 for the period as
-- long just before it.
CREATE PROCEDURE GA_rptFReportCF(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN iData TINYINT,
    IN iMethod TINYINT, IN iSource TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL GA_spFReport_CalcBy(SessionID, IF(iMethod = 2, 'CF20I', 'CF20'), TRUE, Date1, DATE_SUB(Date1, INTERVAL 1 DAY), Date2, iData, iSource = 2);
    SET @GA_sql = CONCAT('CREATE OR REPLACE TABLE `z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_GA_tmpFReportCF'), '`', '``'),
        '` AS SELECT o.* FROM GA_tmpOut o');
    PREPARE GA_stmt FROM @GA_sql; EXECUTE GA_stmt; DEALLOCATE PREPARE GA_stmt;
    CALL GA_spFReport_Keep(OutputName, 'CF');
    CALL GA_spReport_Output(OutputName, 'FReportCF', IsReturn);
END //

-- The terms of the last statement worked out (GA_tmpFDet: each line's amount by account and object) kept under the report's output
-- name in z<OutputName>_GA_tmpFReport<Name>z for the breakdown of a line (GA_rptFReport<Name>_Chk).
CREATE PROCEDURE GA_spFReport_Keep(IN OutputName VARCHAR(100), IN Name VARCHAR(10))
BEGIN
    SET @GA_sql = CONCAT('CREATE OR REPLACE TABLE `z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_GA_tmpFReport', Name, 'z'), '`', '``'),
        '` AS SELECT d.CodeID, d.AccountID, d.DebtObjID, d.Amount FROM GA_tmpFDet d WHERE d.Amount <> 0');
    PREPARE GA_stmt FROM @GA_sql; EXECUTE GA_stmt; DEALLOCATE PREPARE GA_stmt;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpFDet;
END //

-- A line's amount by account (IsObject: by account and object) from what GA_spFReport_Keep kept under OutputName.
CREATE PROCEDURE GA_spFReport_Line(IN Name VARCHAR(10), IN CodeID VARCHAR(10), IN OutputName VARCHAR(100), IN IsObject BOOLEAN)
BEGIN
    SET @GA_code = CodeID, @GA_obj = IsObject;
    SET @GA_sql = CONCAT('SELECT z.AccountID, IFNULL(a.AccountName1, '''') AS AccountName1, IF(?, z.DebtObjID, '''') AS ObjectID, ',
        'IFNULL(MAX(o.ObjectName1), '''') AS ObjectName1, SUM(z.Amount) AS Amount FROM `z',
        REPLACE(CONCAT(IFNULL(OutputName, ''), '_GA_tmpFReport', Name, 'z'), '`', '``'), '` z ',
        'LEFT JOIN CL_tblAccountList a ON a.AccountID = z.AccountID LEFT JOIN CL_tblObjectList o ON o.ObjectID = z.DebtObjID AND ? ',
        'WHERE z.CodeID = ? GROUP BY z.AccountID, a.AccountName1, 3 HAVING SUM(z.Amount) <> 0 ORDER BY z.AccountID, 3');
    PREPARE GA_stmt FROM @GA_sql; EXECUTE GA_stmt USING @GA_obj, @GA_obj, @GA_code; DEALLOCATE PREPARE GA_stmt;
END //

-- The balance sheet line's breakdown: by account (z1) and by account and object (z2).
CREATE PROCEDURE GA_rptFReportBSz1(IN CodeID VARCHAR(10), IN OutputName VARCHAR(100))
BEGIN
    CALL GA_spFReport_Line('BS', CodeID, OutputName, FALSE);
END //

CREATE PROCEDURE GA_rptFReportBSz2(IN CodeID VARCHAR(10), IN OutputName VARCHAR(100))
BEGIN
    CALL GA_spFReport_Line('BS', CodeID, OutputName, TRUE);
END //

CREATE PROCEDURE GA_rptFReportPLz(IN CodeID VARCHAR(10), IN OutputName VARCHAR(100))
BEGIN
    CALL GA_spFReport_Line('PL', CodeID, OutputName, FALSE);
END //

CREATE PROCEDURE GA_rptFReportCFz(IN CodeID VARCHAR(10), IN OutputName VARCHAR(100))
BEGIN
    CALL GA_spFReport_Line('CF', CodeID, OutputName, FALSE);
END //

DELIMITER ;

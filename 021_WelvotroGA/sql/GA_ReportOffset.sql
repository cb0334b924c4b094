-- Account summaries by offset account (GA_rptOffset1 GA13, GA_rptOffset2 GA14), the cost detail (GA_rptCosting1 GA21) and analysis (GA29). Each
-- debit line of an entry is paired with the credit lines of its offset (OffsetID), shared out by their credits, as the journal does.

DELIMITER //

-- The accounts that pass AccountID (GA_fnIn, list CLA) with what they took in the period, on the lines of the branches picked (ADB),
-- from each offset account: BaseDeb when the account was debited, BaseCrd when credited. iAccount 2 takes the offset accounts at
-- their first level (3 digits); IsBoth takes the account itself at that level too.
CREATE PROCEDURE GA_spReport_Offset(IN SessionID VARCHAR(20), IN Name VARCHAR(20), IN IsBoth BOOLEAN, IN Date1 DATE, IN Date2 DATE,
    IN AccountID VARCHAR(50), IN iAccount TINYINT, IN iData TINYINT, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpPair;
    CREATE TEMPORARY TABLE GA_tmpPair AS
    SELECT b.AccountID AS DebAcctID, c.AccountID AS CrdAcctID, ROUND(b.Debit * c.Credit / t.Credit, 0) AS Amt
      FROM GA_tblEntry e
      JOIN GA_tblEntryDetail b ON b.MRowID = e.MRowID AND b.SessionID = '' AND b.Debit <> 0
      JOIN GA_tblEntryDetail c ON c.MRowID = e.MRowID AND c.SessionID = '' AND c.Credit <> 0 AND c.OffsetID = b.OffsetID
      JOIN (SELECT d.MRowID, d.OffsetID, SUM(d.Credit) AS Credit FROM GA_tblEntryDetail d WHERE d.SessionID = '' GROUP BY d.MRowID, d.OffsetID) t
        ON t.MRowID = e.MRowID AND t.OffsetID = b.OffsetID
     WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData) AND GA_fnIn(SessionID, 'ADB', e.BranchID, '');
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT q.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, IFNULL(a.AccountName2, '') AS AccountName2, q.OffAcctID,
           IFNULL(f.AccountName1, '') AS OffAcctName1, SUM(q.BaseDeb) AS BaseDeb, SUM(q.BaseCrd) AS BaseCrd
      FROM (SELECT IF(IsBoth AND iAccount = 2, LEFT(p.DebAcctID, 3), p.DebAcctID) AS AccountID,
                   IF(iAccount = 2, LEFT(p.CrdAcctID, 3), p.CrdAcctID) AS OffAcctID, p.Amt AS BaseDeb, 0 AS BaseCrd
              FROM GA_tmpPair p WHERE GA_fnIn(SessionID, 'CLA', p.DebAcctID, AccountID)
            UNION ALL
            SELECT IF(IsBoth AND iAccount = 2, LEFT(r.CrdAcctID, 3), r.CrdAcctID), IF(iAccount = 2, LEFT(r.DebAcctID, 3), r.DebAcctID), 0, r.Amt
              FROM GA_tmpPair r WHERE GA_fnIn(SessionID, 'CLA', r.CrdAcctID, AccountID)) q
      LEFT JOIN CL_tblAccountList a ON a.AccountID = q.AccountID LEFT JOIN CL_tblAccountList f ON f.AccountID = q.OffAcctID
     GROUP BY q.AccountID, a.AccountName1, a.AccountName2, q.OffAcctID, f.AccountName1
     ORDER BY q.AccountID, q.OffAcctID;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpPair;
    CALL GA_spReport_Output(OutputName, Name, IsReturn);
END //

CREATE PROCEDURE GA_rptOffset1(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN iAccount TINYINT,
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL GA_spReport_Offset(SessionID, 'Offset', FALSE, Date1, Date2, AccountID, iAccount, iData, IsReturn, OutputName);
END //

CREATE PROCEDURE GA_rptOffset2(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN iAccount TINYINT,
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL GA_spReport_Offset(SessionID, 'Offset2', TRUE, Date1, Date2, AccountID, iAccount, iData, IsReturn, OutputName);
END //

-- Cost detail: the lines between the dates on the account, project, cost centre and cost item (each as GA_fnIn reads it) of the
-- branches picked, one row a line; Amount is debit less credit.
CREATE PROCEDURE GA_rptCosting1(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ProjID VARCHAR(50),
    IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT d.AccountID, e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, e.Memo1, d.Remark1, d.ProjID, d.JobID,
           IFNULL(j.JobName1, '') AS JobName1, d.CostID, IFNULL(c.CostName1, '') AS CostName1, d.Debit AS BaseDeb, d.Credit AS BaseCrd,
           d.Debit - d.Credit AS Amount
      FROM GA_tblEntry e
      JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
      LEFT JOIN CL_tblJobList j ON j.JobID = d.JobID
      LEFT JOIN CL_tblCostList c ON c.CostID = d.CostID
     WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
       AND GA_fnIn(SessionID, 'CLA', d.AccountID, AccountID) AND GA_fnIn(SessionID, 'CLR', d.ProjID, ProjID)
       AND GA_fnIn(SessionID, 'CLJ', d.JobID, JobID) AND GA_fnIn(SessionID, 'CLC', d.CostID, CostID) AND GA_fnIn(SessionID, 'ADB', e.BranchID, '')
     ORDER BY d.AccountID, e.DocumentDate, e.DocumentID, d.iRow;
    CALL GA_spReport_Output(OutputName, 'Costing', IsReturn);
END //

-- Cost analysis (GA_rptCosting9, GA29, a pivot): the same lines summed by account, period, project, cost centre and cost item.
CREATE PROCEDURE GA_rptCosting9(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN ProjID VARCHAR(50),
    IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT d.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, DATE_FORMAT(e.DocumentDate, '%Y/%m') AS PeriodID, d.ProjID, d.JobID,
           IFNULL(j.JobName1, '') AS JobName1, d.CostID, IFNULL(c.CostName1, '') AS CostName1, SUM(d.Debit - d.Credit) AS Amount
      FROM GA_tblEntry e
      JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
      LEFT JOIN CL_tblAccountList a ON a.AccountID = d.AccountID
      LEFT JOIN CL_tblJobList j ON j.JobID = d.JobID
      LEFT JOIN CL_tblCostList c ON c.CostID = d.CostID
     WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
       AND GA_fnIn(SessionID, 'CLA', d.AccountID, AccountID) AND GA_fnIn(SessionID, 'CLR', d.ProjID, ProjID)
       AND GA_fnIn(SessionID, 'CLJ', d.JobID, JobID) AND GA_fnIn(SessionID, 'CLC', d.CostID, CostID) AND GA_fnIn(SessionID, 'ADB', e.BranchID, '')
     GROUP BY d.AccountID, a.AccountName1, DATE_FORMAT(e.DocumentDate, '%Y/%m'), d.ProjID, d.JobID, j.JobName1, d.CostID, c.CostName1
     ORDER BY d.AccountID, PeriodID, d.ProjID, d.JobID, d.CostID;
    CALL GA_spReport_Output(OutputName, 'Costing', IsReturn);
END //

DELIMITER ;

-- The business result by project and job (GA_rptProjPL, GA91): each line of Date1..Date2 on a revenue or income account (5*, 7*:
-- its net credit is Revenue) or a cost account (6*, 8*: its net debit is Cost), with Profit = Revenue - Cost; the closing entries
-- (any entry with a line on 911) left out. ProjID and JobID as GA_fnIn reads them (lists CLR, CLJ); the branches picked (ADB). Fills
-- z<OutputName>_GA_tmpProjPL1 and 2.
DELIMITER //

CREATE PROCEDURE GA_rptProjPL(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ProjID VARCHAR(50), IN JobID VARCHAR(50),
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT d.ProjID, IFNULL(p.ProjectName1, '') AS ProjName1, d.JobID, IFNULL(j.JobName1, '') AS JobName1,
           e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, e.Memo1, e.BranchID, d.AccountID, IFNULL(a.AccountName1, '') AS AccountName1,
           IF(LEFT(d.AccountID, 1) IN ('5', '7'), d.Credit - d.Debit, 0) AS Revenue,
           IF(LEFT(d.AccountID, 1) IN ('6', '8'), d.Debit - d.Credit, 0) AS Cost,
           d.Credit - d.Debit AS Profit, d.Remark1
      FROM GA_tblEntry e JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
      LEFT JOIN CL_tblProjectList p ON p.ProjectID = d.ProjID
      LEFT JOIN CL_tblJobList j ON j.JobID = d.JobID
      LEFT JOIN CL_tblAccountList a ON a.AccountID = d.AccountID
     WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
       AND LEFT(d.AccountID, 1) IN ('5', '6', '7', '8')
       AND NOT EXISTS (SELECT 1 FROM GA_tblEntryDetail c WHERE c.MRowID = e.MRowID AND c.SessionID = '' AND c.AccountID LIKE '911%')
       AND GA_fnIn(SessionID, 'CLR', d.ProjID, ProjID) AND GA_fnIn(SessionID, 'CLJ', d.JobID, JobID) AND GA_fnIn(SessionID, 'ADB', e.BranchID, '')
     ORDER BY d.ProjID, d.JobID, e.DocumentDate, e.DocumentID, d.iRow;
    CALL GA_spReport_Output(OutputName, 'ProjPL', IsReturn);
END //

DELIMITER ;

-- Carrying the production costs to unfinished (MZ_frmEnding, MZ94): a general entry (TransID GJ, SysID MZ94) at Date2 that moves each
-- cost centre's balance of 621, 622 and 627 in the period to the unfinished cost account (the 154 passed); a new run replaces the
-- entry of the same period, branch and data layer. Its number is FixedID with the next number of LenNo digits after it (IsFront: before it).

DELIMITER //

CREATE PROCEDURE MZ_spEnding_Calc(IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10), IN Date2 DATE, IN iData TINYINT, IN `154` VARCHAR(50),
    IN FixedID VARCHAR(20), IN LenNo TINYINT, IN IsFront BOOLEAN, IN UserID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT LEFT(REPLACE(UUID(), '-', ''), 20);
    DECLARE vNo VARCHAR(50);
    DELETE d FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
     WHERE e.SysID = 'MZ94' AND DATE_FORMAT(e.DocumentDate, '%Y/%m') = PeriodID AND e.BranchID = IFNULL(BranchID, '') AND e.iData = IFNULL(iData, 1);
    DELETE e FROM GA_tblEntry e
     WHERE e.SysID = 'MZ94' AND DATE_FORMAT(e.DocumentDate, '%Y/%m') = PeriodID AND e.BranchID = IFNULL(BranchID, '') AND e.iData = IFNULL(iData, 1);
    DROP TEMPORARY TABLE IF EXISTS MZ_ttEnding;
    CREATE TEMPORARY TABLE MZ_ttEnding AS
    SELECT d.AccountID, d.JobID, SUM(d.Debit - d.Credit) AS Amount
      FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
     WHERE d.SessionID = '' AND d.JobID <> '' AND LEFT(d.AccountID, 3) IN ('621', '622', '627')
       AND DATE_FORMAT(e.DocumentDate, '%Y/%m') = PeriodID AND e.iData IN (1, IFNULL(iData, 1))
       AND (IFNULL(BranchID, '') = '' OR e.BranchID = BranchID)
     GROUP BY d.AccountID, d.JobID
    HAVING SUM(d.Debit - d.Credit) <> 0;
    IF EXISTS (SELECT 1 FROM MZ_ttEnding t) THEN
        SET vNo = LPAD((SELECT COUNT(*) + 1 FROM GA_tblEntry e WHERE e.TransID = 'GJ' AND e.SysID = 'MZ94'), IFNULL(NULLIF(LenNo, 0), 4), '0');
        SET vNo = IF(IFNULL(IsFront, 0), CONCAT(vNo, IFNULL(FixedID, '')), CONCAT(IFNULL(FixedID, ''), vNo));
        INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, Memo1, Memo2, BranchID, TransID, iData, SysID, CreatorID)
        VALUES (vID, vNo, Date2, CONCAT('Kết chuyển chi phí dở dang, tháng: ', PeriodID), CONCAT('Costing, Period: ', PeriodID),
                IFNULL(BranchID, ''), 'GJ', IFNULL(iData, 1), 'MZ94', IFNULL(UserID, ''));
        INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, Credit, OrglAmt, JobID, Remark1, iRow)
        SELECT LEFT(REPLACE(UUID(), '-', ''), 20), vID, x.AccountID, x.Debit, x.Credit, x.Debit + x.Credit, x.JobID, 'Kết chuyển CPSX', x.iRow
          FROM (SELECT IFNULL(`154`, '') AS AccountID, t.JobID, SUM(t.Amount) AS Debit, 0 AS Credit, 1 AS iRow FROM MZ_ttEnding t GROUP BY t.JobID
                UNION ALL
                SELECT t.AccountID, t.JobID, 0, t.Amount, 2 FROM MZ_ttEnding t) x;
    END IF;
END //

DELIMITER ;

-- Real production cost (MZ_frmRealCost, MZ92): for each cost centre (JobID) the materials (621), labour (622) and overhead (627)
-- that the journal charged to it from Date1 to Date2 (not MZ93's and MZ94's carrying entries), plus its unfinished cost of the period
-- before (MZ11) less that of this period, go to the products received into stock from it in the period, in proportion to quantity
-- times the product's ratio of each element (MZJ's allocation at Date2, 1 where none). The result is kept in MZ_tblRealCost and priced
-- into the receipt lines.

CREATE TABLE MZ_tblRealCost (
    Date1     DATE          NOT NULL,
    Date2     DATE          NOT NULL,
    BranchID  VARCHAR(10)   NOT NULL DEFAULT '',
    JobID     VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt1  DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt2  DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt7  DECIMAL(18,4) NOT NULL DEFAULT 0,
    CreatorID VARCHAR(20)   NOT NULL DEFAULT '',
    KEY (Date2, JobID, ItemID)
);

DELIMITER //

CREATE PROCEDURE MZ_spRealCost_Run(IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN iMethod TINYINT, IN iAllo1 TINYINT,
    IN iAllo2 TINYINT, IN iAllo7 TINYINT, IN iData TINYINT, IN IsJob BOOLEAN, IN IsLot BOOLEAN, IN IsBranch BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vBranch VARCHAR(10) DEFAULT IF(IFNULL(IsBranch, 0), IFNULL(BranchID, ''), '');
    DECLARE vPeriod0 VARCHAR(10) DEFAULT DATE_FORMAT(DATE_SUB(Date1, INTERVAL 1 DAY), '%Y/%m');
    DECLARE vPeriod2 VARCHAR(10) DEFAULT DATE_FORMAT(Date2, '%Y/%m');
    CALL MZ_spRealCost_Reset(Date1, Date2);
    -- The cost of each centre by element.
    DROP TEMPORARY TABLE IF EXISTS MZ_ttJobCost;
    CREATE TEMPORARY TABLE MZ_ttJobCost AS
    SELECT x.JobID, SUM(x.Amt1) AS Amt1, SUM(x.Amt2) AS Amt2, SUM(x.Amt7) AS Amt7 FROM (
        SELECT d.JobID, IF(LEFT(d.AccountID, 3) = '621', d.Debit - d.Credit, 0) AS Amt1,
               IF(LEFT(d.AccountID, 3) = '622', d.Debit - d.Credit, 0) AS Amt2, IF(LEFT(d.AccountID, 3) = '627', d.Debit - d.Credit, 0) AS Amt7
          FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
         WHERE d.SessionID = '' AND d.JobID <> '' AND LEFT(d.AccountID, 3) IN ('621', '622', '627') AND e.SysID NOT IN ('SX', 'MZ94')
           AND e.DocumentDate BETWEEN Date1 AND Date2 AND e.iData IN (1, IFNULL(iData, 1)) AND (vBranch = '' OR e.BranchID = vBranch)
        UNION ALL
        SELECT f.JobID, IF(u.PeriodID = vPeriod0, 1, -1) * f.CostAmt1, IF(u.PeriodID = vPeriod0, 1, -1) * f.CostAmt2,
               IF(u.PeriodID = vPeriod0, 1, -1) * f.CostAmt7
          FROM MZ_tblUnfinishedF f JOIN MZ_tblUnfinished u ON u.MRowID = f.MRowID
         WHERE f.JobID <> '' AND u.PeriodID IN (vPeriod0, vPeriod2) AND (vBranch = '' OR u.BranchID = vBranch)) x
     GROUP BY x.JobID;
    -- The products each centre turned out, weighted by their ratios.
    DROP TEMPORARY TABLE IF EXISTS MZ_ttJobItem;
    CREATE TEMPORARY TABLE MZ_ttJobItem AS
    SELECT i.JobID, i.ItemID, SUM(i.QtyUM1) AS QtyUM1, IFNULL(MAX(a.Ratio1), 1) AS Ratio1, IFNULL(MAX(a.Ratio2), 1) AS Ratio2,
           IFNULL(MAX(a.Ratio7), 1) AS Ratio7
      FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
      LEFT JOIN MZ_tblJobAllo a ON a.Date2 = Date2 AND a.JobID = i.JobID AND a.ItemID = i.ItemID
     WHERE i.IsInput = 1 AND i.JobID <> '' AND e.DocumentDate BETWEEN Date1 AND Date2 AND e.iData IN (1, IFNULL(iData, 1))
       AND (vBranch = '' OR e.BranchID = vBranch)
     GROUP BY i.JobID, i.ItemID;
    DROP TEMPORARY TABLE IF EXISTS MZ_ttJobSum;
    CREATE TEMPORARY TABLE MZ_ttJobSum AS
    SELECT t.JobID, SUM(t.QtyUM1 * t.Ratio1) AS W1, SUM(t.QtyUM1 * t.Ratio2) AS W2, SUM(t.QtyUM1 * t.Ratio7) AS W7
      FROM MZ_ttJobItem t GROUP BY t.JobID;
    INSERT INTO MZ_tblRealCost (Date1, Date2, BranchID, JobID, ItemID, QtyUM1, CostAmt1, CostAmt2, CostAmt7, CreatorID)
    SELECT Date1, Date2, vBranch, t.JobID, t.ItemID, t.QtyUM1,
           ROUND(IFNULL(c.Amt1, 0) * IFNULL(t.QtyUM1 * t.Ratio1 / NULLIF(s.W1, 0), 0), 0),
           ROUND(IFNULL(c.Amt2, 0) * IFNULL(t.QtyUM1 * t.Ratio2 / NULLIF(s.W2, 0), 0), 0),
           ROUND(IFNULL(c.Amt7, 0) * IFNULL(t.QtyUM1 * t.Ratio7 / NULLIF(s.W7, 0), 0), 0), IFNULL(CreatorID, '')
      FROM MZ_ttJobItem t JOIN MZ_ttJobSum s ON s.JobID = t.JobID LEFT JOIN MZ_ttJobCost c ON c.JobID = t.JobID;
    -- Each receipt line takes its share of its product's cost.
    UPDATE IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
      JOIN MZ_tblRealCost r ON r.Date2 = Date2 AND r.Date1 = Date1 AND r.JobID = i.JobID AND r.ItemID = i.ItemID
       SET i.CostAmt = ROUND((r.CostAmt1 + r.CostAmt2 + r.CostAmt7) * i.QtyUM1 / NULLIF(r.QtyUM1, 0), 0)
     WHERE i.IsInput = 1 AND e.DocumentDate BETWEEN Date1 AND Date2 AND r.QtyUM1 <> 0
       AND e.iData IN (1, IFNULL(iData, 1)) AND (vBranch = '' OR e.BranchID = vBranch);
END //

-- Clears the real costs computed for Date1..Date2 (AP_frmEndingFlow's and MZ_frmRealCost's reset), and the receipt costs they set.
CREATE PROCEDURE MZ_spRealCost_Reset(IN Date1 DATE, IN Date2 DATE)
BEGIN
    UPDATE IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
      JOIN MZ_tblRealCost r ON r.Date2 = Date2 AND r.Date1 = Date1 AND r.JobID = i.JobID AND r.ItemID = i.ItemID
       SET i.CostAmt = 0
     WHERE i.IsInput = 1 AND e.DocumentDate BETWEEN Date1 AND Date2;
    DELETE r FROM MZ_tblRealCost r WHERE r.Date1 >= Date1 AND r.Date2 <= Date2;
END //

DELIMITER ;

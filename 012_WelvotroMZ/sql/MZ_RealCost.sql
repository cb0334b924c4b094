-- Real production cost (MZ_frmRealCost, MZ92): the materials (621), labour (622) and overhead (627) that the journal charged from
-- Date1 to Date2 (not MZ93's and MZ94's carrying entries), plus the unfinished cost of the period before (MZ11) less that of this
-- period, pooled by cost centre (JobID) with IsJob, else in one pool, go to the products received into stock from production in the
-- period (by product, colour, size, and lot with IsLot), each element's pool by the basis chosen for it (iAllo1, iAllo2, iAllo7):
-- 1 the norm unit cost in total (MZ12) times the quantity, 2 the norm unit cost of that element times the quantity, 3 the quantity in
-- unit 1, 4 in unit 2, 5 in the costing unit (MZ_tblSetup.UMID), 6 the direct materials (621) issued to the product's production
-- order. By the allocation method (iMethod 1) each basis is weighted by the product's ratio of the element (MZJ's allocation at Date2,
-- 1 where none); the direct method (2) takes the bases alone. The result is kept in MZ_tblRealCost and priced into the receipt lines.

CREATE TABLE MZ_tblRealCost (
    Date1     DATE          NOT NULL,
    Date2     DATE          NOT NULL,
    BranchID  VARCHAR(10)   NOT NULL DEFAULT '',
    JobID     VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    LotID     VARCHAR(50)   NOT NULL DEFAULT '',
    iData     TINYINT UNSIGNED NOT NULL DEFAULT 1,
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
    DECLARE vData TINYINT DEFAULT IF(IFNULL(iData, 1) >= 2, 2, 1);
    DECLARE vJob BOOLEAN DEFAULT IFNULL(IsJob, 0);
    DECLARE vLot BOOLEAN DEFAULT IFNULL(IsLot, 0);
    DECLARE vRatio BOOLEAN DEFAULT IFNULL(iMethod, 1) <> 2;
    DECLARE vUMZ VARCHAR(20);
    SET vUMZ = IFNULL((SELECT s.UMID FROM MZ_tblSetup s LIMIT 1), 'KG');
    CALL MZ_spRealCost_Clear(Date1, Date2, vData);
    -- The cost of each pool by element.
    DROP TEMPORARY TABLE IF EXISTS MZ_ttJobCost;
    CREATE TEMPORARY TABLE MZ_ttJobCost AS
    SELECT x.PoolID, SUM(x.Amt1) AS Amt1, SUM(x.Amt2) AS Amt2, SUM(x.Amt7) AS Amt7 FROM (
        SELECT IF(vJob, d.JobID, '') AS PoolID, IF(LEFT(d.AccountID, 3) = '621', d.Debit - d.Credit, 0) AS Amt1,
               IF(LEFT(d.AccountID, 3) = '622', d.Debit - d.Credit, 0) AS Amt2, IF(LEFT(d.AccountID, 3) = '627', d.Debit - d.Credit, 0) AS Amt7
          FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
         WHERE d.SessionID = '' AND (d.JobID <> '' OR NOT vJob) AND LEFT(d.AccountID, 3) IN ('621', '622', '627') AND e.SysID NOT IN ('SX', 'MZ94')
           AND e.DocumentDate BETWEEN Date1 AND Date2 AND e.iData IN (1, vData) AND (vBranch = '' OR e.BranchID = vBranch)
        UNION ALL
        SELECT IF(vJob, f.JobID, ''), IF(u.PeriodID = vPeriod0, 1, -1) * f.CostAmt1, IF(u.PeriodID = vPeriod0, 1, -1) * f.CostAmt2,
               IF(u.PeriodID = vPeriod0, 1, -1) * f.CostAmt7
          FROM MZ_tblUnfinishedF f JOIN MZ_tblUnfinished u ON u.MRowID = f.MRowID
         WHERE (f.JobID <> '' OR NOT vJob) AND u.PeriodID IN (vPeriod0, vPeriod2) AND u.iData IN (1, vData)
           AND (vBranch = '' OR u.BranchID = vBranch)) x
     GROUP BY x.PoolID;
    -- The materials issued to each centre for a production order, by the order's product.
    DROP TEMPORARY TABLE IF EXISTS MZ_ttJobIssue;
    CREATE TEMPORARY TABLE MZ_ttJobIssue AS
    SELECT x.JobID, x.ItemID, SUM(x.CostAmt) AS Amt FROM (
        SELECT i.JobID, (SELECT MIN(f.FItemID) FROM MM_tblOrderF f WHERE f.MRowID = i.MOMRowID) AS ItemID, i.CostAmt
          FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
         WHERE i.IsInput = 0 AND i.JobID <> '' AND i.MOMRowID <> '' AND e.DocumentDate BETWEEN Date1 AND Date2
           AND e.iData IN (1, vData) AND (vBranch = '' OR e.BranchID = vBranch)) x
     WHERE x.ItemID IS NOT NULL
     GROUP BY x.JobID, x.ItemID;
    -- The products turned out, with what each basis reads: quantities, norm unit costs, their share of their direct materials.
    DROP TEMPORARY TABLE IF EXISTS MZ_ttJobItem;
    CREATE TEMPORARY TABLE MZ_ttJobItem AS
    SELECT i.JobID, IF(vJob, i.JobID, '') AS PoolID, i.ItemID, i.ColorID, i.SizeID, IF(vLot, i.LotID, '') AS LotID,
           SUM(i.QtyUM1) AS QtyUM1, SUM(i.QtyUM2) AS QtyUM2,
           SUM(CASE vUMZ WHEN c.UMID1 THEN i.QtyUM1 WHEN c.UMID2 THEN i.QtyUM2 WHEN c.UMID3 THEN i.QtyUM3 WHEN c.UMID THEN i.QtyUM1 * c.Factor
                   ELSE 0 END) AS QtyUMZ,
           MZ_fnNormPrice(i.ItemID, i.ColorID, i.SizeID, vPeriod2, vBranch, 0) AS Norm0,
           MZ_fnNormPrice(i.ItemID, i.ColorID, i.SizeID, vPeriod2, vBranch, 1) AS Norm1,
           MZ_fnNormPrice(i.ItemID, i.ColorID, i.SizeID, vPeriod2, vBranch, 2) AS Norm2,
           MZ_fnNormPrice(i.ItemID, i.ColorID, i.SizeID, vPeriod2, vBranch, 7) AS Norm7,
           IFNULL(MAX(j.Amt) * SUM(i.QtyUM1) / NULLIF(SUM(SUM(i.QtyUM1)) OVER (PARTITION BY i.JobID, i.ItemID), 0), 0) AS Direct1,
           IF(vRatio, IFNULL(MAX(a.Ratio1), 1), 1) AS Ratio1, IF(vRatio, IFNULL(MAX(a.Ratio2), 1), 1) AS Ratio2,
           IF(vRatio, IFNULL(MAX(a.Ratio7), 1), 1) AS Ratio7
      FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
      LEFT JOIN MZ_ttJobIssue j ON j.JobID = i.JobID AND j.ItemID = i.ItemID
      LEFT JOIN MZ_tblJobAllo a ON a.Date2 = Date2 AND a.JobID = i.JobID AND a.ItemID = i.ItemID
     WHERE i.IsInput = 1 AND i.JobID <> '' AND e.DocumentDate BETWEEN Date1 AND Date2 AND e.iData IN (1, vData)
       AND (vBranch = '' OR e.BranchID = vBranch)
     GROUP BY i.JobID, i.ItemID, i.ColorID, i.SizeID, IF(vLot, i.LotID, '');
    -- Each product's weight in its pool, element by element.
    DROP TEMPORARY TABLE IF EXISTS MZ_ttJobW;
    CREATE TEMPORARY TABLE MZ_ttJobW AS
    SELECT t.JobID, t.PoolID, t.ItemID, t.ColorID, t.SizeID, t.LotID, t.QtyUM1,
           t.Ratio1 * CASE iAllo1 WHEN 1 THEN t.QtyUM1 * t.Norm0 WHEN 2 THEN t.QtyUM1 * t.Norm1 WHEN 4 THEN t.QtyUM2 WHEN 5 THEN t.QtyUMZ
                                  WHEN 6 THEN t.Direct1 ELSE t.QtyUM1 END AS W1,
           t.Ratio2 * CASE iAllo2 WHEN 1 THEN t.QtyUM1 * t.Norm0 WHEN 2 THEN t.QtyUM1 * t.Norm2 WHEN 4 THEN t.QtyUM2 WHEN 5 THEN t.QtyUMZ
                                  WHEN 6 THEN t.Direct1 ELSE t.QtyUM1 END AS W2,
           t.Ratio7 * CASE iAllo7 WHEN 1 THEN t.QtyUM1 * t.Norm0 WHEN 2 THEN t.QtyUM1 * t.Norm7 WHEN 4 THEN t.QtyUM2 WHEN 5 THEN t.QtyUMZ
                                  WHEN 6 THEN t.Direct1 ELSE t.QtyUM1 END AS W7
      FROM MZ_ttJobItem t;
    DROP TEMPORARY TABLE IF EXISTS MZ_ttJobSum;
    CREATE TEMPORARY TABLE MZ_ttJobSum AS
    SELECT t.PoolID, SUM(t.W1) AS W1, SUM(t.W2) AS W2, SUM(t.W7) AS W7 FROM MZ_ttJobW t GROUP BY t.PoolID;
    INSERT INTO MZ_tblRealCost (Date1, Date2, BranchID, JobID, ItemID, ColorID, SizeID, LotID, iData, QtyUM1, CostAmt1, CostAmt2, CostAmt7,
                                CreatorID)
    SELECT Date1, Date2, vBranch, t.JobID, t.ItemID, t.ColorID, t.SizeID, t.LotID, vData, t.QtyUM1,
           ROUND(IFNULL(c.Amt1, 0) * IFNULL(t.W1 / NULLIF(s.W1, 0), 0), 0),
           ROUND(IFNULL(c.Amt2, 0) * IFNULL(t.W2 / NULLIF(s.W2, 0), 0), 0),
           ROUND(IFNULL(c.Amt7, 0) * IFNULL(t.W7 / NULLIF(s.W7, 0), 0), 0), IFNULL(CreatorID, '')
      FROM MZ_ttJobW t JOIN MZ_ttJobSum s ON s.PoolID = t.PoolID LEFT JOIN MZ_ttJobCost c ON c.PoolID = t.PoolID;
    -- Each receipt line takes its share of its product's cost.
    UPDATE IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
      JOIN MZ_tblRealCost r ON r.Date2 = Date2 AND r.Date1 = Date1 AND r.JobID = i.JobID AND r.ItemID = i.ItemID
                           AND r.ColorID = i.ColorID AND r.SizeID = i.SizeID AND r.LotID = IF(vLot, i.LotID, '')
       SET i.CostAmt = ROUND((r.CostAmt1 + r.CostAmt2 + r.CostAmt7) * i.QtyUM1 / NULLIF(r.QtyUM1, 0), 0)
     WHERE i.IsInput = 1 AND e.DocumentDate BETWEEN Date1 AND Date2 AND r.QtyUM1 <> 0
       AND e.iData IN (1, vData) AND (vBranch = '' OR e.BranchID = vBranch);
END //

-- Clears the real costs computed for Date1..Date2 of data set iData (0: of every set), and the receipt costs they set.
CREATE PROCEDURE MZ_spRealCost_Clear(IN Date1 DATE, IN Date2 DATE, IN iData TINYINT)
BEGIN
    UPDATE IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
      JOIN MZ_tblRealCost r ON r.Date2 = Date2 AND r.Date1 = Date1 AND r.JobID = i.JobID AND r.ItemID = i.ItemID
                           AND (IFNULL(iData, 0) = 0 OR r.iData = iData)
       SET i.CostAmt = 0
     WHERE i.IsInput = 1 AND e.DocumentDate BETWEEN Date1 AND Date2;
    DELETE r FROM MZ_tblRealCost r WHERE r.Date1 >= Date1 AND r.Date2 <= Date2 AND (IFNULL(iData, 0) = 0 OR r.iData = iData);
END //

-- AP_frmEndingFlow's and MZ_frmRealCost's reset, which send only the dates: every data set's costs of Date1..Date2.
CREATE PROCEDURE MZ_spRealCost_Reset(IN Date1 DATE, IN Date2 DATE)
BEGIN
    CALL MZ_spRealCost_Clear(Date1, Date2, 0);
END //

DELIMITER ;

-- Norm production cost (MZ_frmNormCost, MZ91): the products received into stock from production (a stock line in, with its JobID)
-- from Date1 to Date2, costed by element at the norm unit cost of MZ12's latest price list up to the period of Date2; kept in
-- MZ_tblNormCost, and with IsSet ("apply the norm price") priced into the receipt lines.

CREATE TABLE MZ_tblNormCost (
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

CREATE PROCEDURE MZ_spNormCost_Run(IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN iData TINYINT, IN IsBranch BOOLEAN,
    IN IsLot BOOLEAN, IN IsSet BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vBranch VARCHAR(10) DEFAULT IF(IFNULL(IsBranch, 0), IFNULL(BranchID, ''), '');
    DECLARE vPeriod2 VARCHAR(10) DEFAULT DATE_FORMAT(Date2, '%Y/%m');
    DELETE n FROM MZ_tblNormCost n WHERE n.Date1 >= Date1 AND n.Date2 <= Date2;
    INSERT INTO MZ_tblNormCost (Date1, Date2, BranchID, JobID, ItemID, QtyUM1, CostAmt1, CostAmt2, CostAmt7, CreatorID)
    SELECT Date1, Date2, vBranch, q.JobID, q.ItemID, q.QtyUM1, ROUND(q.QtyUM1 * IFNULL(u.CostAmt1, 0), 0),
           ROUND(q.QtyUM1 * IFNULL(u.CostAmt2, 0), 0), ROUND(q.QtyUM1 * IFNULL(u.CostAmt7, 0), 0), IFNULL(CreatorID, '')
      FROM (SELECT i.JobID, i.ItemID, SUM(i.QtyUM1) AS QtyUM1
              FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
             WHERE i.IsInput = 1 AND i.JobID <> '' AND e.DocumentDate BETWEEN Date1 AND Date2 AND e.iData IN (1, IFNULL(iData, 1))
               AND (vBranch = '' OR e.BranchID = vBranch)
             GROUP BY i.JobID, i.ItemID) q
      LEFT JOIN MZ_tblInputUnitItem u ON u.RowID = (SELECT x.RowID FROM MZ_tblInputUnitItem x JOIN MZ_tblInputUnit h ON h.MRowID = x.MRowID
                                                    WHERE x.ItemID = q.ItemID AND h.PeriodID <= vPeriod2
                                                      AND (vBranch = '' OR h.BranchID IN ('', vBranch))
                                                    ORDER BY h.PeriodID DESC, x.RowID DESC LIMIT 1);
    IF IFNULL(IsSet, 0) THEN
        UPDATE IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
          JOIN MZ_tblNormCost n ON n.Date1 = Date1 AND n.Date2 = Date2 AND n.JobID = i.JobID AND n.ItemID = i.ItemID
           SET i.CostAmt = ROUND((n.CostAmt1 + n.CostAmt2 + n.CostAmt7) * i.QtyUM1 / NULLIF(n.QtyUM1, 0), 0)
         WHERE i.IsInput = 1 AND e.DocumentDate BETWEEN Date1 AND Date2 AND n.QtyUM1 <> 0
           AND e.iData IN (1, IFNULL(iData, 1)) AND (vBranch = '' OR e.BranchID = vBranch);
    END IF;
END //

DELIMITER ;

-- Norm production cost (MZ_frmNormCost, MZ91): the products received into stock from production (a stock line in, with its JobID)
-- from Date1 to Date2, costed by element at the norm unit cost of MZ12's latest price list up to the period of Date2; kept in
-- MZ_tblNormCost by product, colour and size (and lot with IsLot), and with IsSet ("apply the norm price") priced into the receipt lines.

CREATE TABLE MZ_tblNormCost (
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

-- A product's norm unit cost of element iCost (1 materials, 2 labour, 7 overhead, else the three together) in MZ12's latest price
-- list up to pPeriodID (the branch's or every branch's where pBranchID is ''); a line of its colour or size before one for any.
CREATE FUNCTION MZ_fnNormPrice(pItemID VARCHAR(50), pColorID VARCHAR(50), pSizeID VARCHAR(50), pPeriodID VARCHAR(10),
    pBranchID VARCHAR(10), iCost TINYINT) RETURNS DECIMAL(18,4)
    READS SQL DATA
    RETURN IFNULL((SELECT CASE iCost WHEN 1 THEN x.CostAmt1 WHEN 2 THEN x.CostAmt2 WHEN 7 THEN x.CostAmt7
                          ELSE x.CostAmt1 + x.CostAmt2 + x.CostAmt7 END
                     FROM MZ_tblInputUnitItem x JOIN MZ_tblInputUnit h ON h.MRowID = x.MRowID
                    WHERE x.ItemID = pItemID AND x.ColorID IN ('', IFNULL(pColorID, '')) AND x.SizeID IN ('', IFNULL(pSizeID, ''))
                      AND h.PeriodID <= pPeriodID AND (IFNULL(pBranchID, '') = '' OR h.BranchID IN ('', pBranchID))
                    ORDER BY h.PeriodID DESC, x.ColorID DESC, x.SizeID DESC, x.RowID DESC LIMIT 1), 0) //

CREATE PROCEDURE MZ_spNormCost_Run(IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN iData TINYINT, IN IsBranch BOOLEAN,
    IN IsLot BOOLEAN, IN IsSet BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vBranch VARCHAR(10) DEFAULT IF(IFNULL(IsBranch, 0), IFNULL(BranchID, ''), '');
    DECLARE vPeriod2 VARCHAR(10) DEFAULT DATE_FORMAT(Date2, '%Y/%m');
    DECLARE vData TINYINT DEFAULT IF(IFNULL(iData, 1) >= 2, 2, 1);
    DECLARE vLot BOOLEAN DEFAULT IFNULL(IsLot, 0);
    DELETE n FROM MZ_tblNormCost n WHERE n.Date1 >= Date1 AND n.Date2 <= Date2;
    INSERT INTO MZ_tblNormCost (Date1, Date2, BranchID, JobID, ItemID, ColorID, SizeID, LotID, iData, QtyUM1, CostAmt1, CostAmt2, CostAmt7, CreatorID)
    SELECT Date1, Date2, vBranch, q.JobID, q.ItemID, q.ColorID, q.SizeID, q.LotID, vData, q.QtyUM1,
           ROUND(q.QtyUM1 * MZ_fnNormPrice(q.ItemID, q.ColorID, q.SizeID, vPeriod2, vBranch, 1), 0),
           ROUND(q.QtyUM1 * MZ_fnNormPrice(q.ItemID, q.ColorID, q.SizeID, vPeriod2, vBranch, 2), 0),
           ROUND(q.QtyUM1 * MZ_fnNormPrice(q.ItemID, q.ColorID, q.SizeID, vPeriod2, vBranch, 7), 0), IFNULL(CreatorID, '')
      FROM (SELECT i.JobID, i.ItemID, i.ColorID, i.SizeID, IF(vLot, i.LotID, '') AS LotID, SUM(i.QtyUM1) AS QtyUM1
              FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
             WHERE i.IsInput = 1 AND i.JobID <> '' AND e.DocumentDate BETWEEN Date1 AND Date2 AND e.iData IN (1, vData)
               AND (vBranch = '' OR e.BranchID = vBranch)
             GROUP BY i.JobID, i.ItemID, i.ColorID, i.SizeID, IF(vLot, i.LotID, '')) q;
    IF IFNULL(IsSet, 0) THEN
        UPDATE IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
          JOIN MZ_tblNormCost n ON n.Date1 = Date1 AND n.Date2 = Date2 AND n.JobID = i.JobID AND n.ItemID = i.ItemID
                               AND n.ColorID = i.ColorID AND n.SizeID = i.SizeID AND n.LotID = IF(vLot, i.LotID, '')
           SET i.CostAmt = ROUND((n.CostAmt1 + n.CostAmt2 + n.CostAmt7) * i.QtyUM1 / NULLIF(n.QtyUM1, 0), 0)
         WHERE i.IsInput = 1 AND e.DocumentDate BETWEEN Date1 AND Date2 AND n.QtyUM1 <> 0
           AND e.iData IN (1, vData) AND (vBranch = '' OR e.BranchID = vBranch);
    END IF;
END //

DELIMITER ;

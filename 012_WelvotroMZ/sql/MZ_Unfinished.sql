-- Unfinished products at period end (MZ_clsUnfinishedF, MZ11): a header by period and branch, and per product and job the
-- unfinished quantity (QtyUM1U), the share of each cost element it has taken (CostPer1/2/7) and that cost (CostAmt1/2/7).
-- Lines staged by a save, an import or "apply percentages" carry a SessionID and an empty MRowID until the header takes them.

CREATE TABLE MZ_tblUnfinished (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    iData       TINYINT UNSIGNED NOT NULL DEFAULT 1,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE MZ_tblUnfinishedF (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    FItemID   VARCHAR(50)   NOT NULL DEFAULT '',
    FColorID  VARCHAR(50)   NOT NULL DEFAULT '',
    FSizeID   VARCHAR(50)   NOT NULL DEFAULT '',
    JobID     VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1U   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostPer1  DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostPer2  DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostPer7  DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt1  DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt2  DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt7  DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID),
    KEY (SessionID)
);

DELIMITER //

CREATE PROCEDURE MZ_spUnfinished_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @MZ_sql = CONCAT('SELECT M.* FROM (SELECT u.MRowID, u.BranchID, u.PeriodID, u.Memo1, u.Memo2, u.iData, u.CreatorID, u.CreatedDate ',
                         'FROM MZ_tblUnfinished u) M ', IFNULL(`Where`, ''), ' ORDER BY M.PeriodID DESC, M.BranchID');
    PREPARE MZ_stmt FROM @MZ_sql;
    EXECUTE MZ_stmt;
    DEALLOCATE PREPARE MZ_stmt;
END //

CREATE PROCEDURE MZ_spUnfinished_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10), IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN iData TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM MZ_tblUnfinished u WHERE u.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO MZ_tblUnfinished (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE MZ_tblUnfinished u
       SET u.BranchID = IFNULL(BranchID, ''), u.PeriodID = IFNULL(PeriodID, ''), u.Memo1 = IFNULL(Memo1, ''),
           u.Memo2 = IFNULL(Memo2, ''), u.iData = IFNULL(iData, 1)
     WHERE u.MRowID = vID;
    DELETE f FROM MZ_tblUnfinishedF f WHERE f.MRowID = vID;
    UPDATE MZ_tblUnfinishedF f SET f.MRowID = vID, f.SessionID = '' WHERE f.SessionID = SessionID AND f.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE MZ_spUnfinished_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE f FROM MZ_tblUnfinishedF f WHERE f.MRowID = MRowID;
    DELETE u FROM MZ_tblUnfinished u WHERE u.MRowID = MRowID;
END //

CREATE PROCEDURE MZ_spUnfinishedF_Save(IN SessionID VARCHAR(20), IN FItemID VARCHAR(50), IN FColorID VARCHAR(50), IN FSizeID VARCHAR(50),
    IN JobID VARCHAR(50), IN QtyUM1U DECIMAL(18,4), IN CostPer1 DECIMAL(18,4), IN CostPer2 DECIMAL(18,4), IN CostPer7 DECIMAL(18,4),
    IN CostAmt1 DECIMAL(18,4), IN CostAmt2 DECIMAL(18,4), IN CostAmt7 DECIMAL(18,4), IN Remark VARCHAR(250))
BEGIN
    IF IFNULL(FItemID, '') <> '' THEN
        INSERT INTO MZ_tblUnfinishedF (SessionID, FItemID, FColorID, FSizeID, JobID, QtyUM1U, CostPer1, CostPer2, CostPer7,
            CostAmt1, CostAmt2, CostAmt7, Remark)
        VALUES (SessionID, FItemID, IFNULL(FColorID, ''), IFNULL(FSizeID, ''), IFNULL(JobID, ''), IFNULL(QtyUM1U, 0), IFNULL(CostPer1, 0),
            IFNULL(CostPer2, 0), IFNULL(CostPer7, 0), IFNULL(CostAmt1, 0), IFNULL(CostAmt2, 0), IFNULL(CostAmt7, 0), IFNULL(Remark, ''));
    END IF;
END //

-- The saved lines of a record, or (IsTemp) the lines staged under the SessionID passed as MRowID.
CREATE PROCEDURE MZ_spUnfinishedF_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT f.FItemID, IFNULL(c.ItemName1, '') AS ItemName1, f.FColorID, f.FSizeID, f.JobID, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL(c.UMID2, '') AS UMID2, IFNULL(NULLIF(c.Factor1, 0), 1) AS Factor1, IFNULL(c.IsColor, 0) AS IsColor,
           IFNULL(c.IsSize, 0) AS IsSize, f.QtyUM1U, f.CostPer1, f.CostPer2, f.CostPer7, f.CostAmt1, f.CostAmt2, f.CostAmt7,
           f.CostAmt1 + f.CostAmt2 + f.CostAmt7 AS CostAmt, f.Remark
      FROM MZ_tblUnfinishedF f LEFT JOIN CL_tblItemList c ON c.ItemID = f.FItemID
     WHERE IFNULL(MRowID, '') <> ''
       AND ((IFNULL(IsTemp, 0) = 0 AND f.MRowID = MRowID) OR (IFNULL(IsTemp, 0) = 1 AND f.SessionID = MRowID AND f.MRowID = ''))
     ORDER BY f.RowID;
END //

-- Apply percentages: each staged line's cost element is its unfinished quantity times the product's norm unit cost of that
-- element (MZ12's latest price list holding the product) times the element's percentage.
CREATE PROCEDURE MZ_spUnfinishedF_Set(IN SessionID VARCHAR(20))
BEGIN
    UPDATE MZ_tblUnfinishedF f
      JOIN MZ_tblInputUnitItem i ON i.RowID = (SELECT x.RowID FROM MZ_tblInputUnitItem x JOIN MZ_tblInputUnit h ON h.MRowID = x.MRowID
                                               WHERE x.ItemID = f.FItemID AND (x.ColorID = f.FColorID OR x.ColorID = '')
                                                 AND (x.SizeID = f.FSizeID OR x.SizeID = '')
                                               ORDER BY h.PeriodID DESC, x.ColorID DESC, x.SizeID DESC LIMIT 1)
       SET f.CostAmt1 = ROUND(f.QtyUM1U * i.CostAmt1 * f.CostPer1 / 100, 0),
           f.CostAmt2 = ROUND(f.QtyUM1U * i.CostAmt2 * f.CostPer2 / 100, 0),
           f.CostAmt7 = ROUND(f.QtyUM1U * i.CostAmt7 * f.CostPer7 / 100, 0)
     WHERE f.SessionID = SessionID AND f.MRowID = '';
END //

-- Excel import: the rows the import left in z<OutputName>_MZ_tmpUnfinishedF, staged under a new session and laid out as a load.
CREATE PROCEDURE MZ_spUnfinishedF_Imp(IN OutputName VARCHAR(50))
BEGIN
    SET @MZ_sql = CONCAT('SELECT t.FItemID, IFNULL(c.ItemName1, '''') AS ItemName1, t.FColorID, t.FSizeID, t.JobID, IFNULL(c.UMID1, '''') AS UMID1, ',
        'IFNULL(c.UMID2, '''') AS UMID2, IFNULL(NULLIF(c.Factor1, 0), 1) AS Factor1, IFNULL(c.IsColor, 0) AS IsColor, IFNULL(c.IsSize, 0) AS IsSize, ',
        't.QtyUM1U, t.CostPer1, t.CostPer2, t.CostPer7, t.CostAmt1, t.CostAmt2, t.CostAmt7, t.CostAmt1 + t.CostAmt2 + t.CostAmt7 AS CostAmt, t.Remark ',
        'FROM `z', OutputName, '_MZ_tmpUnfinishedF` t LEFT JOIN CL_tblItemList c ON c.ItemID = t.FItemID');
    PREPARE MZ_stmt FROM @MZ_sql;
    EXECUTE MZ_stmt;
    DEALLOCATE PREPARE MZ_stmt;
END //

-- Unfinished by production order ("Tính dở dang theo LSX"): for each product of the branch's production orders (MM_tblOrderF) up to
-- the period's end, what was ordered and not yet received into stock against the order by then (IM_tblEntryItem.MOMRowID), staged
-- under the SessionID as the lines' unfinished quantities, with the cost centre that the order's stock lines name.
CREATE PROCEDURE MZ_spUnfinishedF_Calc(IN SessionID VARCHAR(20), IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10), IN OutputName VARCHAR(50))
BEGIN
    DECLARE vDate2 DATE DEFAULT LAST_DAY(STR_TO_DATE(CONCAT(REPLACE(IFNULL(PeriodID, ''), '/', '-'), '-01'), '%Y-%m-%d'));
    DELETE f FROM MZ_tblUnfinishedF f WHERE f.SessionID = SessionID AND f.MRowID = '';
    DROP TEMPORARY TABLE IF EXISTS MZ_ttOrderIn;
    CREATE TEMPORARY TABLE MZ_ttOrderIn AS
    SELECT i.MOMRowID, i.ItemID, i.ColorID, i.SizeID, SUM(IF(i.IsInput = 1, i.QtyUM1, 0)) AS QtyIn, MAX(i.JobID) AS JobID
      FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
     WHERE i.MOMRowID <> '' AND e.DocumentDate <= vDate2
     GROUP BY i.MOMRowID, i.ItemID, i.ColorID, i.SizeID;
    DROP TEMPORARY TABLE IF EXISTS MZ_ttOrderJob;
    CREATE TEMPORARY TABLE MZ_ttOrderJob AS SELECT n.MOMRowID, MAX(n.JobID) AS JobID FROM MZ_ttOrderIn n GROUP BY n.MOMRowID;
    INSERT INTO MZ_tblUnfinishedF (SessionID, FItemID, FColorID, FSizeID, JobID, QtyUM1U)
    SELECT SessionID, f.FItemID, f.FColorID, f.FSizeID,
           IFNULL(MAX(j.JobID), ''), SUM(f.QtyUM1) - IFNULL(MAX(n.QtyIn), 0)
      FROM MM_tblOrder o JOIN MM_tblOrderF f ON f.MRowID = o.MRowID
      LEFT JOIN MZ_ttOrderIn n ON n.MOMRowID = o.MRowID AND n.ItemID = f.FItemID AND n.ColorID = f.FColorID AND n.SizeID = f.FSizeID
      LEFT JOIN MZ_ttOrderJob j ON j.MOMRowID = o.MRowID
     WHERE o.OrderDate <= vDate2 AND (IFNULL(BranchID, '') = '' OR o.BranchID = BranchID)
     GROUP BY o.MRowID, f.FItemID, f.FColorID, f.FSizeID
    HAVING SUM(f.QtyUM1) - IFNULL(MAX(n.QtyIn), 0) > 0;
END //

DELIMITER ;

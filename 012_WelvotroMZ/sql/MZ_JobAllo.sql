-- Cost allocation by cost centre (MZ_clsJobAllo, MZJ): for each period end (Date2), cost centre (JobID, CL_tblJobList) and product,
-- the ratios by which the centre's materials (Ratio1), labour (Ratio2) and overhead (Ratio7) go to the product. MZ_frmJobDefault
-- keeps a centre's default ratios by item group (MZ_tblJobDefault), which "auto" takes for the products received from production.

CREATE TABLE MZ_tblJobDefault (
    JobID     VARCHAR(50)   NOT NULL,
    ItemGrpID VARCHAR(50)   NOT NULL,
    Ratio1    DECIMAL(18,4) NOT NULL DEFAULT 1,
    Ratio2    DECIMAL(18,4) NOT NULL DEFAULT 1,
    Ratio7    DECIMAL(18,4) NOT NULL DEFAULT 1,
    CreatorID VARCHAR(20)   NOT NULL DEFAULT '',
    PRIMARY KEY (JobID, ItemGrpID)
);

CREATE TABLE MZ_tblJobAllo (
    Date2     DATE          NOT NULL,
    JobID     VARCHAR(50)   NOT NULL,
    ItemID    VARCHAR(50)   NOT NULL,
    Ratio1    DECIMAL(18,4) NOT NULL DEFAULT 1,
    Ratio2    DECIMAL(18,4) NOT NULL DEFAULT 1,
    Ratio7    DECIMAL(18,4) NOT NULL DEFAULT 1,
    CreatorID VARCHAR(20)   NOT NULL DEFAULT '',
    PRIMARY KEY (Date2, JobID, ItemID)
);

DELIMITER //

CREATE PROCEDURE MZ_spJobDefault_Get(IN JobID VARCHAR(50))
BEGIN
    SELECT d.ItemGrpID, IFNULL(g.ItemGrpName1, '') AS ItemGrpName1, d.Ratio1, d.Ratio2, d.Ratio7
      FROM MZ_tblJobDefault d LEFT JOIN CL_tblItemGrp g ON g.ItemGrpID = d.ItemGrpID
     WHERE d.JobID = IFNULL(JobID, '')
     ORDER BY d.ItemGrpID;
END //

-- Kept: the groups (a comma list) whose rows stay; empty, all of the centre's rows go.
CREATE PROCEDURE MZ_spJobDefault_Del(IN JobID VARCHAR(50), IN Kept TEXT)
BEGIN
    DELETE d FROM MZ_tblJobDefault d WHERE d.JobID = IFNULL(JobID, '') AND FIND_IN_SET(d.ItemGrpID, IFNULL(Kept, '')) = 0;
END //

CREATE PROCEDURE MZ_spJobDefault_Save(IN JobID VARCHAR(50), IN ItemGrpID VARCHAR(50), IN Ratio1 DECIMAL(18,4), IN Ratio2 DECIMAL(18,4),
    IN Ratio7 DECIMAL(18,4), IN CreatorID VARCHAR(20))
BEGIN
    IF IFNULL(ItemGrpID, '') <> '' THEN
        REPLACE INTO MZ_tblJobDefault (JobID, ItemGrpID, Ratio1, Ratio2, Ratio7, CreatorID)
        VALUES (IFNULL(JobID, ''), ItemGrpID, IFNULL(Ratio1, 0), IFNULL(Ratio2, 0), IFNULL(Ratio7, 0), IFNULL(CreatorID, ''));
    END IF;
END //

-- The unlocked cost centres, with the number of products allocated at Date2.
CREATE PROCEDURE MZ_spJobAllo_List(IN Date1 DATE, IN Date2 DATE)
BEGIN
    SELECT j.JobID, j.JobName1, j.JobName2,
           (SELECT COUNT(*) FROM MZ_tblJobAllo a WHERE a.JobID = j.JobID AND a.Date2 = Date2) AS ItemCount
      FROM CL_tblJobList j
     WHERE j.IsLocked = 0
     ORDER BY j.JobID;
END //

CREATE PROCEDURE MZ_spJobAllo_Get(IN JobID VARCHAR(50), IN Date2 DATE)
BEGIN
    SELECT a.JobID, a.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1, a.Ratio1, a.Ratio2, a.Ratio7
      FROM MZ_tblJobAllo a LEFT JOIN CL_tblItemList c ON c.ItemID = a.ItemID
     WHERE a.JobID = IFNULL(JobID, '') AND a.Date2 = Date2
     ORDER BY a.ItemID;
END //

-- Kept: the products (a comma list) whose rows stay; empty, all of the centre's rows at Date2 go.
CREATE PROCEDURE MZ_spJobAllo_Del(IN JobID VARCHAR(50), IN Date2 DATE, IN Kept TEXT)
BEGIN
    DELETE a FROM MZ_tblJobAllo a WHERE a.JobID = IFNULL(JobID, '') AND a.Date2 = Date2 AND FIND_IN_SET(a.ItemID, IFNULL(Kept, '')) = 0;
END //

CREATE PROCEDURE MZ_spJobAllo_Save(IN Date2 DATE, IN JobID VARCHAR(50), IN ItemID VARCHAR(50), IN Ratio1 DECIMAL(18,4),
    IN Ratio2 DECIMAL(18,4), IN Ratio7 DECIMAL(18,4), IN CreatorID VARCHAR(20))
BEGIN
    IF IFNULL(JobID, '') <> '' AND IFNULL(ItemID, '') <> '' THEN
        REPLACE INTO MZ_tblJobAllo (Date2, JobID, ItemID, Ratio1, Ratio2, Ratio7, CreatorID)
        VALUES (Date2, JobID, ItemID, IFNULL(Ratio1, 0), IFNULL(Ratio2, 0), IFNULL(Ratio7, 0), IFNULL(CreatorID, ''));
    END IF;
END //

-- Auto: each product received into stock from a cost centre (a stock line in, with its JobID) between Date1 and Date2 that the
-- centre has no allocation for at Date2 gets one, with the centre's default ratios for the product's group (1 where none).
-- An empty JobID takes every centre.
CREATE PROCEDURE MZ_spJobAllo_Set(IN JobID VARCHAR(50), IN Date1 DATE, IN Date2 DATE)
BEGIN
    INSERT INTO MZ_tblJobAllo (Date2, JobID, ItemID, Ratio1, Ratio2, Ratio7)
    SELECT DISTINCT Date2, i.JobID, i.ItemID, IFNULL(d.Ratio1, 1), IFNULL(d.Ratio2, 1), IFNULL(d.Ratio7, 1)
      FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
      LEFT JOIN MZ_tblJobDefault d ON d.JobID = i.JobID AND d.ItemGrpID = c.ItemGrpID
     WHERE i.IsInput = 1 AND i.JobID <> '' AND (IFNULL(JobID, '') = '' OR i.JobID = JobID)
       AND e.DocumentDate BETWEEN Date1 AND Date2
       AND NOT EXISTS (SELECT 1 FROM MZ_tblJobAllo a WHERE a.Date2 = Date2 AND a.JobID = i.JobID AND a.ItemID = i.ItemID);
END //

-- Excel import: the rows left in z<OutputName>_MZ_tmpJobAllo (Date2, JobID, ItemID, Ratio1, Ratio2, Ratio7) replace those allocations.
CREATE PROCEDURE MZ_spJobAllo_Imp(IN OutputName VARCHAR(50))
BEGIN
    SET @MZ_sql = CONCAT('REPLACE INTO MZ_tblJobAllo (Date2, JobID, ItemID, Ratio1, Ratio2, Ratio7) ',
        'SELECT t.Date2, t.JobID, t.ItemID, t.Ratio1, t.Ratio2, t.Ratio7 FROM `z', REPLACE(OutputName, '`', ''), '_MZ_tmpJobAllo` t ',
        'WHERE IFNULL(t.JobID, '''') <> '''' AND IFNULL(t.ItemID, '''') <> ''''');
    PREPARE MZ_stmt FROM @MZ_sql;
    EXECUTE MZ_stmt;
    DEALLOCATE PREPARE MZ_stmt;
END //

DELIMITER ;

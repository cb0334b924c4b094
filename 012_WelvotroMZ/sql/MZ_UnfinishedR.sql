-- Cost-taking factors by stage (MZ_clsUnfinishedR, MZR): for each product, the share of cost (Track01..Track15) that its
-- unfinished units take at each stage of progress; a save replaces a product's row.

CREATE TABLE MZ_tblUnfinishedR (
    ItemID  VARCHAR(50)   NOT NULL PRIMARY KEY,
    Track01 DECIMAL(18,4) NOT NULL DEFAULT 0,
    Track02 DECIMAL(18,4) NOT NULL DEFAULT 0,
    Track03 DECIMAL(18,4) NOT NULL DEFAULT 0,
    Track04 DECIMAL(18,4) NOT NULL DEFAULT 0,
    Track05 DECIMAL(18,4) NOT NULL DEFAULT 0,
    Track06 DECIMAL(18,4) NOT NULL DEFAULT 0,
    Track07 DECIMAL(18,4) NOT NULL DEFAULT 0,
    Track08 DECIMAL(18,4) NOT NULL DEFAULT 0,
    Track09 DECIMAL(18,4) NOT NULL DEFAULT 0,
    Track10 DECIMAL(18,4) NOT NULL DEFAULT 0,
    Track11 DECIMAL(18,4) NOT NULL DEFAULT 0,
    Track12 DECIMAL(18,4) NOT NULL DEFAULT 0,
    Track13 DECIMAL(18,4) NOT NULL DEFAULT 0,
    Track14 DECIMAL(18,4) NOT NULL DEFAULT 0,
    Track15 DECIMAL(18,4) NOT NULL DEFAULT 0
);

DELIMITER //

-- Every item, with its saved factors (0 where none).
CREATE PROCEDURE MZ_spUnfinishedR_Load()
BEGIN
    SELECT c.ItemID, c.ItemName1, c.ItemGrpID,
           IFNULL(r.Track01, 0) AS Track01,
           IFNULL(r.Track02, 0) AS Track02,
           IFNULL(r.Track03, 0) AS Track03,
           IFNULL(r.Track04, 0) AS Track04,
           IFNULL(r.Track05, 0) AS Track05,
           IFNULL(r.Track06, 0) AS Track06,
           IFNULL(r.Track07, 0) AS Track07,
           IFNULL(r.Track08, 0) AS Track08,
           IFNULL(r.Track09, 0) AS Track09,
           IFNULL(r.Track10, 0) AS Track10,
           IFNULL(r.Track11, 0) AS Track11,
           IFNULL(r.Track12, 0) AS Track12,
           IFNULL(r.Track13, 0) AS Track13,
           IFNULL(r.Track14, 0) AS Track14,
           IFNULL(r.Track15, 0) AS Track15
      FROM CL_tblItemList c LEFT JOIN MZ_tblUnfinishedR r ON r.ItemID = c.ItemID
     ORDER BY c.ItemID;
END //

CREATE PROCEDURE MZ_spUnfinishedR_Save(IN FItemID VARCHAR(50),
    IN Track01 DECIMAL(18,4),
    IN Track02 DECIMAL(18,4),
    IN Track03 DECIMAL(18,4),
    IN Track04 DECIMAL(18,4),
    IN Track05 DECIMAL(18,4),
    IN Track06 DECIMAL(18,4),
    IN Track07 DECIMAL(18,4),
    IN Track08 DECIMAL(18,4),
    IN Track09 DECIMAL(18,4),
    IN Track10 DECIMAL(18,4),
    IN Track11 DECIMAL(18,4),
    IN Track12 DECIMAL(18,4),
    IN Track13 DECIMAL(18,4),
    IN Track14 DECIMAL(18,4),
    IN Track15 DECIMAL(18,4))
BEGIN
    IF IFNULL(FItemID, '') <> '' THEN
        DELETE r FROM MZ_tblUnfinishedR r WHERE r.ItemID = FItemID;
        INSERT INTO MZ_tblUnfinishedR VALUES (FItemID, IFNULL(Track01, 0), IFNULL(Track02, 0), IFNULL(Track03, 0), IFNULL(Track04, 0),
            IFNULL(Track05, 0), IFNULL(Track06, 0), IFNULL(Track07, 0), IFNULL(Track08, 0), IFNULL(Track09, 0), IFNULL(Track10, 0),
            IFNULL(Track11, 0), IFNULL(Track12, 0), IFNULL(Track13, 0), IFNULL(Track14, 0), IFNULL(Track15, 0));
    END IF;
END //

-- Excel import: the rows the import left in z<OutputName>_MZ_tmpUnfinishedR (ItemID, Track01..Track15), with the item's name.
CREATE PROCEDURE MZ_spUnfinishedR_Excel(IN OutputName VARCHAR(50))
BEGIN
    SET @MZ_sql = CONCAT('SELECT t.*, IFNULL(c.ItemName1, '''') AS ItemName1 FROM `z', OutputName,
                         '_MZ_tmpUnfinishedR` t LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID');
    PREPARE MZ_stmt FROM @MZ_sql;
    EXECUTE MZ_stmt;
    DEALLOCATE PREPARE MZ_stmt;
END //

DELIMITER ;

-- Following the production of the orders' products (MM80, MOTR: MM_frmOrderFtrack): for each product line of an order, fifteen
-- steps ticked as done (Track01..Track15) and a remark, kept by the line's RowID (MM_tblOrderFtrack).

CREATE TABLE MM_tblOrderFtrack (
    RowID       VARCHAR(20)  NOT NULL PRIMARY KEY,
    Track01 BOOLEAN NOT NULL DEFAULT 0, Track02 BOOLEAN NOT NULL DEFAULT 0, Track03 BOOLEAN NOT NULL DEFAULT 0,
    Track04 BOOLEAN NOT NULL DEFAULT 0, Track05 BOOLEAN NOT NULL DEFAULT 0, Track06 BOOLEAN NOT NULL DEFAULT 0,
    Track07 BOOLEAN NOT NULL DEFAULT 0, Track08 BOOLEAN NOT NULL DEFAULT 0, Track09 BOOLEAN NOT NULL DEFAULT 0,
    Track10 BOOLEAN NOT NULL DEFAULT 0, Track11 BOOLEAN NOT NULL DEFAULT 0, Track12 BOOLEAN NOT NULL DEFAULT 0,
    Track13 BOOLEAN NOT NULL DEFAULT 0, Track14 BOOLEAN NOT NULL DEFAULT 0, Track15 BOOLEAN NOT NULL DEFAULT 0,
    Remark      VARCHAR(250) NOT NULL DEFAULT '',
    UpdatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The product lines of the orders that iMO takes (1 not closed by Date2, 2 made Date1..Date2, 3 not closed), narrowed as the reports
-- are (MOID, ObjectID, FItemID: '' or '%' all, '<Listed>' the codes picked under SessionID, else that code; StageID; the branches
-- picked when IsBranch), with what their receipts brought in and their steps; fills z<OutputName>_MM_tmpOrderFtrack.
CREATE PROCEDURE MM_spOrderFtrack_Load(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN MOID VARCHAR(50), IN ObjectID VARCHAR(50),
    IN StageID VARCHAR(50), IN FItemID VARCHAR(50), IN iMO TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpPick;
    CREATE TEMPORARY TABLE MM_tmpPick AS
    SELECT p.ListID, p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = IFNULL(SessionID, '') AND p.PrintID <> '';
    DROP TEMPORARY TABLE IF EXISTS MM_tmpFtrack;
    CREATE TEMPORARY TABLE MM_tmpFtrack AS
    SELECT f.RowID, o.MRowID, o.OrderID, o.OrderDate, o.TransID, o.BranchID, o.ObjectID, IFNULL(b.ObjectName1, '') AS ObjectName1,
           o.StageID,
           f.FItemID, IFNULL(c.ItemName1, '') AS ItemName1, f.FColorID, f.FSizeID, IFNULL(c.UMID1, '') AS UMID1, f.QtyUM1,
           (SELECT IFNULL(SUM(p.QtyUM1), 0) FROM MM_tblProductF p WHERE p.MOMRowID = o.MRowID AND p.FItemID = f.FItemID
               AND p.FColorID = f.FColorID AND p.FSizeID = f.FSizeID AND p.IsScrap = 0) AS QtyMF, f.DateTime1, f.DateTime2, f.iRow
      FROM MM_tblOrderF f JOIN MM_tblOrder o ON o.MRowID = f.MRowID
      LEFT JOIN CL_tblObjectList b ON b.ObjectID = o.ObjectID LEFT JOIN CL_tblItemList c ON c.ItemID = f.FItemID
     WHERE f.IsScrap = 0
       AND CASE IFNULL(iMO, 1) WHEN 2 THEN o.OrderDate BETWEEN Date1 AND Date2 WHEN 3 THEN o.iClosed = 0
                               ELSE o.iClosed = 0 AND o.OrderDate <= Date2 END
       AND (NOT IFNULL(IsBranch, 0) OR CZ_fnBranch(SessionID, 'ADB', o.BranchID))
       AND (IFNULL(MOID, '') IN ('', '%') OR o.OrderID = MOID
            OR (MOID = '<Listed>' AND (o.OrderID IN (SELECT k.PrintID FROM MM_tmpPick k WHERE k.ListID = 'MO')
                                       OR o.MRowID IN (SELECT k.PrintID FROM MM_tmpPick k WHERE k.ListID = 'MO'))))
       AND (IFNULL(ObjectID, '') IN ('', '%') OR o.ObjectID = ObjectID
            OR (ObjectID = '<Listed>' AND o.ObjectID IN (SELECT k.PrintID FROM MM_tmpPick k WHERE k.ListID = 'CLO')))
       AND (IFNULL(StageID, '') IN ('', '%') OR o.StageID = StageID
            OR (StageID = '<Listed>' AND o.StageID IN (SELECT k.PrintID FROM MM_tmpPick k WHERE k.ListID = 'CLXMS')))
       AND (IFNULL(FItemID, '') IN ('', '%') OR f.FItemID = FItemID
            OR (FItemID = '<Listed>' AND f.FItemID IN (SELECT k.PrintID FROM MM_tmpPick k WHERE k.ListID = 'CLI')));
    INSERT IGNORE INTO MM_tblOrderFtrack (RowID) SELECT t.RowID FROM MM_tmpFtrack t;
    SET @MM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_MM_tmpOrderFtrack'), '`', '``'), '`');
    SET @MM_sql = CONCAT('DROP TABLE IF EXISTS ', @MM_tbl);
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    SET @MM_sql = CONCAT('CREATE TABLE ', @MM_tbl, ' AS SELECT t.*, k.Track01, k.Track02, k.Track03, k.Track04, k.Track05, k.Track06, k.Track07, ',
        'k.Track08, k.Track09, k.Track10, k.Track11, k.Track12, k.Track13, k.Track14, k.Track15, k.Remark ',
        'FROM MM_tmpFtrack t JOIN MM_tblOrderFtrack k ON k.RowID = t.RowID ORDER BY t.OrderDate, t.OrderID, t.iRow');
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    IF IsReturn THEN
        SELECT t.*, k.Track01, k.Track02, k.Track03, k.Track04, k.Track05, k.Track06, k.Track07, k.Track08, k.Track09, k.Track10,
               k.Track11, k.Track12, k.Track13, k.Track14, k.Track15, k.Remark
          FROM MM_tmpFtrack t JOIN MM_tblOrderFtrack k ON k.RowID = t.RowID ORDER BY t.OrderDate, t.OrderID, t.iRow;
    END IF;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpFtrack;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpPick;
END //

-- A line's steps and remark.
CREATE PROCEDURE MM_spOrderFtrack_Save(IN RowID VARCHAR(20), IN Track01 BOOLEAN, IN Track02 BOOLEAN, IN Track03 BOOLEAN, IN Track04 BOOLEAN, IN Track05 BOOLEAN, IN Track06 BOOLEAN,
    IN Track07 BOOLEAN, IN Track08 BOOLEAN, IN Track09 BOOLEAN, IN Track10 BOOLEAN, IN Track11 BOOLEAN, IN Track12 BOOLEAN,
    IN Track13 BOOLEAN, IN Track14 BOOLEAN, IN Track15 BOOLEAN,
    IN Remark VARCHAR(250))
BEGIN
    INSERT IGNORE INTO MM_tblOrderFtrack (RowID) VALUES (RowID);
    UPDATE MM_tblOrderFtrack k
       SET k.Track01 = IFNULL(Track01, 0), k.Track02 = IFNULL(Track02, 0), k.Track03 = IFNULL(Track03, 0),
           k.Track04 = IFNULL(Track04, 0), k.Track05 = IFNULL(Track05, 0), k.Track06 = IFNULL(Track06, 0),
           k.Track07 = IFNULL(Track07, 0), k.Track08 = IFNULL(Track08, 0), k.Track09 = IFNULL(Track09, 0),
           k.Track10 = IFNULL(Track10, 0), k.Track11 = IFNULL(Track11, 0), k.Track12 = IFNULL(Track12, 0),
           k.Track13 = IFNULL(Track13, 0), k.Track14 = IFNULL(Track14, 0), k.Track15 = IFNULL(Track15, 0),
           k.Remark = IFNULL(Remark, ''), k.UpdatedDate = NOW()
     WHERE k.RowID = RowID;
END //

DELIMITER ;

-- HT conversion ratios (HT_frmConvertSeries, HT_frmConvertItem) and annual leave adjustments (HT_frmSeniorAdj).

CREATE TABLE HT_tblConvertSeries (
    SeriesID1      VARCHAR(50)   NOT NULL PRIMARY KEY,
    SeriesID2      VARCHAR(50)   NOT NULL DEFAULT '',
    UMID           VARCHAR(50)   NOT NULL DEFAULT '',
    Ratio          DECIMAL(18,6) NOT NULL DEFAULT 0
);

CREATE TABLE HT_tblConvertItem (
    ItemID1        VARCHAR(50)   NOT NULL PRIMARY KEY,
    ItemID2        VARCHAR(50)   NOT NULL DEFAULT '',
    UMID           VARCHAR(50)   NOT NULL DEFAULT '',
    Ratio          DECIMAL(18,6) NOT NULL DEFAULT 0
);

CREATE TABLE HT_tblSeniorAdj (
    RowID          INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    EmpID          VARCHAR(20)   NOT NULL,
    YearID         INT           NOT NULL,
    DayAdj         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark         VARCHAR(250)  NOT NULL DEFAULT '',
    CreatorID      VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate    DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- Every series, with the series it converts to.
CREATE PROCEDURE HT_spConvertSeries_Find(IN `Where` TEXT)
BEGIN
    SET @HT_sql = CONCAT('SELECT Q.* FROM (SELECT s.SeriesID AS SeriesID1, s.SeriesName1, s.IsLocked, IFNULL(c.SeriesID2, '''') AS SeriesID2, ',
                         'IFNULL(s2.SeriesName1, '''') AS SeriesName2, IFNULL(c.UMID, '''') AS UMID, IFNULL(c.Ratio, 0) AS Ratio ',
                         'FROM CL_tblItemSeries s LEFT JOIN HT_tblConvertSeries c ON c.SeriesID1 = s.SeriesID ',
                         'LEFT JOIN CL_tblItemSeries s2 ON s2.SeriesID = c.SeriesID2) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.SeriesID1');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
END //

CREATE PROCEDURE HT_spConvertSeries_Save(IN SeriesID1 VARCHAR(50), IN SeriesID2 VARCHAR(50), IN UMID VARCHAR(50), IN Ratio DECIMAL(18,6))
BEGIN
    DELETE c FROM HT_tblConvertSeries c WHERE c.SeriesID1 = SeriesID1;
    IF IFNULL(SeriesID2, '') <> '' THEN
        INSERT INTO HT_tblConvertSeries (SeriesID1, SeriesID2, UMID, Ratio) VALUES (SeriesID1, SeriesID2, IFNULL(UMID, ''), IFNULL(Ratio, 0));
    END IF;
END //

-- Every item, with the item it converts to.
CREATE PROCEDURE HT_spConvertItem_Find(IN `Where` TEXT)
BEGIN
    SET @HT_sql = CONCAT('SELECT Q.* FROM (SELECT i.ItemID AS ItemID1, i.ItemName1, i.IsLocked, IFNULL(c.ItemID2, '''') AS ItemID2, ',
                         'IFNULL(i2.ItemName1, '''') AS ItemName2, IFNULL(c.UMID, '''') AS UMID, IFNULL(c.Ratio, 0) AS Ratio ',
                         'FROM CL_tblItemList i LEFT JOIN HT_tblConvertItem c ON c.ItemID1 = i.ItemID ',
                         'LEFT JOIN CL_tblItemList i2 ON i2.ItemID = c.ItemID2) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.ItemID1');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
END //

CREATE PROCEDURE HT_spConvertItem_Save(IN ItemID1 VARCHAR(50), IN ItemID2 VARCHAR(50), IN UMID VARCHAR(50), IN Ratio DECIMAL(18,6))
BEGIN
    DELETE c FROM HT_tblConvertItem c WHERE c.ItemID1 = ItemID1;
    IF IFNULL(ItemID2, '') <> '' THEN
        INSERT INTO HT_tblConvertItem (ItemID1, ItemID2, UMID, Ratio) VALUES (ItemID1, ItemID2, IFNULL(UMID, ''), IFNULL(Ratio, 0));
    END IF;
END //

CREATE PROCEDURE HT_spSeniorAdj_Find(IN `Where` TEXT)
BEGIN
    SET @HT_sql = CONCAT('SELECT Q.* FROM (SELECT a.RowID, a.EmpID, IFNULL(e.EmpName, '''') AS EmpName, a.YearID, a.DayAdj, a.Remark, a.CreatorID, a.CreatedDate ',
                         'FROM HT_tblSeniorAdj a LEFT JOIN HR_tblEmpList e ON e.EmpID = a.EmpID) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.YearID DESC, Q.EmpID');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
END //

-- TableSave passes RowState: a deleted grid row is deleted, a new one inserted, a changed one updated.
CREATE PROCEDURE HT_spSeniorAdj_Save(IN RowID INT, IN EmpID VARCHAR(20), IN YearID INT, IN DayAdj DECIMAL(18,4), IN Remark VARCHAR(250),
    IN CreatorID VARCHAR(20), IN RowState VARCHAR(20))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        DELETE a FROM HT_tblSeniorAdj a WHERE a.RowID = RowID;
    ELSEIF IFNULL(RowID, 0) = 0 OR NOT EXISTS (SELECT 1 FROM HT_tblSeniorAdj a WHERE a.RowID = RowID) THEN
        IF IFNULL(EmpID, '') <> '' THEN
            INSERT INTO HT_tblSeniorAdj (EmpID, YearID, DayAdj, Remark, CreatorID)
            VALUES (EmpID, IFNULL(YearID, YEAR(CURRENT_DATE)), IFNULL(DayAdj, 0), IFNULL(Remark, ''), IFNULL(CreatorID, ''));
        END IF;
    ELSE
        UPDATE HT_tblSeniorAdj a SET a.EmpID = EmpID, a.YearID = IFNULL(YearID, a.YearID), a.DayAdj = IFNULL(DayAdj, 0), a.Remark = IFNULL(Remark, '')
        WHERE a.RowID = RowID;
    END IF;
END //

DELIMITER ;

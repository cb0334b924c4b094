-- Item pictures, registrations, plan/series mapping (CLW2, CLW3) and the item lists' reports.

CREATE TABLE CL_tblItemPic (
    iRowID         INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    ItemID         VARCHAR(50) NOT NULL DEFAULT '',
    ColorID        VARCHAR(50) NOT NULL DEFAULT '',
    Picture        LONGBLOB NULL,
    UNIQUE KEY (ItemID, ColorID)
);

CREATE TABLE CL_tblItemReg (
    ItemID         VARCHAR(50) NOT NULL PRIMARY KEY,
    RegNo          VARCHAR(50) NOT NULL DEFAULT '',
    AgeDay         INT NOT NULL DEFAULT 0,
    RegDate1       DATE NULL,
    RegDate2       DATE NULL,
    PriceDate      DATE NULL,
    RegPrice       DECIMAL(18,4) NOT NULL DEFAULT 0,
    SellPrice      DECIMAL(18,4) NOT NULL DEFAULT 0,
    LotQty         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Packaged       VARCHAR(250) NOT NULL DEFAULT '',
    Standard       VARCHAR(250) NOT NULL DEFAULT '',
    Noted          VARCHAR(250) NOT NULL DEFAULT ''
);

DELIMITER //

CREATE PROCEDURE CL_spItemPic_Get(IN ItemID VARCHAR(50))
BEGIN
    SELECT p.iRowID, p.ItemID, p.ColorID, p.Picture FROM CL_tblItemPic p WHERE p.ItemID = ItemID ORDER BY p.ColorID;
END //

CREATE PROCEDURE CL_spItemPic_Save(IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN Picture LONGBLOB)
BEGIN
    INSERT INTO CL_tblItemPic (ItemID, ColorID, Picture) VALUES (ItemID, IFNULL(ColorID, ''), Picture)
    ON DUPLICATE KEY UPDATE Picture = VALUES(Picture);
END //

CREATE PROCEDURE CL_spItemPic_Del(IN iRowID INT)
BEGIN
    DELETE p FROM CL_tblItemPic p WHERE p.iRowID = iRowID;
END //

-- The items (alias I in the filter) with their registration; with OutputName, into z<OutputName>_CL_spItemReg_Find.
CREATE PROCEDURE CL_spItemReg_Find(IN `Where` TEXT, IN OutputName VARCHAR(100))
BEGIN
    SET @CL_sql = CONCAT('SELECT I.ItemID, I.ItemName1, I.ItemGrpID, I.UMID1, I.iItem, IFNULL(r.RegNo, '''') AS RegNo, IFNULL(r.AgeDay, 0) AS AgeDay, ',
                         'r.RegDate1, r.RegDate2, r.PriceDate, IFNULL(r.RegPrice, 0) AS RegPrice, IFNULL(r.SellPrice, 0) AS SellPrice, ',
                         'IFNULL(r.LotQty, 0) AS LotQty, IFNULL(r.Packaged, '''') AS Packaged, IFNULL(r.Standard, '''') AS Standard, ',
                         'IFNULL(r.Noted, '''') AS Noted FROM CL_tblItemList I LEFT JOIN CL_tblItemReg r ON r.ItemID = I.ItemID ',
                         CL_fnWhere(`Where`), ' ORDER BY I.ItemID');
    IF IFNULL(OutputName, '') <> '' THEN
        SET @CL_tbl = CONCAT('`z', REPLACE(OutputName, '`', ''), '_CL_spItemReg_Find`');
        SET @CL_drop = CONCAT('DROP TABLE IF EXISTS ', @CL_tbl);
        PREPARE CL_stmt FROM @CL_drop; EXECUTE CL_stmt; DEALLOCATE PREPARE CL_stmt;
        SET @CL_sql = CONCAT('CREATE TABLE ', @CL_tbl, ' AS ', @CL_sql);
    END IF;
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spItemReg_Save(IN ItemID VARCHAR(50), IN RegNo VARCHAR(50), IN AgeDay INT, IN RegDate1 DATE, IN RegDate2 DATE, IN PriceDate DATE, IN RegPrice DECIMAL(18,4), IN SellPrice DECIMAL(18,4), IN LotQty DECIMAL(18,4), IN Packaged VARCHAR(250), IN Standard VARCHAR(250), IN Noted VARCHAR(250))
BEGIN
    INSERT INTO CL_tblItemReg (ItemID, RegNo, AgeDay, RegDate1, RegDate2, PriceDate, RegPrice, SellPrice, LotQty, Packaged, Standard, Noted)
    VALUES (ItemID, IFNULL(RegNo, ''), IFNULL(AgeDay, 0), RegDate1, RegDate2, PriceDate, IFNULL(RegPrice, 0), IFNULL(SellPrice, 0),
            IFNULL(LotQty, 0), IFNULL(Packaged, ''), IFNULL(Standard, ''), IFNULL(Noted, ''))
    ON DUPLICATE KEY UPDATE RegNo = VALUES(RegNo), AgeDay = VALUES(AgeDay), RegDate1 = VALUES(RegDate1), RegDate2 = VALUES(RegDate2),
                            PriceDate = VALUES(PriceDate), RegPrice = VALUES(RegPrice), SellPrice = VALUES(SellPrice), LotQty = VALUES(LotQty),
                            Packaged = VALUES(Packaged), Standard = VALUES(Standard), Noted = VALUES(Noted);
END //

-- Items with their plan item (UMID: the plan's unit) and series (ItemGrpIDS: the series' group).
CREATE PROCEDURE CL_spItemMapping_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.ItemID, t.ItemName1, t.ItemGrpID, t.UMID1, t.UMID2, t.iItem, t.IsLocked, t.ItemPlanID, ',
                         'IFNULL(p.ItemPlanName1, '''') AS ItemPlanName1, IFNULL(p.UMID, '''') AS UMID, t.SeriesID, IFNULL(s.SeriesName1, '''') AS SeriesName1, ',
                         'IFNULL(s.ItemGrpID, '''') AS ItemGrpIDS FROM CL_tblItemList t ',
                         'LEFT JOIN CL_tblItemPlan p ON p.ItemPlanID = t.ItemPlanID LEFT JOIN CL_tblItemSeries s ON s.SeriesID = t.SeriesID) q ',
                         CL_fnWhere(`Where`), ' ORDER BY q.ItemID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spItemMapping_Plan(IN ItemID VARCHAR(50), IN ItemPlanID VARCHAR(50))
BEGIN
    UPDATE CL_tblItemList t SET t.ItemPlanID = IFNULL(ItemPlanID, '') WHERE t.ItemID = ItemID;
END //

CREATE PROCEDURE CL_spItemMapping_Series(IN ItemID VARCHAR(50), IN SeriesID VARCHAR(50))
BEGIN
    UPDATE CL_tblItemList t SET t.SeriesID = IFNULL(SeriesID, '') WHERE t.ItemID = ItemID;
END //

-- The sheet CL_tmpItemPlanMap (ItemID, ItemPlanID) sets the items' plan items.
CREATE PROCEDURE CL_spItemPlan_Map(IN OutputName VARCHAR(100))
BEGIN
    SET @CL_sql = CONCAT('UPDATE CL_tblItemList t JOIN `z', REPLACE(OutputName, '`', ''), '_CL_tmpItemPlanMap` s ON s.ItemID = t.ItemID ',
                         'JOIN CL_tblItemPlan p ON p.ItemPlanID = s.ItemPlanID SET t.ItemPlanID = p.ItemPlanID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

-- The sheet CL_tmpItemSeriesMap (ItemID, SeriesID) sets the items' series.
CREATE PROCEDURE CL_spItemSeries_Map(IN OutputName VARCHAR(100))
BEGIN
    SET @CL_sql = CONCAT('UPDATE CL_tblItemList t JOIN `z', REPLACE(OutputName, '`', ''), '_CL_tmpItemSeriesMap` s ON s.ItemID = t.ItemID ',
                         'JOIN CL_tblItemSeries p ON p.SeriesID = s.SeriesID SET t.SeriesID = p.SeriesID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

-- The items (alias I in the filter), into z<OutputName>_CL_prtItemList for the report.
CREATE PROCEDURE CL_prtItemList(IN `Where` TEXT, IN ReportID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SET @CL_tbl = CONCAT('`z', REPLACE(OutputName, '`', ''), '_CL_prtItemList`');
    SET @CL_sql = CONCAT('DROP TABLE IF EXISTS ', @CL_tbl);
    PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt; DEALLOCATE PREPARE CL_stmt;
    SET @CL_sql = CONCAT('CREATE TABLE ', @CL_tbl, ' AS SELECT I.*, IFNULL(g.ItemGrpName1, '''') AS ItemGrpName, IFNULL(u.UMName1, '''') AS UMName ',
                         'FROM CL_tblItemList I LEFT JOIN CL_tblItemGrp g ON g.ItemGrpID = I.ItemGrpID LEFT JOIN CL_tblItemUM u ON u.UMID = I.UMID1 ',
                         CL_fnWhere(`Where`), ' ORDER BY I.ItemID');
    PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt; DEALLOCATE PREPARE CL_stmt;
END //

-- One barcode's label, iPrint copies, into z<OutputName>_CL_prtItemBar.
CREATE PROCEDURE CL_prtItemBar(IN Barcode VARCHAR(50), IN LocalID VARCHAR(50), IN Remark VARCHAR(500), IN iPrint INT, IN OutputName VARCHAR(100))
BEGIN
    SET @CL_tbl = CONCAT('`z', REPLACE(OutputName, '`', ''), '_CL_prtItemBar`');
    SET @CL_sql = CONCAT('DROP TABLE IF EXISTS ', @CL_tbl);
    PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt; DEALLOCATE PREPARE CL_stmt;
    SET @CL_sql = CONCAT('CREATE TABLE ', @CL_tbl, ' AS WITH RECURSIVE n (k) AS (SELECT 1 UNION ALL SELECT k + 1 FROM n WHERE k < ?) ',
                         'SELECT b.Barcode, b.ItemID, i.ItemName1, i.ItemName2, i.UMID1, b.ColorID, b.SizeID, b.PackQty, ? AS LocalID, ',
                         'IFNULL(l.LocalName1, '''') AS LocalName, ? AS Remark, n.k AS iCopy FROM CL_tblItemBar b ',
                         'JOIN CL_tblItemList i ON i.ItemID = b.ItemID LEFT JOIN CL_tblLocalList l ON l.LocalID = ? CROSS JOIN n WHERE b.Barcode = ?');
    SET @CL_n = GREATEST(IFNULL(iPrint, 1), 1), @CL_local = IFNULL(LocalID, ''), @CL_remark = IFNULL(Remark, ''), @CL_bar = Barcode;
    PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_n, @CL_local, @CL_remark, @CL_local, @CL_bar; DEALLOCATE PREPARE CL_stmt;
END //

-- The item's barcodes, iPrint copies each, into z<OutputName>_CL_prtItemBar.
CREATE PROCEDURE CL_prtItemBar_Prt(IN ItemID VARCHAR(50), IN iPrint INT, IN OutputName VARCHAR(100))
BEGIN
    SET @CL_tbl = CONCAT('`z', REPLACE(OutputName, '`', ''), '_CL_prtItemBar`');
    SET @CL_sql = CONCAT('DROP TABLE IF EXISTS ', @CL_tbl);
    PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt; DEALLOCATE PREPARE CL_stmt;
    SET @CL_sql = CONCAT('CREATE TABLE ', @CL_tbl, ' AS WITH RECURSIVE n (k) AS (SELECT 1 UNION ALL SELECT k + 1 FROM n WHERE k < ?) ',
                         'SELECT b.Barcode, b.ItemID, i.ItemName1, i.ItemName2, i.UMID1, b.ColorID, b.SizeID, b.PackQty, n.k AS iCopy ',
                         'FROM CL_tblItemBar b JOIN CL_tblItemList i ON i.ItemID = b.ItemID CROSS JOIN n WHERE b.ItemID = ? ORDER BY b.Barcode, n.k');
    SET @CL_n = GREATEST(IFNULL(iPrint, 1), 1), @CL_item = ItemID;
    PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_n, @CL_item; DEALLOCATE PREPARE CL_stmt;
END //

DELIMITER ;

-- The Excel imports of YS_frmPackage and YS_frmPacking (AP_ImportExcel saves a sheet as z<OutputName>_<sheet>) and the
-- cartons picked for a packing list.

DELIMITER //

-- The sheet YS_tmpPackage of YSPL.xlsx: one row a carton line (ObjectID, SONo, PONo, PackNo, KgBag, DimL, DimW, DimH, ItemID,
-- ColorID, SizeID, QtyPair, KgNet, KgGross). Each carton (object, SO, PO, carton number) not there yet is added with its
-- lines; the cartons of the sheet are listed.
CREATE PROCEDURE YS_spPackage_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vDay VARCHAR(6) DEFAULT DATE_FORMAT(NOW(), '%y%m%d');
    SET @YS_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_YS_tmpPackage`');
    DROP TEMPORARY TABLE IF EXISTS YS_tmpImp;
    SET @YS_sql = CONCAT('CREATE TEMPORARY TABLE YS_tmpImp AS SELECT IFNULL(s.ObjectID, '''') AS ObjectID, IFNULL(s.SONo, '''') AS SONo, ',
        'IFNULL(s.PONo, '''') AS PONo, CAST(IFNULL(s.PackNo, 1) AS SIGNED) AS PackNo, MAX(IFNULL(s.KgBag, 0)) AS KgBag, MAX(IFNULL(s.DimL, 0)) AS DimL, ',
        'MAX(IFNULL(s.DimW, 0)) AS DimW, MAX(IFNULL(s.DimH, 0)) AS DimH, CAST('''' AS CHAR(20)) AS PackID, 0 AS IsNew FROM ', @YS_tbl, ' s ',
        'WHERE IFNULL(s.ObjectID, '''') <> '''' GROUP BY 1, 2, 3, 4');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
    UPDATE YS_tmpImp t JOIN YS_tblPackage p ON p.ObjectID = t.ObjectID AND p.SONo = t.SONo AND p.PONo = t.PONo AND p.PackNo = t.PackNo
       SET t.PackID = p.PackID;
    SET @YS_n = CAST(SUBSTRING(YS_fnNewPackID(), 7) AS UNSIGNED) - 1;
    UPDATE YS_tmpImp t SET t.IsNew = 1, t.PackID = CONCAT(vDay, LPAD(@YS_n := @YS_n + 1, 5, '0')) WHERE t.PackID = ''
     ORDER BY t.ObjectID, t.SONo, t.PONo, t.PackNo;
    INSERT INTO YS_tblPackage (PackID, ObjectID, SONo, PONo, PackNo, KgBag, DimL, DimW, DimH, CreatorID)
    SELECT t.PackID, t.ObjectID, t.SONo, t.PONo, t.PackNo, t.KgBag, t.DimL, t.DimW, t.DimH, IFNULL(CreatorID, '') FROM YS_tmpImp t WHERE t.IsNew = 1;
    SET @YS_sql = CONCAT('INSERT INTO YS_tblPackageItem (RowID, PackID, ItemID, ColorID, SizeID, QtyPair, KgNet, KgGross) ',
        'SELECT YS_fnNewID(), t.PackID, s.ItemID, IFNULL(s.ColorID, ''''), IFNULL(s.SizeID, ''''), IFNULL(s.QtyPair, 0), IFNULL(s.KgNet, 0), IFNULL(s.KgGross, 0) ',
        'FROM ', @YS_tbl, ' s JOIN YS_tmpImp t ON t.ObjectID = s.ObjectID AND t.SONo = IFNULL(s.SONo, '''') AND t.PONo = IFNULL(s.PONo, '''') ',
        'AND t.PackNo = IFNULL(s.PackNo, 1) WHERE t.IsNew = 1 AND IFNULL(s.ItemID, '''') <> ''''');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
    SET @YS_ids = (SELECT GROUP_CONCAT(t.PackID) FROM YS_tmpImp t);
    DROP TEMPORARY TABLE YS_tmpImp;
    CALL YS_spPackage_Find(CONCAT(' WHERE FIND_IN_SET(P.PackID, ', QUOTE(IFNULL(@YS_ids, '')), ') > 0'));
END //

-- The sheet YS_tmpPackageKg of YSPK.xlsx (PackID, KgBag, DimL, DimW, DimH): the bag weight and the size of the cartons named.
CREATE PROCEDURE YS_spPackage_Excel(IN OutputName VARCHAR(100))
BEGIN
    SET @YS_sql = CONCAT('UPDATE YS_tblPackage p JOIN `z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_YS_tmpPackageKg` s ON s.PackID = p.PackID ',
        'SET p.KgBag = IFNULL(s.KgBag, p.KgBag), p.DimL = IFNULL(s.DimL, p.DimL), p.DimW = IFNULL(s.DimW, p.DimW), p.DimH = IFNULL(s.DimH, p.DimH)');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

-- The sheet YS_tmpPackageItem of YSPI.xlsx (ItemID, ColorID, SizeID, QtyPair, KgNet, KgGross) as the lines of the carton
-- being entered, in YS_spPackageItem_Load's columns; the carton's save stages them.
CREATE PROCEDURE YS_spPackageItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @YS_sql = CONCAT('SELECT CAST(ROW_NUMBER() OVER () AS CHAR(20)) AS RowID, s.ItemID, IFNULL(t.ItemName1, '''') AS ItemName1, ',
        'IFNULL(t.UMname, '''') AS UMname, IFNULL(s.ColorID, '''') AS ColorID, IFNULL(c.ColorName1, '''') AS ColorName1, IFNULL(s.SizeID, '''') AS SizeID, ',
        'IFNULL(z.SizeName1, '''') AS SizeName1, CAST(IFNULL(s.QtyPair, 0) AS DECIMAL(18,2)) AS QtyPair, CAST(IFNULL(s.KgNet, 0) AS DECIMAL(18,4)) AS KgNet, ',
        'CAST(IFNULL(s.KgGross, 0) AS DECIMAL(18,4)) AS KgGross, CAST(IFNULL(s.QtyPair, 0) * IFNULL(s.KgNet, 0) AS DECIMAL(18,4)) AS NW, ',
        'CAST(IFNULL(s.QtyPair, 0) * IFNULL(s.KgGross, 0) AS DECIMAL(18,4)) AS GW FROM `z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_YS_tmpPackageItem` s ',
        'LEFT JOIN YS_tblItem t ON t.ItemID = s.ItemID LEFT JOIN YS_tblColor c ON c.ColorID = s.ColorID LEFT JOIN YS_tblSize z ON z.SizeID = s.SizeID ',
        'WHERE IFNULL(s.ItemID, '''') <> ''''');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

-- The cartons picked in YS_frmPackingItem (CZ_tblSelectedList under SessionID) as lines of the packing list being entered.
CREATE PROCEDURE YS_spPackingItem_Pack(IN SessionID VARCHAR(20))
BEGIN
    SELECT l.MRowID AS RowID, p.PackID, p.SONo, p.PONo, p.PackNo,
           IFNULL((SELECT SUM(i.QtyPair) FROM YS_tblPackageItem i WHERE i.PackID = p.PackID), 0) AS QtyPair, CAST('' AS CHAR(200)) AS Remark
      FROM CZ_tblSelectedList l JOIN YS_tblPackage p ON p.PackID = l.MRowID
     WHERE l.SessionID = SessionID
     ORDER BY p.SONo, p.PONo, p.PackNo;
END //

-- The sheet YS_tmpPackingItem of YSKI.xlsx (PackID, Remark): the known cartons as lines of the packing list being entered.
CREATE PROCEDURE YS_spPackingItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @YS_sql = CONCAT('SELECT p.PackID AS RowID, p.PackID, p.SONo, p.PONo, p.PackNo, ',
        'IFNULL((SELECT SUM(i.QtyPair) FROM YS_tblPackageItem i WHERE i.PackID = p.PackID), 0) AS QtyPair, CAST(IFNULL(s.Remark, '''') AS CHAR(200)) AS Remark ',
        'FROM `z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_YS_tmpPackingItem` s JOIN YS_tblPackage p ON p.PackID = s.PackID ORDER BY p.SONo, p.PONo, p.PackNo');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

DELIMITER ;

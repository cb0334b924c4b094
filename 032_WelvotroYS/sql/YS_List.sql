-- YS catalogs (colours, sizes, items, stores, objects, product barcodes): YS_cls*.vb, frmChoseItem.vb, YS_slkObject.vb.

CREATE TABLE YS_tblColor (
    ColorID      VARCHAR(20) NOT NULL PRIMARY KEY,
    ColorName1   VARCHAR(200) NOT NULL DEFAULT '',
    ColorName2   VARCHAR(200) NOT NULL DEFAULT '',
    Barcode      VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked     BOOLEAN NOT NULL DEFAULT 0,
    CreatorID    VARCHAR(20) NOT NULL DEFAULT '',
    CreatedDate  DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE YS_tblSize (
    SizeID       VARCHAR(20) NOT NULL PRIMARY KEY,
    SizeName1    VARCHAR(200) NOT NULL DEFAULT '',
    SizeName2    VARCHAR(200) NOT NULL DEFAULT '',
    Barcode      VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked     BOOLEAN NOT NULL DEFAULT 0,
    CreatorID    VARCHAR(20) NOT NULL DEFAULT '',
    CreatedDate  DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE YS_tblItem (
    ItemID       VARCHAR(30) NOT NULL PRIMARY KEY,
    ItemName1    VARCHAR(250) NOT NULL DEFAULT '',
    ItemName2    VARCHAR(250) NOT NULL DEFAULT '',
    Material     VARCHAR(250) NOT NULL DEFAULT '',
    UMname       VARCHAR(50) NOT NULL DEFAULT '',
    Barcode      VARCHAR(50) NOT NULL DEFAULT '',
    IsColor      BOOLEAN NOT NULL DEFAULT 0,
    IsSize       BOOLEAN NOT NULL DEFAULT 0,
    IsLocked     BOOLEAN NOT NULL DEFAULT 0,
    CreatorID    VARCHAR(20) NOT NULL DEFAULT '',
    CreatedDate  DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE YS_tblStore (
    StoreID      VARCHAR(20) NOT NULL PRIMARY KEY,
    StoreName1   VARCHAR(200) NOT NULL DEFAULT '',
    StoreName2   VARCHAR(200) NOT NULL DEFAULT '',
    IsLocked     BOOLEAN NOT NULL DEFAULT 0,
    CreatorID    VARCHAR(20) NOT NULL DEFAULT '',
    CreatedDate  DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE YS_tblObject (
    ObjectID     VARCHAR(30) NOT NULL PRIMARY KEY,
    ObjectName1  VARCHAR(250) NOT NULL DEFAULT '',
    ObjectName2  VARCHAR(250) NOT NULL DEFAULT '',
    Address1     VARCHAR(250) NOT NULL DEFAULT '',
    Address2     VARCHAR(250) NOT NULL DEFAULT '',
    Tel          VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked     BOOLEAN NOT NULL DEFAULT 0,
    CreatorID    VARCHAR(20) NOT NULL DEFAULT '',
    CreatedDate  DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE YS_tblBarcode (
    Barcode      VARCHAR(50) NOT NULL PRIMARY KEY,
    ItemID       VARCHAR(30) NOT NULL DEFAULT '',
    ColorID      VARCHAR(20) NOT NULL DEFAULT '',
    SizeID       VARCHAR(20) NOT NULL DEFAULT '',
    IsLocked     BOOLEAN NOT NULL DEFAULT 0,
    CreatorID    VARCHAR(20) NOT NULL DEFAULT '',
    CreatedDate  DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE PROCEDURE YS_spColor_Find(IN `Where` TEXT)
BEGIN
    SET @YS_sql = CONCAT('SELECT * FROM (SELECT c.ColorID, c.ColorName1, c.ColorName2, c.Barcode, c.IsLocked, c.CreatorID, c.CreatedDate FROM YS_tblColor c) AS t ', IFNULL(`Where`, ''), ' ORDER BY 1');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

-- iSave 2 adds the row; any other value changes it.
CREATE PROCEDURE YS_spColor_Save(IN ColorID VARCHAR(20), IN ColorName1 VARCHAR(200), IN ColorName2 VARCHAR(200), IN Barcode VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT)
BEGIN
    IF iSave = 2 THEN
        INSERT INTO YS_tblColor (ColorID, CreatorID) VALUES (ColorID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE YS_tblColor c SET c.ColorName1 = IFNULL(ColorName1, ''), c.ColorName2 = IFNULL(ColorName2, ''), c.Barcode = IFNULL(Barcode, ''), c.IsLocked = IFNULL(IsLocked, 0)
     WHERE c.ColorID = ColorID;
END //

CREATE PROCEDURE YS_spColor_Del(IN ColorID VARCHAR(20), IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE c FROM YS_tblColor c WHERE c.ColorID = ColorID;
END //

CREATE PROCEDURE YS_spColor_Move(IN ColorID1 VARCHAR(20), IN ColorID2 VARCHAR(20), IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    UPDATE YS_tblBarcode u SET u.ColorID = ColorID2 WHERE u.ColorID = ColorID1;
    UPDATE YS_tblPackageItem u SET u.ColorID = ColorID2 WHERE u.ColorID = ColorID1;
    UPDATE YS_tblScan u SET u.ColorID = ColorID2 WHERE u.ColorID = ColorID1;
    IF EXISTS (SELECT 1 FROM YS_tblColor c WHERE c.ColorID = ColorID2) THEN
        DELETE c FROM YS_tblColor c WHERE c.ColorID = ColorID1;
    ELSE
        UPDATE YS_tblColor c SET c.ColorID = ColorID2 WHERE c.ColorID = ColorID1;
    END IF;
END //

-- The rows of the Excel sheet that AP_ImportExcel saved as z<OutputName>_YS_tmpColor: new codes are added, then listed.
CREATE PROCEDURE YS_spColor_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SET @YS_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_YS_tmpColor`');
    SET @YS_sql = CONCAT('INSERT IGNORE INTO YS_tblColor (ColorID, ColorName1, ColorName2, Barcode, CreatorID) SELECT IFNULL(s.ColorID, ''''), IFNULL(s.ColorName1, ''''), IFNULL(s.ColorName2, ''''), IFNULL(s.Barcode, ''''), ? FROM ', @YS_tbl, ' s WHERE IFNULL(s.ColorID, '''') <> ''''');
    SET @YS_user = IFNULL(CreatorID, '');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt USING @YS_user; DEALLOCATE PREPARE YS_stmt;
    SET @YS_sql = CONCAT('SELECT c.* FROM YS_tblColor c JOIN ', @YS_tbl, ' s ON s.ColorID = c.ColorID ORDER BY c.ColorID');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

CREATE PROCEDURE YS_spSize_Find(IN `Where` TEXT)
BEGIN
    SET @YS_sql = CONCAT('SELECT * FROM (SELECT s.SizeID, s.SizeName1, s.SizeName2, s.Barcode, s.IsLocked, s.CreatorID, s.CreatedDate FROM YS_tblSize s) AS t ', IFNULL(`Where`, ''), ' ORDER BY 1');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

-- iSave 2 adds the row; any other value changes it.
CREATE PROCEDURE YS_spSize_Save(IN SizeID VARCHAR(20), IN SizeName1 VARCHAR(200), IN SizeName2 VARCHAR(200), IN Barcode VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT)
BEGIN
    IF iSave = 2 THEN
        INSERT INTO YS_tblSize (SizeID, CreatorID) VALUES (SizeID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE YS_tblSize s SET s.SizeName1 = IFNULL(SizeName1, ''), s.SizeName2 = IFNULL(SizeName2, ''), s.Barcode = IFNULL(Barcode, ''), s.IsLocked = IFNULL(IsLocked, 0)
     WHERE s.SizeID = SizeID;
END //

CREATE PROCEDURE YS_spSize_Del(IN SizeID VARCHAR(20), IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE s FROM YS_tblSize s WHERE s.SizeID = SizeID;
END //

CREATE PROCEDURE YS_spSize_Move(IN SizeID1 VARCHAR(20), IN SizeID2 VARCHAR(20), IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    UPDATE YS_tblBarcode u SET u.SizeID = SizeID2 WHERE u.SizeID = SizeID1;
    UPDATE YS_tblPackageItem u SET u.SizeID = SizeID2 WHERE u.SizeID = SizeID1;
    UPDATE YS_tblScan u SET u.SizeID = SizeID2 WHERE u.SizeID = SizeID1;
    IF EXISTS (SELECT 1 FROM YS_tblSize s WHERE s.SizeID = SizeID2) THEN
        DELETE s FROM YS_tblSize s WHERE s.SizeID = SizeID1;
    ELSE
        UPDATE YS_tblSize s SET s.SizeID = SizeID2 WHERE s.SizeID = SizeID1;
    END IF;
END //

-- The rows of the Excel sheet that AP_ImportExcel saved as z<OutputName>_YS_tmpSize: new codes are added, then listed.
CREATE PROCEDURE YS_spSize_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SET @YS_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_YS_tmpSize`');
    SET @YS_sql = CONCAT('INSERT IGNORE INTO YS_tblSize (SizeID, SizeName1, SizeName2, Barcode, CreatorID) SELECT IFNULL(s.SizeID, ''''), IFNULL(s.SizeName1, ''''), IFNULL(s.SizeName2, ''''), IFNULL(s.Barcode, ''''), ? FROM ', @YS_tbl, ' s WHERE IFNULL(s.SizeID, '''') <> ''''');
    SET @YS_user = IFNULL(CreatorID, '');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt USING @YS_user; DEALLOCATE PREPARE YS_stmt;
    SET @YS_sql = CONCAT('SELECT s.* FROM YS_tblSize s JOIN ', @YS_tbl, ' s ON s.SizeID = s.SizeID ORDER BY s.SizeID');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

CREATE PROCEDURE YS_spItem_Find(IN `Where` TEXT)
BEGIN
    SET @YS_sql = CONCAT('SELECT * FROM (SELECT i.ItemID, i.ItemName1, i.ItemName2, i.Material, i.UMname, i.Barcode, i.IsColor, i.IsSize, i.IsLocked, i.CreatorID, i.CreatedDate FROM YS_tblItem i) AS t ', IFNULL(`Where`, ''), ' ORDER BY 1');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

-- iSave 2 adds the row; any other value changes it.
CREATE PROCEDURE YS_spItem_Save(IN ItemID VARCHAR(30), IN ItemName1 VARCHAR(250), IN ItemName2 VARCHAR(250), IN Material VARCHAR(250), IN UMname VARCHAR(50), IN Barcode VARCHAR(50), IN IsColor BOOLEAN, IN IsSize BOOLEAN, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT)
BEGIN
    IF iSave = 2 THEN
        INSERT INTO YS_tblItem (ItemID, CreatorID) VALUES (ItemID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE YS_tblItem i SET i.ItemName1 = IFNULL(ItemName1, ''), i.ItemName2 = IFNULL(ItemName2, ''), i.Material = IFNULL(Material, ''), i.UMname = IFNULL(UMname, ''), i.Barcode = IFNULL(Barcode, ''), i.IsColor = IFNULL(IsColor, 0), i.IsSize = IFNULL(IsSize, 0), i.IsLocked = IFNULL(IsLocked, 0)
     WHERE i.ItemID = ItemID;
END //

CREATE PROCEDURE YS_spItem_Del(IN ItemID VARCHAR(30), IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE i FROM YS_tblItem i WHERE i.ItemID = ItemID;
END //

CREATE PROCEDURE YS_spItem_Move(IN ItemID1 VARCHAR(30), IN ItemID2 VARCHAR(30), IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    UPDATE YS_tblBarcode u SET u.ItemID = ItemID2 WHERE u.ItemID = ItemID1;
    UPDATE YS_tblPackageItem u SET u.ItemID = ItemID2 WHERE u.ItemID = ItemID1;
    UPDATE YS_tblScan u SET u.ItemID = ItemID2 WHERE u.ItemID = ItemID1;
    IF EXISTS (SELECT 1 FROM YS_tblItem i WHERE i.ItemID = ItemID2) THEN
        DELETE i FROM YS_tblItem i WHERE i.ItemID = ItemID1;
    ELSE
        UPDATE YS_tblItem i SET i.ItemID = ItemID2 WHERE i.ItemID = ItemID1;
    END IF;
END //

-- The rows of the Excel sheet that AP_ImportExcel saved as z<OutputName>_YS_tmpItem: new codes are added, then listed.
CREATE PROCEDURE YS_spItem_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SET @YS_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_YS_tmpItem`');
    SET @YS_sql = CONCAT('INSERT IGNORE INTO YS_tblItem (ItemID, ItemName1, ItemName2, Material, UMname, Barcode, IsColor, IsSize, CreatorID) SELECT IFNULL(s.ItemID, ''''), IFNULL(s.ItemName1, ''''), IFNULL(s.ItemName2, ''''), IFNULL(s.Material, ''''), IFNULL(s.UMname, ''''), IFNULL(s.Barcode, ''''), IFNULL(s.IsColor, 0), IFNULL(s.IsSize, 0), ? FROM ', @YS_tbl, ' s WHERE IFNULL(s.ItemID, '''') <> ''''');
    SET @YS_user = IFNULL(CreatorID, '');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt USING @YS_user; DEALLOCATE PREPARE YS_stmt;
    SET @YS_sql = CONCAT('SELECT i.* FROM YS_tblItem i JOIN ', @YS_tbl, ' s ON s.ItemID = i.ItemID ORDER BY i.ItemID');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

CREATE PROCEDURE YS_spStore_Find(IN `Where` TEXT)
BEGIN
    SET @YS_sql = CONCAT('SELECT * FROM (SELECT s.StoreID, s.StoreName1, s.StoreName2, s.IsLocked, s.CreatorID, s.CreatedDate FROM YS_tblStore s) AS t ', IFNULL(`Where`, ''), ' ORDER BY 1');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

-- iSave 2 adds the row; any other value changes it.
CREATE PROCEDURE YS_spStore_Save(IN StoreID VARCHAR(20), IN StoreName1 VARCHAR(200), IN StoreName2 VARCHAR(200), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT)
BEGIN
    IF iSave = 2 THEN
        INSERT INTO YS_tblStore (StoreID, CreatorID) VALUES (StoreID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE YS_tblStore s SET s.StoreName1 = IFNULL(StoreName1, ''), s.StoreName2 = IFNULL(StoreName2, ''), s.IsLocked = IFNULL(IsLocked, 0)
     WHERE s.StoreID = StoreID;
END //

CREATE PROCEDURE YS_spStore_Del(IN StoreID VARCHAR(20), IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE s FROM YS_tblStore s WHERE s.StoreID = StoreID;
END //

CREATE PROCEDURE YS_spStore_Move(IN StoreID1 VARCHAR(20), IN StoreID2 VARCHAR(20), IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    UPDATE YS_tblScan u SET u.StoreID1 = StoreID2 WHERE u.StoreID1 = StoreID1;
    UPDATE YS_tblScan u SET u.StoreID2 = StoreID2 WHERE u.StoreID2 = StoreID1;
    IF EXISTS (SELECT 1 FROM YS_tblStore s WHERE s.StoreID = StoreID2) THEN
        DELETE s FROM YS_tblStore s WHERE s.StoreID = StoreID1;
    ELSE
        UPDATE YS_tblStore s SET s.StoreID = StoreID2 WHERE s.StoreID = StoreID1;
    END IF;
END //

-- The rows of the Excel sheet that AP_ImportExcel saved as z<OutputName>_YS_tmpStore: new codes are added, then listed.
CREATE PROCEDURE YS_spStore_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SET @YS_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_YS_tmpStore`');
    SET @YS_sql = CONCAT('INSERT IGNORE INTO YS_tblStore (StoreID, StoreName1, StoreName2, CreatorID) SELECT IFNULL(s.StoreID, ''''), IFNULL(s.StoreName1, ''''), IFNULL(s.StoreName2, ''''), ? FROM ', @YS_tbl, ' s WHERE IFNULL(s.StoreID, '''') <> ''''');
    SET @YS_user = IFNULL(CreatorID, '');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt USING @YS_user; DEALLOCATE PREPARE YS_stmt;
    SET @YS_sql = CONCAT('SELECT s.* FROM YS_tblStore s JOIN ', @YS_tbl, ' s ON s.StoreID = s.StoreID ORDER BY s.StoreID');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

CREATE PROCEDURE YS_spObject_Find(IN `Where` TEXT)
BEGIN
    SET @YS_sql = CONCAT('SELECT * FROM (SELECT o.ObjectID, o.ObjectName1, o.ObjectName2, o.Address1, o.Address2, o.Tel, o.IsLocked, o.CreatorID, o.CreatedDate FROM YS_tblObject o) AS t ', IFNULL(`Where`, ''), ' ORDER BY 1');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

-- iSave 2 adds the row; any other value changes it.
CREATE PROCEDURE YS_spObject_Save(IN ObjectID VARCHAR(30), IN ObjectName1 VARCHAR(250), IN ObjectName2 VARCHAR(250), IN Address1 VARCHAR(250), IN Address2 VARCHAR(250), IN Tel VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT)
BEGIN
    IF iSave = 2 THEN
        INSERT INTO YS_tblObject (ObjectID, CreatorID) VALUES (ObjectID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE YS_tblObject o SET o.ObjectName1 = IFNULL(ObjectName1, ''), o.ObjectName2 = IFNULL(ObjectName2, ''), o.Address1 = IFNULL(Address1, ''), o.Address2 = IFNULL(Address2, ''), o.Tel = IFNULL(Tel, ''), o.IsLocked = IFNULL(IsLocked, 0)
     WHERE o.ObjectID = ObjectID;
END //

CREATE PROCEDURE YS_spObject_Del(IN ObjectID VARCHAR(30), IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE o FROM YS_tblObject o WHERE o.ObjectID = ObjectID;
END //

CREATE PROCEDURE YS_spObject_Move(IN ObjectID1 VARCHAR(30), IN ObjectID2 VARCHAR(30), IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    UPDATE YS_tblPackage u SET u.ObjectID = ObjectID2 WHERE u.ObjectID = ObjectID1;
    UPDATE YS_tblPacking u SET u.ObjectID = ObjectID2 WHERE u.ObjectID = ObjectID1;
    IF EXISTS (SELECT 1 FROM YS_tblObject o WHERE o.ObjectID = ObjectID2) THEN
        DELETE o FROM YS_tblObject o WHERE o.ObjectID = ObjectID1;
    ELSE
        UPDATE YS_tblObject o SET o.ObjectID = ObjectID2 WHERE o.ObjectID = ObjectID1;
    END IF;
END //

-- The rows of the Excel sheet that AP_ImportExcel saved as z<OutputName>_YS_tmpObject: new codes are added, then listed.
CREATE PROCEDURE YS_spObject_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SET @YS_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_YS_tmpObject`');
    SET @YS_sql = CONCAT('INSERT IGNORE INTO YS_tblObject (ObjectID, ObjectName1, ObjectName2, Address1, Address2, Tel, CreatorID) SELECT IFNULL(s.ObjectID, ''''), IFNULL(s.ObjectName1, ''''), IFNULL(s.ObjectName2, ''''), IFNULL(s.Address1, ''''), IFNULL(s.Address2, ''''), IFNULL(s.Tel, ''''), ? FROM ', @YS_tbl, ' s WHERE IFNULL(s.ObjectID, '''') <> ''''');
    SET @YS_user = IFNULL(CreatorID, '');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt USING @YS_user; DEALLOCATE PREPARE YS_stmt;
    SET @YS_sql = CONCAT('SELECT o.* FROM YS_tblObject o JOIN ', @YS_tbl, ' s ON s.ObjectID = o.ObjectID ORDER BY o.ObjectID');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

CREATE PROCEDURE YS_spBarcode_Find(IN `Where` TEXT)
BEGIN
    SET @YS_sql = CONCAT('SELECT * FROM (SELECT b.Barcode, b.ItemID, IFNULL(i.ItemName1, '''') AS ItemName1, IFNULL(i.UMname, '''') AS UMname, b.ColorID, IFNULL(c.ColorName1, '''') AS ColorName1, b.SizeID, IFNULL(s.SizeName1, '''') AS SizeName1, b.IsLocked, b.CreatorID, b.CreatedDate FROM YS_tblBarcode b LEFT JOIN YS_tblItem i ON i.ItemID = b.ItemID LEFT JOIN YS_tblColor c ON c.ColorID = b.ColorID LEFT JOIN YS_tblSize s ON s.SizeID = b.SizeID) AS B ', IFNULL(`Where`, ''), ' ORDER BY 1');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

-- iSave 2 adds the barcode; any other value changes it. An empty barcode is made from the item, colour and size barcodes.
CREATE PROCEDURE YS_spBarcode_Save(IN Barcode VARCHAR(50), IN ItemID VARCHAR(30), IN ColorID VARCHAR(20), IN SizeID VARCHAR(20), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT)
BEGIN
    DECLARE vCode VARCHAR(50) DEFAULT IFNULL(Barcode, '');
    IF vCode = '' THEN
        SELECT CONCAT(IFNULL((SELECT i.Barcode FROM YS_tblItem i WHERE i.ItemID = ItemID), ''), IFNULL((SELECT c.Barcode FROM YS_tblColor c WHERE c.ColorID = ColorID), ''),
                      IFNULL((SELECT s.Barcode FROM YS_tblSize s WHERE s.SizeID = SizeID), '')) INTO vCode;
    END IF;
    IF iSave = 2 THEN
        INSERT INTO YS_tblBarcode (Barcode, CreatorID) VALUES (vCode, IFNULL(CreatorID, ''));
    END IF;
    UPDATE YS_tblBarcode b SET b.ItemID = IFNULL(ItemID, ''), b.ColorID = IFNULL(ColorID, ''), b.SizeID = IFNULL(SizeID, ''), b.IsLocked = IFNULL(IsLocked, 0)
     WHERE b.Barcode = vCode;
END //

CREATE PROCEDURE YS_spBarcode_Del(IN Barcode VARCHAR(50), IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE b FROM YS_tblBarcode b WHERE b.Barcode = Barcode;
END //

-- The rows of the Excel sheet that AP_ImportExcel saved as z<OutputName>_YS_tmpBarcode: new barcodes are added, then listed.
CREATE PROCEDURE YS_spBarcode_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SET @YS_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_YS_tmpBarcode`');
    SET @YS_sql = CONCAT('INSERT IGNORE INTO YS_tblBarcode (Barcode, ItemID, ColorID, SizeID, CreatorID) SELECT s.Barcode, IFNULL(s.ItemID, ''''), IFNULL(s.ColorID, ''''), IFNULL(s.SizeID, ''''), ? FROM ', @YS_tbl, ' s WHERE IFNULL(s.Barcode, '''') <> ''''');
    SET @YS_user = IFNULL(CreatorID, '');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt USING @YS_user; DEALLOCATE PREPARE YS_stmt;
    SET @YS_sql = CONCAT('SELECT b.* FROM YS_tblBarcode b JOIN ', @YS_tbl, ' s ON s.Barcode = b.Barcode ORDER BY b.Barcode');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

DELIMITER ;

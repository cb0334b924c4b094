-- YS cartons (YS_clsPackage, YS_frmPackage/PackageCopy), packing lists (YS_clsPacking, YS_frmPacking/PackingItem) and scans (YS_clsScanB, YS_clsScanP).

CREATE TABLE YS_tblPackage (
    PackID      VARCHAR(20)   NOT NULL PRIMARY KEY,
    ObjectID    VARCHAR(30)   NOT NULL DEFAULT '',
    SONo        VARCHAR(50)   NOT NULL DEFAULT '',
    PONo        VARCHAR(50)   NOT NULL DEFAULT '',
    PackNo      INT           NOT NULL DEFAULT 1,
    KgBag       DECIMAL(18,3) NOT NULL DEFAULT 0,
    DimL        DECIMAL(18,2) NOT NULL DEFAULT 0,
    DimW        DECIMAL(18,2) NOT NULL DEFAULT 0,
    DimH        DECIMAL(18,2) NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- The pairs in a carton; lines being edited stay under SessionID with PackID '' until the carton is saved.
CREATE TABLE YS_tblPackageItem (
    RowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    PackID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(30)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(20)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(20)   NOT NULL DEFAULT '',
    QtyPair   DECIMAL(18,2) NOT NULL DEFAULT 0,
    KgNet     DECIMAL(18,4) NOT NULL DEFAULT 0,
    KgGross   DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (PackID), KEY (SessionID)
);

CREATE TABLE YS_tblPacking (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    ObjectID    VARCHAR(30)  NOT NULL DEFAULT '',
    Port1Name   VARCHAR(200) NOT NULL DEFAULT '',
    Port2Name   VARCHAR(200) NOT NULL DEFAULT '',
    InvoiceNo   VARCHAR(50)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- The cartons of a packing list; lines being edited stay under SessionID with MRowID ''.
CREATE TABLE YS_tblPackingItem (
    RowID     VARCHAR(20)  NOT NULL PRIMARY KEY,
    MRowID    VARCHAR(20)  NOT NULL DEFAULT '',
    SessionID VARCHAR(20)  NOT NULL DEFAULT '',
    PackID    VARCHAR(20)  NOT NULL DEFAULT '',
    Remark    VARCHAR(200) NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID)
);

-- One line a scan: iTrans 0 moves from StoreID1 to StoreID2, 1 takes out of StoreID1, 2 puts into StoreID2;
-- PackID '' is a box (one product barcode), else the whole carton.
CREATE TABLE YS_tblScan (
    RowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    ScanDate  DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    iTrans    TINYINT       NOT NULL DEFAULT 0,
    StoreID1  VARCHAR(20)   NOT NULL DEFAULT '',
    StoreID2  VARCHAR(20)   NOT NULL DEFAULT '',
    Barcode   VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(30)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(20)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(20)   NOT NULL DEFAULT '',
    QtyBox    DECIMAL(18,2) NOT NULL DEFAULT 0,
    PackID    VARCHAR(20)   NOT NULL DEFAULT '',
    PackingID VARCHAR(20)   NOT NULL DEFAULT '',
    EntryID   VARCHAR(50)   NOT NULL DEFAULT '',
    PONo      VARCHAR(50)   NOT NULL DEFAULT '',
    Remark    VARCHAR(200)  NOT NULL DEFAULT '',
    MenuID    VARCHAR(10)   NOT NULL DEFAULT '',
    CreatorID VARCHAR(20)   NOT NULL DEFAULT '',
    KEY (PackID), KEY (ScanDate)
);

DELIMITER //

CREATE FUNCTION YS_fnNewID() RETURNS VARCHAR(20) NOT DETERMINISTIC
    RETURN LEFT(REPLACE(UUID(), '-', ''), 20) //

-- The next carton code of the day: yymmdd and a five-digit number after the day's highest.
CREATE FUNCTION YS_fnNewPackID() RETURNS VARCHAR(20) NOT DETERMINISTIC READS SQL DATA
    RETURN (SELECT CONCAT(DATE_FORMAT(NOW(), '%y%m%d'), LPAD(IFNULL(MAX(CAST(SUBSTRING(p.PackID, 7) AS UNSIGNED)), 0) + 1, 5, '0'))
              FROM YS_tblPackage p WHERE p.PackID LIKE CONCAT(DATE_FORMAT(NOW(), '%y%m%d'), '_____') AND SUBSTRING(p.PackID, 7) REGEXP '^[0-9]+$') //

CREATE PROCEDURE YS_spPackage_Find(IN `Where` TEXT)
BEGIN
    SET @YS_sql = CONCAT('SELECT P.PackID, P.ObjectID, IFNULL(O.ObjectName1, '''') AS ObjectName1, P.SONo, P.PONo, P.PackNo, ',
        'IFNULL(T.QtyPair, 0) AS QtyPair, IFNULL(T.KgNet, 0) AS KgNet, P.KgBag, P.KgBag + IFNULL(T.KgGross, 0) AS KgGross, P.DimL, P.DimW, P.DimH, P.CreatorID, P.CreatedDate ',
        'FROM YS_tblPackage P LEFT JOIN YS_tblObject O ON O.ObjectID = P.ObjectID ',
        'LEFT JOIN (SELECT I.PackID, SUM(I.QtyPair) AS QtyPair, SUM(I.QtyPair * I.KgNet) AS KgNet, SUM(I.QtyPair * I.KgGross) AS KgGross ',
        'FROM YS_tblPackageItem I WHERE I.PackID <> '''' GROUP BY I.PackID) T ON T.PackID = P.PackID ',
        IFNULL(`Where`, ''), ' ORDER BY P.SONo, P.PONo, P.PackNo');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

CREATE PROCEDURE YS_spPackageItem_Load(IN PackID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.ItemID, IFNULL(t.ItemName1, '') AS ItemName1, IFNULL(t.UMname, '') AS UMname, i.ColorID, IFNULL(c.ColorName1, '') AS ColorName1,
           i.SizeID, IFNULL(s.SizeName1, '') AS SizeName1, i.QtyPair, i.KgNet, i.KgGross, i.QtyPair * i.KgNet AS NW, i.QtyPair * i.KgGross AS GW
      FROM YS_tblPackageItem i
      LEFT JOIN YS_tblItem t ON t.ItemID = i.ItemID LEFT JOIN YS_tblColor c ON c.ColorID = i.ColorID LEFT JOIN YS_tblSize s ON s.SizeID = i.SizeID
     WHERE (IFNULL(IsTemp, 0) = 0 AND i.PackID = PackID AND i.PackID <> '')
        OR (IFNULL(IsTemp, 0) = 1 AND i.SessionID = PackID AND i.PackID = '')
     ORDER BY i.RowID;
END //

-- One carton line (TableSave: each row of the grid) staged under SessionID.
CREATE PROCEDURE YS_spPackageTmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN ItemID VARCHAR(30), IN ColorID VARCHAR(20),
    IN SizeID VARCHAR(20), IN QtyPair DECIMAL(18,2), IN KgNet DECIMAL(18,4), IN KgGross DECIMAL(18,4))
BEGIN
    IF IFNULL(ItemID, '') <> '' THEN
        INSERT INTO YS_tblPackageItem (RowID, SessionID, ItemID, ColorID, SizeID, QtyPair, KgNet, KgGross)
        VALUES (YS_fnNewID(), SessionID, ItemID, IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(QtyPair, 0), IFNULL(KgNet, 0), IFNULL(KgGross, 0));
    END IF;
END //

-- iSave 2 adds the carton (a new PackID when none is given); the lines staged under SessionID replace the carton's lines.
CREATE PROCEDURE YS_spPackage_Save(IN PackID VARCHAR(20), IN ObjectID VARCHAR(30), IN PONo VARCHAR(50), IN SONo VARCHAR(50), IN PackNo INT,
    IN KgBag DECIMAL(18,3), IN DimL DECIMAL(18,2), IN DimW DECIMAL(18,2), IN DimH DECIMAL(18,2), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10),
    IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(PackID, '');
    IF iSave = 2 THEN
        IF vID = '' THEN SET vID = YS_fnNewPackID(); END IF;
        INSERT INTO YS_tblPackage (PackID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE YS_tblPackage p
       SET p.ObjectID = IFNULL(ObjectID, ''), p.PONo = IFNULL(PONo, ''), p.SONo = IFNULL(SONo, ''), p.PackNo = IFNULL(PackNo, 1),
           p.KgBag = IFNULL(KgBag, 0), p.DimL = IFNULL(DimL, 0), p.DimW = IFNULL(DimW, 0), p.DimH = IFNULL(DimH, 0)
     WHERE p.PackID = vID;
    IF EXISTS (SELECT 1 FROM YS_tblPackageItem i WHERE i.SessionID = SessionID AND i.PackID = '') THEN
        DELETE i FROM YS_tblPackageItem i WHERE i.PackID = vID;
        UPDATE YS_tblPackageItem i SET i.PackID = vID, i.SessionID = '' WHERE i.SessionID = SessionID AND i.PackID = '';
    END IF;
    SELECT vID AS PackID, TRUE AS IsReturn;
END //

CREATE PROCEDURE YS_spPackage_Del(IN PackID VARCHAR(20), IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE i FROM YS_tblPackageItem i WHERE i.PackID = PackID;
    DELETE p FROM YS_tblPackage p WHERE p.PackID = PackID;
END //

-- A copy of carton PackID1 (header and lines) as carton number PackNo2 of the same order.
CREATE PROCEDURE YS_spPackage_Copy(IN PackID1 VARCHAR(20), IN PackNo2 INT, IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT YS_fnNewPackID();
    INSERT INTO YS_tblPackage (PackID, ObjectID, SONo, PONo, PackNo, KgBag, DimL, DimW, DimH, CreatorID)
    SELECT vID, p.ObjectID, p.SONo, p.PONo, PackNo2, p.KgBag, p.DimL, p.DimW, p.DimH, IFNULL(CreatorID, '') FROM YS_tblPackage p WHERE p.PackID = PackID1;
    INSERT INTO YS_tblPackageItem (RowID, PackID, ItemID, ColorID, SizeID, QtyPair, KgNet, KgGross)
    SELECT YS_fnNewID(), vID, i.ItemID, i.ColorID, i.SizeID, i.QtyPair, i.KgNet, i.KgGross FROM YS_tblPackageItem i WHERE i.PackID = PackID1;
END //

-- The cartons of the object that no packing list holds yet (YS_frmPackingItem).
CREATE PROCEDURE YS_spPackage_Get(IN ObjectID VARCHAR(30))
BEGIN
    SELECT p.PackID, p.SONo, p.PONo, p.PackNo, IFNULL(SUM(i.QtyPair), 0) AS QtyPair, p.DimL, p.DimW, p.DimH
      FROM YS_tblPackage p LEFT JOIN YS_tblPackageItem i ON i.PackID = p.PackID
     WHERE p.ObjectID = ObjectID AND NOT EXISTS (SELECT 1 FROM YS_tblPackingItem k WHERE k.PackID = p.PackID)
     GROUP BY p.PackID, p.SONo, p.PONo, p.PackNo, p.DimL, p.DimW, p.DimH
     ORDER BY p.SONo, p.PONo, p.PackNo;
END //

CREATE PROCEDURE YS_spPacking_Find(IN `Where` TEXT)
BEGIN
    SET @YS_sql = CONCAT('SELECT P.MRowID, P.MRowID AS Barcode, P.BranchID, P.ObjectID, IFNULL(O.ObjectName1, '''') AS ObjectName1, P.Port1Name, P.Port2Name, ',
        'P.InvoiceNo, P.CreatorID, P.CreatedDate FROM YS_tblPacking P LEFT JOIN YS_tblObject O ON O.ObjectID = P.ObjectID ',
        IFNULL(`Where`, ''), ' ORDER BY P.CreatedDate, P.MRowID');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

CREATE PROCEDURE YS_spPackingItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT k.RowID, k.PackID, IFNULL(p.SONo, '') AS SONo, IFNULL(p.PONo, '') AS PONo, IFNULL(p.PackNo, 0) AS PackNo,
           IFNULL((SELECT SUM(i.QtyPair) FROM YS_tblPackageItem i WHERE i.PackID = k.PackID), 0) AS QtyPair, k.Remark
      FROM YS_tblPackingItem k LEFT JOIN YS_tblPackage p ON p.PackID = k.PackID
     WHERE (IFNULL(IsTemp, 0) = 0 AND k.MRowID = MRowID AND k.MRowID <> '')
        OR (IFNULL(IsTemp, 0) = 1 AND k.SessionID = MRowID AND k.MRowID = '')
     ORDER BY p.SONo, p.PONo, p.PackNo;
END //

CREATE PROCEDURE YS_spPackingTmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN PackID VARCHAR(20), IN Remark VARCHAR(200))
BEGIN
    IF IFNULL(PackID, '') <> '' THEN
        INSERT INTO YS_tblPackingItem (RowID, SessionID, PackID, Remark) VALUES (YS_fnNewID(), SessionID, PackID, IFNULL(Remark, ''));
    END IF;
END //

-- iSave 2 adds the packing list (a new MRowID); the cartons staged under SessionID replace its cartons.
CREATE PROCEDURE YS_spPacking_Save(IN MRowID VARCHAR(20), IN ObjectID VARCHAR(30), IN BranchID VARCHAR(10), IN Port1Name VARCHAR(200),
    IN Port2Name VARCHAR(200), IN InvoiceNo VARCHAR(50), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF iSave = 2 OR vID = '' THEN
        SET vID = YS_fnNewID();
        INSERT INTO YS_tblPacking (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE YS_tblPacking p
       SET p.ObjectID = IFNULL(ObjectID, ''), p.BranchID = IFNULL(BranchID, ''), p.Port1Name = IFNULL(Port1Name, ''),
           p.Port2Name = IFNULL(Port2Name, ''), p.InvoiceNo = IFNULL(InvoiceNo, '')
     WHERE p.MRowID = vID;
    DELETE k FROM YS_tblPackingItem k WHERE k.MRowID = vID;
    UPDATE YS_tblPackingItem k SET k.MRowID = vID, k.SessionID = '' WHERE k.SessionID = SessionID AND k.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE YS_spPacking_Del(IN MRowID VARCHAR(20), IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE k FROM YS_tblPackingItem k WHERE k.MRowID = MRowID;
    DELETE p FROM YS_tblPacking p WHERE p.MRowID = MRowID;
END //

CREATE PROCEDURE YS_spScan_Find(IN `Where` TEXT, IN OutputName VARCHAR(100))
BEGIN
    SET @YS_sql = CONCAT('SELECT S.RowID, S.ScanDate, S.iTrans, S.StoreID1, S.StoreID2, S.Barcode, S.ItemID, IFNULL(I.ItemName1, '''') AS ItemName1, ',
        'S.ColorID, S.SizeID, S.QtyBox, S.PackID, IFNULL(P.PackNo, 0) AS PackNo, IFNULL(P.SONo, '''') AS SONo, S.PONo, S.PackingID, S.EntryID, ',
        'IFNULL((SELECT SUM(K.QtyPair) FROM YS_tblPackageItem K WHERE K.PackID = S.PackID AND S.PackID <> ''''), 0) AS QtyPair, S.Remark, S.MenuID, S.CreatorID ',
        'FROM YS_tblScan S LEFT JOIN YS_tblItem I ON I.ItemID = S.ItemID LEFT JOIN YS_tblPackage P ON P.PackID = S.PackID ',
        IFNULL(`Where`, ''), ' ORDER BY S.ScanDate, S.RowID');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

CREATE PROCEDURE YS_spScan_Del(IN RowID VARCHAR(20), IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE s FROM YS_tblScan s WHERE s.RowID = RowID;
END //

-- A box scan. Barcode1 alone: a product barcode is saved at once; an item's own barcode waits for the
-- colour+size code (RowID '', ItemID set); anything else is refused (RowID '', ItemID ''). With Barcode2
-- the item of Barcode1 takes the colour and size whose barcodes make up Barcode2.
CREATE PROCEDURE YS_spScanB_Save(IN Barcode1 VARCHAR(50), IN Barcode2 VARCHAR(50), IN StoreID1 VARCHAR(20), IN StoreID2 VARCHAR(20),
    IN EntryID VARCHAR(50), IN Remark VARCHAR(200), IN iTrans TINYINT, IN MenuID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vItem VARCHAR(30) DEFAULT '';
    DECLARE vColor VARCHAR(20) DEFAULT '';
    DECLARE vSize VARCHAR(20) DEFAULT '';
    DECLARE vCode VARCHAR(50) DEFAULT IFNULL(Barcode1, '');
    DECLARE vID VARCHAR(20) DEFAULT '';
    DECLARE vOK BOOLEAN DEFAULT FALSE;
    SELECT b.ItemID, b.ColorID, b.SizeID, TRUE INTO vItem, vColor, vSize, vOK FROM YS_tblBarcode b WHERE b.Barcode = Barcode1 AND b.IsLocked = 0 LIMIT 1;
    IF NOT vOK THEN
        SELECT i.ItemID INTO vItem FROM YS_tblItem i WHERE i.Barcode = Barcode1 AND i.Barcode <> '' AND i.IsLocked = 0 LIMIT 1;
        IF vItem <> '' AND IFNULL(Barcode2, '') <> '' THEN
            SELECT c.ColorID, s.SizeID, TRUE INTO vColor, vSize, vOK FROM YS_tblColor c JOIN YS_tblSize s ON CONCAT(c.Barcode, s.Barcode) = Barcode2 LIMIT 1;
            IF vOK THEN SET vCode = CONCAT(Barcode1, Barcode2); END IF;
        END IF;
        IF NOT vOK THEN
            SELECT '' AS RowID, vItem AS ItemID;
        END IF;
    END IF;
    IF vOK THEN
        SET vID = YS_fnNewID();
        INSERT INTO YS_tblScan (RowID, iTrans, StoreID1, StoreID2, Barcode, ItemID, ColorID, SizeID, QtyBox, EntryID, Remark, MenuID, CreatorID)
        VALUES (vID, IFNULL(iTrans, 0), IFNULL(StoreID1, ''), IFNULL(StoreID2, ''), vCode, vItem, vColor, vSize, 1, IFNULL(EntryID, ''),
                IFNULL(Remark, ''), IFNULL(MenuID, ''), IFNULL(CreatorID, ''));
        SELECT vID AS RowID, vItem AS ItemID;
    END IF;
END //

-- A carton scan: a known carton of the PO (if one is given) is saved (RowID, PackID) when it is where the scan finds it: in no
-- store to be put in (iTrans 2), in StoreID1 to be taken out or moved (1, 0). Else RowID '' and PackID ''.
CREATE PROCEDURE YS_spScanP_Save(IN PackingID VARCHAR(20), IN PackID VARCHAR(20), IN StoreID1 VARCHAR(20), IN StoreID2 VARCHAR(20),
    IN EntryID VARCHAR(50), IN PONo VARCHAR(50), IN Remark VARCHAR(200), IN iTrans TINYINT, IN MenuID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT '';
    IF EXISTS (SELECT 1 FROM YS_tblPackage p WHERE p.PackID = PackID AND (IFNULL(PONo, '') = '' OR p.PONo = PONo))
       AND YS_fnPackStore(PackID) = IF(IFNULL(iTrans, 0) = 2, '', IFNULL(StoreID1, '')) THEN
        SET vID = YS_fnNewID();
        INSERT INTO YS_tblScan (RowID, iTrans, StoreID1, StoreID2, Barcode, PackID, PackingID, EntryID, PONo, Remark, MenuID, CreatorID)
        VALUES (vID, IFNULL(iTrans, 0), IFNULL(StoreID1, ''), IFNULL(StoreID2, ''), PackID, PackID, IFNULL(PackingID, ''), IFNULL(EntryID, ''),
                IFNULL(PONo, ''), IFNULL(Remark, ''), IFNULL(MenuID, ''), IFNULL(CreatorID, ''));
        SELECT vID AS RowID, PackID AS PackID;
    ELSE
        SELECT '' AS RowID, '' AS PackID;
    END IF;
END //

DELIMITER ;

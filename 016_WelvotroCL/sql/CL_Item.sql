-- Items with their groups, units, ABC, colours, sizes, packs, plans, series, import/export modes, lots and barcodes.

CREATE TABLE CL_tblItemGrp (
    ItemGrpID      VARCHAR(50) NOT NULL PRIMARY KEY,
    ItemGrpName1   VARCHAR(250) NOT NULL DEFAULT '',
    ItemGrpName2   VARCHAR(250) NOT NULL DEFAULT '',
    UMID           VARCHAR(50) NOT NULL DEFAULT '',
    UMID1          VARCHAR(50) NOT NULL DEFAULT '',
    UMID2          VARCHAR(50) NOT NULL DEFAULT '',
    UMID3          VARCHAR(50) NOT NULL DEFAULT '',
    iDecUM         TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iDecUM1        TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iDecUM2        TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iDecUM3        TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iItem          TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iSplitMP       TINYINT UNSIGNED NOT NULL DEFAULT 0,
    StoreID        VARCHAR(50) NOT NULL DEFAULT '',
    IvmAcctID      VARCHAR(50) NOT NULL DEFAULT '',
    OffAcctID      VARCHAR(50) NOT NULL DEFAULT '',
    CostAcctID     VARCHAR(50) NOT NULL DEFAULT '',
    SaleAcctID     VARCHAR(50) NOT NULL DEFAULT '',
    VatID1         VARCHAR(50) NOT NULL DEFAULT '',
    VatID2         VARCHAR(50) NOT NULL DEFAULT '',
    StageID        VARCHAR(50) NOT NULL DEFAULT '',
    JobID          VARCHAR(50) NOT NULL DEFAULT '',
    IsColor        BOOLEAN NOT NULL DEFAULT 0,
    IsSize         BOOLEAN NOT NULL DEFAULT 0,
    IsAbc          BOOLEAN NOT NULL DEFAULT 0,
    IsLotSeri      BOOLEAN NOT NULL DEFAULT 0,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    Remark         VARCHAR(500) NOT NULL DEFAULT '',
    SplitID        VARCHAR(50)  NOT NULL DEFAULT '',
    iLen           INT          NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblItemUM (
    UMID           VARCHAR(50) NOT NULL PRIMARY KEY,
    UMName1        VARCHAR(250) NOT NULL DEFAULT '',
    UMName2        VARCHAR(250) NOT NULL DEFAULT '',
    IsKg           BOOLEAN NOT NULL DEFAULT 0,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblItemAbc (
    AbcID          VARCHAR(50) NOT NULL PRIMARY KEY,
    AbcName1       VARCHAR(250) NOT NULL DEFAULT '',
    AbcName2       VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblItemColor (
    ColorID        VARCHAR(50) NOT NULL PRIMARY KEY,
    ColorName1     VARCHAR(250) NOT NULL DEFAULT '',
    ColorName2     VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblItemSize (
    SizeID         VARCHAR(50) NOT NULL PRIMARY KEY,
    SizeName1      VARCHAR(250) NOT NULL DEFAULT '',
    SizeName2      VARCHAR(250) NOT NULL DEFAULT '',
    Length         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Width          DECIMAL(18,4) NOT NULL DEFAULT 0,
    Height         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Acreage        DECIMAL(18,4) NOT NULL DEFAULT 0,
    Perimeter      DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsPrint        BOOLEAN NOT NULL DEFAULT 0,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblItemPack (
    PackID         VARCHAR(50) NOT NULL PRIMARY KEY,
    PackName1      VARCHAR(250) NOT NULL DEFAULT '',
    PackName2      VARCHAR(250) NOT NULL DEFAULT '',
    iPack          TINYINT UNSIGNED NOT NULL DEFAULT 0,
    Pack1Text      VARCHAR(500) NOT NULL DEFAULT '',
    Pack1L         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Pack1W         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Pack1H         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Pack1V         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Pack2Text      VARCHAR(500) NOT NULL DEFAULT '',
    Pack2L         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Pack2W         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Pack2H         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Pack2V         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Pack3Text      VARCHAR(500) NOT NULL DEFAULT '',
    Pack3L         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Pack3W         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Pack3H         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Pack3V         DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblItemPlan (
    ItemPlanID     VARCHAR(50) NOT NULL PRIMARY KEY,
    ItemPlanName1  VARCHAR(250) NOT NULL DEFAULT '',
    ItemPlanName2  VARCHAR(250) NOT NULL DEFAULT '',
    MacCateID      VARCHAR(50) NOT NULL DEFAULT '',
    UMID           VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblItemSeries (
    SeriesID       VARCHAR(50) NOT NULL PRIMARY KEY,
    SeriesName1    VARCHAR(250) NOT NULL DEFAULT '',
    SeriesName2    VARCHAR(250) NOT NULL DEFAULT '',
    ItemGrpID      VARCHAR(50) NOT NULL DEFAULT '',
    UMID           VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblItemIEMode (
    IEModeID       VARCHAR(50) NOT NULL PRIMARY KEY,
    IEModeName1    VARCHAR(250) NOT NULL DEFAULT '',
    IEModeName2    VARCHAR(250) NOT NULL DEFAULT '',
    iIEMode        TINYINT UNSIGNED NOT NULL DEFAULT 0,
    TransID        VARCHAR(50) NOT NULL DEFAULT '',
    StoreID        VARCHAR(50) NOT NULL DEFAULT '',
    OffAcctID      VARCHAR(50) NOT NULL DEFAULT '',
    ProjID         VARCHAR(50) NOT NULL DEFAULT '',
    JobID          VARCHAR(50) NOT NULL DEFAULT '',
    CostID         VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblItemLot (
    LotID          VARCHAR(50) NOT NULL PRIMARY KEY,
    LotNo          VARCHAR(50) NOT NULL DEFAULT '',
    ItemID         VARCHAR(50) NOT NULL DEFAULT '',
    ObjMfdID       VARCHAR(50) NOT NULL DEFAULT '',
    MfdDate        DATETIME NULL,
    ExpDate        DATETIME NULL,
    Width          DECIMAL(18,4) NOT NULL DEFAULT 0,
    Lenght         DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyKg          DECIMAL(18,4) NOT NULL DEFAULT 0,
    GrM1           DECIMAL(18,4) NOT NULL DEFAULT 0,
    GrM2           DECIMAL(18,4) NOT NULL DEFAULT 0,
    Weave          VARCHAR(500) NOT NULL DEFAULT '',
    KgfL           DECIMAL(18,4) NOT NULL DEFAULT 0,
    KgfW           DECIMAL(18,4) NOT NULL DEFAULT 0,
    ElasticityL    DECIMAL(18,4) NOT NULL DEFAULT 0,
    ElasticityW    DECIMAL(18,4) NOT NULL DEFAULT 0,
    FiberW         DECIMAL(18,4) NOT NULL DEFAULT 0,
    FiberL         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Fiber          VARCHAR(500) NOT NULL DEFAULT '',
    Error1         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Error2         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Staff          VARCHAR(250) NOT NULL DEFAULT '',
    Contents       VARCHAR(500) NOT NULL DEFAULT '',
    Pack           VARCHAR(500) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblItemList (
    ItemID         VARCHAR(50) NOT NULL PRIMARY KEY,
    ItemName1      VARCHAR(250) NOT NULL DEFAULT '',
    ItemName2      VARCHAR(250) NOT NULL DEFAULT '',
    ItemGrpID      VARCHAR(50) NOT NULL DEFAULT '',
    UMID           VARCHAR(50) NOT NULL DEFAULT '',
    UMID1          VARCHAR(50) NOT NULL DEFAULT '',
    UMID2          VARCHAR(50) NOT NULL DEFAULT '',
    UMID3          VARCHAR(50) NOT NULL DEFAULT '',
    iDecUM         TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iDecUM1        TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iDecUM2        TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iDecUM3        TINYINT UNSIGNED NOT NULL DEFAULT 0,
    Factor         DECIMAL(30,15) NOT NULL DEFAULT 0,
    Factor1        DECIMAL(30,15) NOT NULL DEFAULT 0,
    Factor2        DECIMAL(30,15) AS (Factor1) VIRTUAL,
    Factor3        DECIMAL(30,15) NOT NULL DEFAULT 0,
    iItem          TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iLevel         TINYINT UNSIGNED NOT NULL DEFAULT 0,
    StoreID        VARCHAR(50) NOT NULL DEFAULT '',
    IvmAcctID      VARCHAR(50) NOT NULL DEFAULT '',
    OffAcctID      VARCHAR(50) NOT NULL DEFAULT '',
    CostAcctID     VARCHAR(50) NOT NULL DEFAULT '',
    SaleAcctID     VARCHAR(50) NOT NULL DEFAULT '',
    VatID1         VARCHAR(50) NOT NULL DEFAULT '',
    VatID2         VARCHAR(50) NOT NULL DEFAULT '',
    StageID        VARCHAR(50) NOT NULL DEFAULT '',
    JobID          VARCHAR(50) NOT NULL DEFAULT '',
    IsColor        BOOLEAN NOT NULL DEFAULT 0,
    IsSize         BOOLEAN NOT NULL DEFAULT 0,
    IsAbc          BOOLEAN NOT NULL DEFAULT 0,
    IsLotSeri      BOOLEAN NOT NULL DEFAULT 0,
    Barcode        VARCHAR(50) NOT NULL DEFAULT '',
    ItemPlanID     VARCHAR(50) NOT NULL DEFAULT '',
    SeriesID       VARCHAR(50) NOT NULL DEFAULT '',
    Origin         VARCHAR(100) NOT NULL DEFAULT '',
    Remark         VARCHAR(500) NOT NULL DEFAULT '',
    Oldcode        VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblItemBar (
    Barcode        VARCHAR(50) NOT NULL PRIMARY KEY,
    ItemID         VARCHAR(50) NOT NULL DEFAULT '',
    ColorID        VARCHAR(50) NOT NULL DEFAULT '',
    SizeID         VARCHAR(50) NOT NULL DEFAULT '',
    PackQty        DECIMAL(18,4) NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE PROCEDURE CL_spItemGrp_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblItemGrp t) q ', CL_fnWhere(`Where`), ' ORDER BY q.ItemGrpID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spItemGrp_Save(IN ItemGrpID VARCHAR(50), IN ItemGrpName1 VARCHAR(250), IN ItemGrpName2 VARCHAR(250), IN UMID VARCHAR(50), IN UMID1 VARCHAR(50), IN UMID2 VARCHAR(50), IN UMID3 VARCHAR(50), IN iDecUM TINYINT UNSIGNED, IN iDecUM1 TINYINT UNSIGNED, IN iDecUM2 TINYINT UNSIGNED, IN iDecUM3 TINYINT UNSIGNED, IN iItem TINYINT UNSIGNED, IN iSplitMP TINYINT UNSIGNED, IN StoreID VARCHAR(50), IN IvmAcctID VARCHAR(50), IN OffAcctID VARCHAR(50), IN CostAcctID VARCHAR(50), IN SaleAcctID VARCHAR(50), IN VatID1 VARCHAR(50), IN VatID2 VARCHAR(50), IN StageID VARCHAR(50), IN JobID VARCHAR(50), IN IsColor BOOLEAN, IN IsSize BOOLEAN, IN IsAbc BOOLEAN, IN IsLotSeri BOOLEAN, IN IsLocked BOOLEAN, IN Remark VARCHAR(500), IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblItemGrp x WHERE x.ItemGrpID = ItemGrpID) THEN
        INSERT INTO CL_tblItemGrp (ItemGrpID, CreatorID) VALUES (ItemGrpID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblItemGrp t
       SET t.ItemGrpName1 = IFNULL(ItemGrpName1, ''), t.ItemGrpName2 = IFNULL(ItemGrpName2, ''),
           t.UMID = IFNULL(UMID, ''), t.UMID1 = IFNULL(UMID1, ''), t.UMID2 = IFNULL(UMID2, ''),
           t.UMID3 = IFNULL(UMID3, ''), t.iDecUM = IFNULL(iDecUM, 0), t.iDecUM1 = IFNULL(iDecUM1, 0),
           t.iDecUM2 = IFNULL(iDecUM2, 0), t.iDecUM3 = IFNULL(iDecUM3, 0), t.iItem = IFNULL(iItem, 0),
           t.iSplitMP = IFNULL(iSplitMP, 0), t.StoreID = IFNULL(StoreID, ''), t.IvmAcctID = IFNULL(IvmAcctID, ''),
           t.OffAcctID = IFNULL(OffAcctID, ''), t.CostAcctID = IFNULL(CostAcctID, ''),
           t.SaleAcctID = IFNULL(SaleAcctID, ''), t.VatID1 = IFNULL(VatID1, ''), t.VatID2 = IFNULL(VatID2, ''),
           t.StageID = IFNULL(StageID, ''), t.JobID = IFNULL(JobID, ''), t.IsColor = IFNULL(IsColor, 0),
           t.IsSize = IFNULL(IsSize, 0), t.IsAbc = IFNULL(IsAbc, 0), t.IsLotSeri = IFNULL(IsLotSeri, 0),
           t.IsLocked = IFNULL(IsLocked, 0), t.Remark = IFNULL(Remark, '')
     WHERE t.ItemGrpID = ItemGrpID;
END //

CREATE PROCEDURE CL_spItemGrp_Del(IN ItemGrpID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblItemList u WHERE u.ItemGrpID = ItemGrpID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblItemSeries u WHERE u.ItemGrpID = ItemGrpID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblItemGrp t WHERE t.ItemGrpID = ItemGrpID;
END //

CREATE PROCEDURE CL_spItemGrp_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblItemGrp', 'ItemGrpID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spItemUM_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblItemUM t) q ', CL_fnWhere(`Where`), ' ORDER BY q.UMID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spItemUM_Save(IN UMID VARCHAR(50), IN UMName1 VARCHAR(250), IN UMName2 VARCHAR(250), IN IsKg BOOLEAN, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblItemUM x WHERE x.UMID = UMID) THEN
        INSERT INTO CL_tblItemUM (UMID, CreatorID) VALUES (UMID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblItemUM t
       SET t.UMName1 = IFNULL(UMName1, ''), t.UMName2 = IFNULL(UMName2, ''), t.IsKg = IFNULL(IsKg, 0),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.UMID = UMID;
END //

CREATE PROCEDURE CL_spItemUM_Del(IN UMID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblItemList u WHERE u.UMID1 = UMID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblItemList u WHERE u.UMID2 = UMID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblItemList u WHERE u.UMID3 = UMID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblItemList u WHERE u.UMID = UMID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblItemUM t WHERE t.UMID = UMID;
END //

CREATE PROCEDURE CL_spItemUM_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblItemUM', 'UMID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spItemAbc_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblItemAbc t) q ', CL_fnWhere(`Where`), ' ORDER BY q.AbcID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spItemAbc_Save(IN AbcID VARCHAR(50), IN AbcName1 VARCHAR(250), IN AbcName2 VARCHAR(250), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblItemAbc x WHERE x.AbcID = AbcID) THEN
        INSERT INTO CL_tblItemAbc (AbcID, CreatorID) VALUES (AbcID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblItemAbc t
       SET t.AbcName1 = IFNULL(AbcName1, ''), t.AbcName2 = IFNULL(AbcName2, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.AbcID = AbcID;
END //

CREATE PROCEDURE CL_spItemAbc_Del(IN AbcID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblItemAbc t WHERE t.AbcID = AbcID;
END //

CREATE PROCEDURE CL_spItemAbc_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblItemAbc', 'AbcID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spItemColor_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblItemColor t) q ', CL_fnWhere(`Where`), ' ORDER BY q.ColorID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spItemColor_Save(IN ColorID VARCHAR(50), IN ColorName1 VARCHAR(250), IN ColorName2 VARCHAR(250), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblItemColor x WHERE x.ColorID = ColorID) THEN
        INSERT INTO CL_tblItemColor (ColorID, CreatorID) VALUES (ColorID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblItemColor t
       SET t.ColorName1 = IFNULL(ColorName1, ''), t.ColorName2 = IFNULL(ColorName2, ''),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ColorID = ColorID;
END //

CREATE PROCEDURE CL_spItemColor_Del(IN ColorID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblItemColor t WHERE t.ColorID = ColorID;
END //

CREATE PROCEDURE CL_spItemColor_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblItemColor', 'ColorID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spItemSize_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblItemSize t) q ', CL_fnWhere(`Where`), ' ORDER BY q.SizeID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spItemSize_Save(IN SizeID VARCHAR(50), IN SizeName1 VARCHAR(250), IN SizeName2 VARCHAR(250), IN Length DECIMAL(18,4), IN Width DECIMAL(18,4), IN Height DECIMAL(18,4), IN Acreage DECIMAL(18,4), IN Perimeter DECIMAL(18,4), IN IsPrint BOOLEAN, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblItemSize x WHERE x.SizeID = SizeID) THEN
        INSERT INTO CL_tblItemSize (SizeID, CreatorID) VALUES (SizeID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblItemSize t
       SET t.SizeName1 = IFNULL(SizeName1, ''), t.SizeName2 = IFNULL(SizeName2, ''), t.Length = IFNULL(Length, 0),
           t.Width = IFNULL(Width, 0), t.Height = IFNULL(Height, 0), t.Acreage = IFNULL(Acreage, 0),
           t.Perimeter = IFNULL(Perimeter, 0), t.IsPrint = IFNULL(IsPrint, 0), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.SizeID = SizeID;
END //

CREATE PROCEDURE CL_spItemSize_Del(IN SizeID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblItemSize t WHERE t.SizeID = SizeID;
END //

CREATE PROCEDURE CL_spItemSize_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblItemSize', 'SizeID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spItemPack_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblItemPack t) q ', CL_fnWhere(`Where`), ' ORDER BY q.PackID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spItemPack_Save(IN PackID VARCHAR(50), IN PackName1 VARCHAR(250), IN PackName2 VARCHAR(250), IN iPack TINYINT UNSIGNED, IN Pack1Text VARCHAR(500), IN Pack1L DECIMAL(18,4), IN Pack1W DECIMAL(18,4), IN Pack1H DECIMAL(18,4), IN Pack1V DECIMAL(18,4), IN Pack2Text VARCHAR(500), IN Pack2L DECIMAL(18,4), IN Pack2W DECIMAL(18,4), IN Pack2H DECIMAL(18,4), IN Pack2V DECIMAL(18,4), IN Pack3Text VARCHAR(500), IN Pack3L DECIMAL(18,4), IN Pack3W DECIMAL(18,4), IN Pack3H DECIMAL(18,4), IN Pack3V DECIMAL(18,4), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblItemPack x WHERE x.PackID = PackID) THEN
        INSERT INTO CL_tblItemPack (PackID, CreatorID) VALUES (PackID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblItemPack t
       SET t.PackName1 = IFNULL(PackName1, ''), t.PackName2 = IFNULL(PackName2, ''), t.iPack = IFNULL(iPack, 0),
           t.Pack1Text = IFNULL(Pack1Text, ''), t.Pack1L = IFNULL(Pack1L, 0), t.Pack1W = IFNULL(Pack1W, 0),
           t.Pack1H = IFNULL(Pack1H, 0), t.Pack1V = IFNULL(Pack1V, 0), t.Pack2Text = IFNULL(Pack2Text, ''),
           t.Pack2L = IFNULL(Pack2L, 0), t.Pack2W = IFNULL(Pack2W, 0), t.Pack2H = IFNULL(Pack2H, 0),
           t.Pack2V = IFNULL(Pack2V, 0), t.Pack3Text = IFNULL(Pack3Text, ''), t.Pack3L = IFNULL(Pack3L, 0),
           t.Pack3W = IFNULL(Pack3W, 0), t.Pack3H = IFNULL(Pack3H, 0), t.Pack3V = IFNULL(Pack3V, 0),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.PackID = PackID;
END //

CREATE PROCEDURE CL_spItemPack_Del(IN PackID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblItemPack t WHERE t.PackID = PackID;
END //

CREATE PROCEDURE CL_spItemPack_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblItemPack', 'PackID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spItemPlan_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblItemPlan t) q ', CL_fnWhere(`Where`), ' ORDER BY q.ItemPlanID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spItemPlan_Save(IN ItemPlanID VARCHAR(50), IN ItemPlanName1 VARCHAR(250), IN ItemPlanName2 VARCHAR(250), IN MacCateID VARCHAR(50), IN UMID VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblItemPlan x WHERE x.ItemPlanID = ItemPlanID) THEN
        INSERT INTO CL_tblItemPlan (ItemPlanID, CreatorID) VALUES (ItemPlanID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblItemPlan t
       SET t.ItemPlanName1 = IFNULL(ItemPlanName1, ''), t.ItemPlanName2 = IFNULL(ItemPlanName2, ''),
           t.MacCateID = IFNULL(MacCateID, ''), t.UMID = IFNULL(UMID, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ItemPlanID = ItemPlanID;
END //

CREATE PROCEDURE CL_spItemPlan_Del(IN ItemPlanID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblItemList u WHERE u.ItemPlanID = ItemPlanID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblItemPlan t WHERE t.ItemPlanID = ItemPlanID;
END //

CREATE PROCEDURE CL_spItemPlan_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblItemPlan', 'ItemPlanID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spItemSeries_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblItemSeries t) q ', CL_fnWhere(`Where`), ' ORDER BY q.SeriesID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spItemSeries_Save(IN SeriesID VARCHAR(50), IN SeriesName1 VARCHAR(250), IN SeriesName2 VARCHAR(250), IN ItemGrpID VARCHAR(50), IN UMID VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblItemSeries x WHERE x.SeriesID = SeriesID) THEN
        INSERT INTO CL_tblItemSeries (SeriesID, CreatorID) VALUES (SeriesID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblItemSeries t
       SET t.SeriesName1 = IFNULL(SeriesName1, ''), t.SeriesName2 = IFNULL(SeriesName2, ''),
           t.ItemGrpID = IFNULL(ItemGrpID, ''), t.UMID = IFNULL(UMID, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.SeriesID = SeriesID;
END //

CREATE PROCEDURE CL_spItemSeries_Del(IN SeriesID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblItemList u WHERE u.SeriesID = SeriesID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblItemSeries t WHERE t.SeriesID = SeriesID;
END //

CREATE PROCEDURE CL_spItemSeries_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblItemSeries', 'SeriesID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spItemIEMode_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT I.* FROM (SELECT t.* FROM CL_tblItemIEMode t) I ', CL_fnWhere(`Where`), ' ORDER BY I.IEModeID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spItemIEMode_Save(IN IEModeID VARCHAR(50), IN IEModeName1 VARCHAR(250), IN IEModeName2 VARCHAR(250), IN iIEMode TINYINT UNSIGNED, IN TransID VARCHAR(50), IN StoreID VARCHAR(50), IN OffAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblItemIEMode x WHERE x.IEModeID = IEModeID) THEN
        INSERT INTO CL_tblItemIEMode (IEModeID, CreatorID) VALUES (IEModeID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblItemIEMode t
       SET t.IEModeName1 = IFNULL(IEModeName1, ''), t.IEModeName2 = IFNULL(IEModeName2, ''),
           t.iIEMode = IFNULL(iIEMode, 0), t.TransID = IFNULL(TransID, ''), t.StoreID = IFNULL(StoreID, ''),
           t.OffAcctID = IFNULL(OffAcctID, ''), t.ProjID = IFNULL(ProjID, ''), t.JobID = IFNULL(JobID, ''),
           t.CostID = IFNULL(CostID, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.IEModeID = IEModeID;
END //

CREATE PROCEDURE CL_spItemIEMode_Del(IN IEModeID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblItemIEMode t WHERE t.IEModeID = IEModeID;
END //

CREATE PROCEDURE CL_spItemIEMode_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblItemIEMode', 'IEModeID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spItemLot_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblItemLot t) q ', CL_fnWhere(`Where`), ' ORDER BY q.LotID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spItemLot_Save(IN LotID VARCHAR(50), IN LotNo VARCHAR(50), IN ItemID VARCHAR(50), IN ObjMfdID VARCHAR(50), IN MfdDate DATETIME, IN ExpDate DATETIME, IN Width DECIMAL(18,4), IN Lenght DECIMAL(18,4), IN QtyKg DECIMAL(18,4), IN GrM1 DECIMAL(18,4), IN GrM2 DECIMAL(18,4), IN Weave VARCHAR(500), IN KgfL DECIMAL(18,4), IN KgfW DECIMAL(18,4), IN ElasticityL DECIMAL(18,4), IN ElasticityW DECIMAL(18,4), IN FiberW DECIMAL(18,4), IN FiberL DECIMAL(18,4), IN Fiber VARCHAR(500), IN Error1 DECIMAL(18,4), IN Error2 DECIMAL(18,4), IN Staff VARCHAR(250), IN Contents VARCHAR(500), IN Pack VARCHAR(500), IN IsLocked BOOLEAN, IN iSave TINYINT, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblItemLot x WHERE x.LotID = LotID) THEN
        INSERT INTO CL_tblItemLot (LotID, CreatorID) VALUES (LotID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblItemLot t
       SET t.LotNo = IFNULL(LotNo, ''), t.ItemID = IFNULL(ItemID, ''), t.ObjMfdID = IFNULL(ObjMfdID, ''),
           t.MfdDate = MfdDate, t.ExpDate = ExpDate, t.Width = IFNULL(Width, 0), t.Lenght = IFNULL(Lenght, 0),
           t.QtyKg = IFNULL(QtyKg, 0), t.GrM1 = IFNULL(GrM1, 0), t.GrM2 = IFNULL(GrM2, 0), t.Weave = IFNULL(Weave, ''),
           t.KgfL = IFNULL(KgfL, 0), t.KgfW = IFNULL(KgfW, 0), t.ElasticityL = IFNULL(ElasticityL, 0),
           t.ElasticityW = IFNULL(ElasticityW, 0), t.FiberW = IFNULL(FiberW, 0), t.FiberL = IFNULL(FiberL, 0),
           t.Fiber = IFNULL(Fiber, ''), t.Error1 = IFNULL(Error1, 0), t.Error2 = IFNULL(Error2, 0),
           t.Staff = IFNULL(Staff, ''), t.Contents = IFNULL(Contents, ''), t.Pack = IFNULL(Pack, ''),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.LotID = LotID;
    SELECT TRUE AS IsReturn;
END //

CREATE PROCEDURE CL_spItemLot_Del(IN LotID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblItemLot t WHERE t.LotID = LotID;
END //

CREATE PROCEDURE CL_spItemLot_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblItemLot', 'LotID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spItemList_Find(IN `Where` TEXT, IN IsCombo BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(20))
BEGIN
    SET @CL_sql = CONCAT('SELECT I.*, (SELECT g.ItemGrpName1 FROM CL_tblItemGrp g WHERE g.ItemGrpID = I.ItemGrpID) AS ItemGrpName, ',
                         '(SELECT u.UMName1 FROM CL_tblItemUM u WHERE u.UMID = I.UMID1) AS UMName, I.ItemName1 AS CellHint FROM CL_tblItemList I ',
                         CL_fnWhere(`Where`), ' ORDER BY I.ItemID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spItemList_Save(IN ItemID VARCHAR(50), IN ItemName1 VARCHAR(250), IN ItemName2 VARCHAR(250), IN ItemGrpID VARCHAR(50), IN UMID VARCHAR(50), IN UMID1 VARCHAR(50), IN UMID2 VARCHAR(50), IN UMID3 VARCHAR(50), IN iDecUM TINYINT UNSIGNED, IN iDecUM1 TINYINT UNSIGNED, IN iDecUM2 TINYINT UNSIGNED, IN iDecUM3 TINYINT UNSIGNED, IN Factor DECIMAL(30,15), IN Factor1 DECIMAL(30,15), IN Factor3 DECIMAL(30,15), IN iItem TINYINT UNSIGNED, IN StoreID VARCHAR(50), IN IvmAcctID VARCHAR(50), IN OffAcctID VARCHAR(50), IN CostAcctID VARCHAR(50), IN SaleAcctID VARCHAR(50), IN VatID1 VARCHAR(50), IN VatID2 VARCHAR(50), IN StageID VARCHAR(50), IN JobID VARCHAR(50), IN IsColor BOOLEAN, IN IsSize BOOLEAN, IN IsAbc BOOLEAN, IN IsLotSeri BOOLEAN, IN Barcode VARCHAR(50), IN ItemPlanID VARCHAR(50), IN SeriesID VARCHAR(50), IN Origin VARCHAR(100), IN Remark VARCHAR(500), IN Oldcode VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(50))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblItemList x WHERE x.ItemID = ItemID) THEN
        INSERT INTO CL_tblItemList (ItemID, CreatorID) VALUES (ItemID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblItemList t
       SET t.ItemName1 = IFNULL(ItemName1, ''), t.ItemName2 = IFNULL(ItemName2, ''),
           t.ItemGrpID = IFNULL(ItemGrpID, ''), t.UMID = IFNULL(UMID, ''), t.UMID1 = IFNULL(UMID1, ''),
           t.UMID2 = IFNULL(UMID2, ''), t.UMID3 = IFNULL(UMID3, ''), t.iDecUM = IFNULL(iDecUM, 0),
           t.iDecUM1 = IFNULL(iDecUM1, 0), t.iDecUM2 = IFNULL(iDecUM2, 0), t.iDecUM3 = IFNULL(iDecUM3, 0),
           t.Factor = IFNULL(Factor, 0), t.Factor1 = IFNULL(Factor1, 0), t.Factor3 = IFNULL(Factor3, 0),
           t.iItem = IFNULL(iItem, 0), t.StoreID = IFNULL(StoreID, ''), t.IvmAcctID = IFNULL(IvmAcctID, ''),
           t.OffAcctID = IFNULL(OffAcctID, ''), t.CostAcctID = IFNULL(CostAcctID, ''),
           t.SaleAcctID = IFNULL(SaleAcctID, ''), t.VatID1 = IFNULL(VatID1, ''), t.VatID2 = IFNULL(VatID2, ''),
           t.StageID = IFNULL(StageID, ''), t.JobID = IFNULL(JobID, ''), t.IsColor = IFNULL(IsColor, 0),
           t.IsSize = IFNULL(IsSize, 0), t.IsAbc = IFNULL(IsAbc, 0), t.IsLotSeri = IFNULL(IsLotSeri, 0),
           t.Barcode = IFNULL(Barcode, ''), t.ItemPlanID = IFNULL(ItemPlanID, ''), t.SeriesID = IFNULL(SeriesID, ''),
           t.Origin = IFNULL(Origin, ''), t.Remark = IFNULL(Remark, ''), t.Oldcode = IFNULL(Oldcode, ''),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ItemID = ItemID;
    IF EXISTS (SELECT 1 FROM CL_tmpItemListV s WHERE s.SessionID = SessionID) THEN
        DELETE v FROM CL_tblItemListV v WHERE v.ItemID = ItemID;
        INSERT INTO CL_tblItemListV (ItemID, ProperID, ValueID)
        SELECT ItemID, s.ProperID, s.ValueID FROM CL_tmpItemListV s WHERE s.SessionID = SessionID;
        DELETE s FROM CL_tmpItemListV s WHERE s.SessionID = SessionID;
    END IF;
END //

CREATE PROCEDURE CL_spItemList_Del(IN ItemID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblItemBar u WHERE u.ItemID = ItemID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblItemLot u WHERE u.ItemID = ItemID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE v FROM CL_tblItemListV v WHERE v.ItemID = ItemID;
    DELETE t FROM CL_tblItemList t WHERE t.ItemID = ItemID;
END //

CREATE PROCEDURE CL_spItemList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblItemList', 'ItemID', CreatorID, OutputName);
END //

-- A locked item keeps its units.
CREATE PROCEDURE CL_spItemList_Lock(IN ItemID VARCHAR(50))
BEGIN
    SELECT t.ItemID FROM CL_tblItemList t WHERE t.ItemID = ItemID AND t.IsLocked = 1;
END //

-- The item takes its group's stock, offset, cost and sales accounts.
CREATE PROCEDURE CL_spItemList_Acct(IN ItemID VARCHAR(50))
BEGIN
    UPDATE CL_tblItemList t JOIN CL_tblItemGrp g ON g.ItemGrpID = t.ItemGrpID
       SET t.IvmAcctID = g.IvmAcctID, t.OffAcctID = g.OffAcctID, t.CostAcctID = g.CostAcctID, t.SaleAcctID = g.SaleAcctID
     WHERE t.ItemID = ItemID;
END //

CREATE PROCEDURE CL_spItemColor_Set(IN ItemID VARCHAR(50))
BEGIN
    UPDATE CL_tblItemList t JOIN CL_tblItemGrp g ON g.ItemGrpID = t.ItemGrpID SET t.IsColor = g.IsColor WHERE t.ItemID = ItemID;
END //

CREATE PROCEDURE CL_spItemSize_Set(IN ItemID VARCHAR(50))
BEGIN
    UPDATE CL_tblItemList t JOIN CL_tblItemGrp g ON g.ItemGrpID = t.ItemGrpID SET t.IsSize = g.IsSize WHERE t.ItemID = ItemID;
END //

CREATE PROCEDURE CL_spItemAbc_Set(IN ItemID VARCHAR(50))
BEGIN
    UPDATE CL_tblItemList t JOIN CL_tblItemGrp g ON g.ItemGrpID = t.ItemGrpID SET t.IsAbc = g.IsAbc WHERE t.ItemID = ItemID;
END //

-- Units 1 and 2 change places; the factor becomes its inverse.
CREATE PROCEDURE CL_spItemList_UMR(IN ItemID VARCHAR(50))
BEGIN
    UPDATE CL_tblItemList t
       SET t.UMID1 = (@CL_um := t.UMID1) * 0 + t.UMID2, t.UMID2 = @CL_um,
           t.Factor1 = IF(t.Factor1 = 0, 1, 1 / t.Factor1)
     WHERE t.ItemID = ItemID AND t.UMID1 <> t.UMID2;
    SELECT t.UMID1, t.UMID2, t.Factor1, t.Factor1 AS Factor2 FROM CL_tblItemList t WHERE t.ItemID = ItemID;
END //

-- Unit 1 becomes UMID, one old unit making Factor new ones: the factors of the other units (so many of them to one unit 1) are
-- divided by it, so that each keeps its size.
CREATE PROCEDURE CL_spItemList_UM1(IN ItemID VARCHAR(50), IN UMID VARCHAR(50), IN Factor DECIMAL(30,15))
BEGIN
    UPDATE CL_tblItemList t
       SET t.UMID1 = UMID, t.Factor = t.Factor / IFNULL(NULLIF(Factor, 0), 1), t.Factor1 = t.Factor1 / IFNULL(NULLIF(Factor, 0), 1),
           t.Factor3 = t.Factor3 / IFNULL(NULLIF(Factor, 0), 1)
     WHERE t.ItemID = ItemID;
    SELECT t.UMID1, t.UMID2, t.UMID3, t.Factor1, t.Factor3, t.Factor FROM CL_tblItemList t WHERE t.ItemID = ItemID;
END //

CREATE PROCEDURE CL_spItemList_UM2(IN ItemID VARCHAR(50), IN UMID VARCHAR(50), IN Factor1 DECIMAL(30,15))
BEGIN
    UPDATE CL_tblItemList t SET t.UMID2 = UMID, t.Factor1 = IFNULL(Factor1, 1) WHERE t.ItemID = ItemID;
    SELECT t.UMID1, t.UMID2, t.UMID3, t.Factor1, t.Factor3 FROM CL_tblItemList t WHERE t.ItemID = ItemID;
END //

CREATE PROCEDURE CL_spItemList_UM3(IN ItemID VARCHAR(50), IN UMID VARCHAR(50), IN Factor3 DECIMAL(30,15))
BEGIN
    UPDATE CL_tblItemList t SET t.UMID3 = UMID, t.Factor3 = IFNULL(Factor3, 1) WHERE t.ItemID = ItemID;
    SELECT t.UMID1, t.UMID2, t.UMID3, t.Factor1, t.Factor3 FROM CL_tblItemList t WHERE t.ItemID = ItemID;
END //

CREATE PROCEDURE CL_spItemBar_Load(IN ItemID VARCHAR(50))
BEGIN
    SELECT t.Barcode, t.ItemID, t.ColorID, t.SizeID, t.PackQty FROM CL_tblItemBar t WHERE t.ItemID = ItemID ORDER BY t.Barcode;
END //

-- The next free EAN-13 code under prefix 893 (check digit computed), returned in Barcode and as a row.
CREATE PROCEDURE CL_spItemBar_Get(IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN PackQty DECIMAL(18,4), OUT Barcode VARCHAR(50))
BEGIN
    DECLARE s VARCHAR(12);
    DECLARE i INT DEFAULT 1;
    DECLARE n INT DEFAULT 0;
    SELECT CONCAT('893', LPAD(IFNULL(MAX(CAST(SUBSTRING(b.Barcode, 4, 9) AS UNSIGNED)), 0) + 1, 9, '0')) INTO s
      FROM CL_tblItemBar b WHERE b.Barcode LIKE '893%' AND CHAR_LENGTH(b.Barcode) = 13;
    WHILE i <= 12 DO
        SET n = n + CAST(SUBSTRING(s, i, 1) AS UNSIGNED) * IF(i MOD 2 = 0, 3, 1);
        SET i = i + 1;
    END WHILE;
    SET Barcode = CONCAT(s, (10 - n MOD 10) MOD 10);
    SELECT Barcode AS Barcode;
END //

CREATE PROCEDURE CL_spItemBar_Save(IN Barcode VARCHAR(50), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN PackQty DECIMAL(18,4), IN UserID VARCHAR(20))
BEGIN
    INSERT INTO CL_tblItemBar (Barcode, ItemID, ColorID, SizeID, PackQty, CreatorID)
    VALUES (Barcode, ItemID, IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(PackQty, 1), IFNULL(UserID, ''))
    ON DUPLICATE KEY UPDATE ColorID = IFNULL(VALUES(ColorID), ''), SizeID = IFNULL(VALUES(SizeID), ''), PackQty = VALUES(PackQty);
    UPDATE CL_tblItemList t SET t.Barcode = Barcode WHERE t.ItemID = ItemID AND t.Barcode = '';
END //

CREATE PROCEDURE CL_spItemBar_Del(IN Barcode VARCHAR(50), IN ItemID VARCHAR(50), IN UserID VARCHAR(20))
BEGIN
    DELETE t FROM CL_tblItemBar t WHERE t.Barcode = Barcode AND t.ItemID = ItemID;
    UPDATE CL_tblItemList t SET t.Barcode = '' WHERE t.ItemID = ItemID AND t.Barcode = Barcode;
END //

-- The items that already use the barcode (another item, or this item under another colour/size/pack).
CREATE PROCEDURE CL_spItemBar_Chk(IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN PackQty DECIMAL(18,4), IN Barcode VARCHAR(50))
BEGIN
    SELECT b.Barcode, b.ItemID, i.ItemName1, b.ColorID, b.SizeID, b.PackQty
      FROM CL_tblItemBar b LEFT JOIN CL_tblItemList i ON i.ItemID = b.ItemID
     WHERE b.Barcode = Barcode AND IFNULL(Barcode, '') <> ''
       AND NOT (b.ItemID = ItemID AND b.ColorID = IFNULL(ColorID, b.ColorID) AND b.SizeID = IFNULL(SizeID, b.SizeID)
                AND b.PackQty = IFNULL(PackQty, b.PackQty))
    UNION
    SELECT i.Barcode, i.ItemID, i.ItemName1, '', '', 1 FROM CL_tblItemList i
     WHERE i.Barcode = Barcode AND IFNULL(Barcode, '') <> '' AND i.ItemID <> ItemID;
END //

-- The item's quantity in unit n (2, 3) made again from unit 1 on every table's lines (CL_frmItemList: Qty2, Qty3), as the
-- entry screens make it (AP_QtyCalc): QtyUM1 times Factor1 (unit 2) or Factor3 (unit 3), an unset factor counting as 1,
-- rounded to the unit's decimals.
CREATE PROCEDURE CL_spItemList_QtyUM(IN ItemID VARCHAR(50), IN n TINYINT)
BEGIN
    DECLARE vDone BOOLEAN DEFAULT FALSE;
    DECLARE vName VARCHAR(64);
    DECLARE cur CURSOR FOR
        SELECT c.TABLE_NAME FROM information_schema.COLUMNS c
          JOIN information_schema.TABLES t ON t.TABLE_SCHEMA = c.TABLE_SCHEMA AND t.TABLE_NAME = c.TABLE_NAME AND t.TABLE_TYPE = 'BASE TABLE'
         WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME LIKE '%!_tbl%' ESCAPE '!' AND c.COLUMN_NAME IN ('ItemID', 'QtyUM1', CONCAT('QtyUM', n))
         GROUP BY c.TABLE_NAME HAVING COUNT(*) = 3;
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET vDone = TRUE;
    SET @CL_item = ItemID;
    OPEN cur;
    tables: LOOP
        FETCH cur INTO vName;
        IF vDone THEN LEAVE tables; END IF;
        SET @CL_sql = CONCAT('UPDATE `', REPLACE(vName, '`', '``'), '` d JOIN CL_tblItemList i ON i.ItemID = d.ItemID ',
                             'SET d.QtyUM', n, ' = ROUND(d.QtyUM1 * IF(i.Factor', n * 2 - 3, ' = 0, 1, i.Factor', n * 2 - 3, '), i.iDecUM', n, ') ',
                             'WHERE d.ItemID = ?');
        PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_item; DEALLOCATE PREPARE CL_stmt;
    END LOOP;
    CLOSE cur;
END //

CREATE PROCEDURE CL_spItemList_Qty2(IN ItemID VARCHAR(50))
BEGIN
    CALL CL_spItemList_QtyUM(ItemID, 2);
END //

CREATE PROCEDURE CL_spItemList_Qty3(IN ItemID VARCHAR(50))
BEGIN
    CALL CL_spItemList_QtyUM(ItemID, 3);
END //

-- The lots that the lines of the item (every item while ItemID is empty) name and the lot list lacks, added under their
-- own code (CS_frmItemList, after the items are taken over).
CREATE PROCEDURE CL_spItemLot_Add(IN ItemID VARCHAR(50))
BEGIN
    DECLARE vDone BOOLEAN DEFAULT FALSE;
    DECLARE vName VARCHAR(64);
    DECLARE cur CURSOR FOR
        SELECT c.TABLE_NAME FROM information_schema.COLUMNS c
          JOIN information_schema.TABLES t ON t.TABLE_SCHEMA = c.TABLE_SCHEMA AND t.TABLE_NAME = c.TABLE_NAME AND t.TABLE_TYPE = 'BASE TABLE'
         WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME LIKE '%!_tbl%' ESCAPE '!' AND c.TABLE_NAME <> 'CL_tblItemLot'
           AND c.COLUMN_NAME IN ('ItemID', 'LotID')
         GROUP BY c.TABLE_NAME HAVING COUNT(*) = 2;
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET vDone = TRUE;
    SET @CL_item = IFNULL(ItemID, '');
    OPEN cur;
    tables: LOOP
        FETCH cur INTO vName;
        IF vDone THEN LEAVE tables; END IF;
        SET @CL_sql = CONCAT('INSERT INTO CL_tblItemLot (LotID, LotNo, ItemID) SELECT d.LotID, d.LotID, MIN(d.ItemID) FROM `',
                             REPLACE(vName, '`', '``'), '` d WHERE d.LotID <> '''' AND (? = '''' OR d.ItemID = ?) ',
                             'AND NOT EXISTS (SELECT 1 FROM CL_tblItemLot l WHERE l.LotID = d.LotID) GROUP BY d.LotID');
        PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_item, @CL_item; DEALLOCATE PREPARE CL_stmt;
    END LOOP;
    CLOSE cur;
END //

DELIMITER ;

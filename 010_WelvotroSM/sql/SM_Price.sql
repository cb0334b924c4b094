-- Sales price sheets: the price ranges (SPR, SM_frmPriceRange: the lowest and highest unit price an item may be sold at), the
-- standard price list (SPS, SM_frmPriceStd) and the price policies (SPM, SM_frmPriceMatrix: prices from a quantity on, for the
-- customers listed or for all). Lines a save stages carry its SessionID and an empty MRowID until the header save takes them.

CREATE TABLE SM_tblPriceRange (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    RangeID     VARCHAR(50)      NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    OrglID      VARCHAR(10)      NOT NULL DEFAULT 'VND',
    Date1       DATE             NULL,
    Date2       DATE             NULL,
    Memo1       VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)     NOT NULL DEFAULT '',
    IsBranch    BOOLEAN          NOT NULL DEFAULT 0,
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE SM_tblPriceRangeItem (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(25)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(25)   NOT NULL DEFAULT '',
    UMID      VARCHAR(50)   NOT NULL DEFAULT '',
    UnitMin   DECIMAL(18,4) NOT NULL DEFAULT 0,
    UnitMax   DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE SM_tblPriceStd (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    OrglID      VARCHAR(10)      NOT NULL DEFAULT 'VND',
    Date1       DATE             NULL,
    Date2       DATE             NULL,
    Memo1       VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)     NOT NULL DEFAULT '',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE SM_tblPriceStdItem (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(25)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(25)   NOT NULL DEFAULT '',
    UMID      VARCHAR(50)   NOT NULL DEFAULT '',
    UnitUM    DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE SM_tblPriceMatrix (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    MatrixID    VARCHAR(50)      NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    OrglID      VARCHAR(10)      NOT NULL DEFAULT 'VND',
    ApplyID     VARCHAR(10)      NOT NULL DEFAULT 'M01',
    CalcID      VARCHAR(10)      NOT NULL DEFAULT 'C01',
    Date1       DATE             NULL,
    Date2       DATE             NULL,
    Memo1       VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)     NOT NULL DEFAULT '',
    IsBranch    BOOLEAN          NOT NULL DEFAULT 0,
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE SM_tblPriceMatrixItem (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(25)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(25)   NOT NULL DEFAULT '',
    UMID      VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM     DECIMAL(18,4) NOT NULL DEFAULT 0,
    UnitUM    DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE SM_tblPriceMatrixObj (
    RowID     INT         NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20) NOT NULL DEFAULT '',
    SessionID VARCHAR(20) NOT NULL DEFAULT '',
    ObjectID  VARCHAR(50) NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID)
);

DELIMITER //

-- The lists of the three screens (alias Q in their Where; the standard list's Where names no alias).
CREATE PROCEDURE SM_spPriceRange_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @SM_sql = CONCAT('SELECT Q.* FROM (SELECT p.* FROM SM_tblPriceRange p) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.Date1 DESC, Q.RangeID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
END //

CREATE PROCEDURE SM_spPriceStd_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @SM_sql = CONCAT('SELECT Q.* FROM (SELECT p.* FROM SM_tblPriceStd p) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.Date1 DESC');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
END //

CREATE PROCEDURE SM_spPriceMatrix_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @SM_sql = CONCAT('SELECT Q.* FROM (SELECT p.* FROM SM_tblPriceMatrix p) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.Date1 DESC, Q.MatrixID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
END //

-- Saves a header (a new one gets its key here) and puts the lines staged under SessionID in place of its old ones.
CREATE PROCEDURE SM_spPriceRange_Save(IN MRowID VARCHAR(20), IN RangeID VARCHAR(50), IN BranchID VARCHAR(10), IN OrglID VARCHAR(10),
    IN Date1 DATE, IN Date2 DATE, IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN IsBranch BOOLEAN, IN iApp TINYINT,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM SM_tblPriceRange p WHERE p.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO SM_tblPriceRange (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE SM_tblPriceRange p
       SET p.RangeID = IFNULL(RangeID, ''), p.BranchID = IFNULL(BranchID, ''), p.OrglID = IFNULL(OrglID, 'VND'), p.Date1 = Date1,
           p.Date2 = Date2, p.Memo1 = IFNULL(Memo1, ''), p.Memo2 = IFNULL(Memo2, ''), p.IsBranch = IFNULL(IsBranch, 0), p.iApp = IFNULL(iApp, 3)
     WHERE p.MRowID = vID;
    DELETE i FROM SM_tblPriceRangeItem i WHERE i.MRowID = vID;
    UPDATE SM_tblPriceRangeItem i SET i.MRowID = vID, i.SessionID = '' WHERE i.SessionID = SessionID AND i.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE SM_spPriceStd_Save(IN MRowID VARCHAR(20), IN OrglID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM SM_tblPriceStd p WHERE p.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO SM_tblPriceStd (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE SM_tblPriceStd p
       SET p.OrglID = IFNULL(OrglID, 'VND'), p.Date1 = Date1, p.Date2 = Date2, p.Memo1 = IFNULL(Memo1, ''), p.Memo2 = IFNULL(Memo2, ''),
           p.iApp = IFNULL(iApp, 3)
     WHERE p.MRowID = vID;
    DELETE i FROM SM_tblPriceStdItem i WHERE i.MRowID = vID;
    UPDATE SM_tblPriceStdItem i SET i.MRowID = vID, i.SessionID = '' WHERE i.SessionID = SessionID AND i.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE SM_spPriceMatrix_Save(IN MRowID VARCHAR(20), IN MatrixID VARCHAR(50), IN BranchID VARCHAR(10), IN OrglID VARCHAR(10),
    IN ApplyID VARCHAR(10), IN CalcID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250),
    IN IsBranch BOOLEAN, IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM SM_tblPriceMatrix p WHERE p.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO SM_tblPriceMatrix (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE SM_tblPriceMatrix p
       SET p.MatrixID = IFNULL(MatrixID, ''), p.BranchID = IFNULL(BranchID, ''), p.OrglID = IFNULL(OrglID, 'VND'),
           p.ApplyID = IFNULL(ApplyID, 'M01'), p.CalcID = IFNULL(CalcID, 'C01'), p.Date1 = Date1, p.Date2 = Date2,
           p.Memo1 = IFNULL(Memo1, ''), p.Memo2 = IFNULL(Memo2, ''), p.IsBranch = IFNULL(IsBranch, 0), p.iApp = IFNULL(iApp, 3)
     WHERE p.MRowID = vID;
    DELETE i FROM SM_tblPriceMatrixItem i WHERE i.MRowID = vID;
    UPDATE SM_tblPriceMatrixItem i SET i.MRowID = vID, i.SessionID = '' WHERE i.SessionID = SessionID AND i.MRowID = '';
    DELETE o FROM SM_tblPriceMatrixObj o WHERE o.MRowID = vID;
    UPDATE SM_tblPriceMatrixObj o SET o.MRowID = vID, o.SessionID = '' WHERE o.SessionID = SessionID AND o.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE SM_spPriceRange_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM SM_tblPriceRangeItem i WHERE i.MRowID = MRowID;
    DELETE p FROM SM_tblPriceRange p WHERE p.MRowID = MRowID;
END //

CREATE PROCEDURE SM_spPriceStd_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM SM_tblPriceStdItem i WHERE i.MRowID = MRowID;
    DELETE p FROM SM_tblPriceStd p WHERE p.MRowID = MRowID;
END //

CREATE PROCEDURE SM_spPriceMatrix_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM SM_tblPriceMatrixItem i WHERE i.MRowID = MRowID;
    DELETE o FROM SM_tblPriceMatrixObj o WHERE o.MRowID = MRowID;
    DELETE p FROM SM_tblPriceMatrix p WHERE p.MRowID = MRowID;
END //

-- The lines (IsTemp: those staged under the session given as MRowID) with the item's name and units.
CREATE PROCEDURE SM_spPriceRangeItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, i.UMID, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL(c.UMID2, '') AS UMID2, i.UnitMin, i.UnitMax
      FROM SM_tblPriceRangeItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE IF(IFNULL(IsTemp, 0), i.SessionID = MRowID AND i.MRowID = '', i.MRowID = MRowID AND i.MRowID <> '')
     ORDER BY i.RowID;
END //

CREATE PROCEDURE SM_spPriceStdItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, i.UMID, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL(c.UMID2, '') AS UMID2, i.UnitUM, i.Remark1, i.Remark2
      FROM SM_tblPriceStdItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE IF(IFNULL(IsTemp, 0), i.SessionID = MRowID AND i.MRowID = '', i.MRowID = MRowID AND i.MRowID <> '')
     ORDER BY i.RowID;
END //

CREATE PROCEDURE SM_spPriceMatrixItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, i.UMID, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL(c.UMID2, '') AS UMID2, i.QtyUM, i.UnitUM, i.Remark
      FROM SM_tblPriceMatrixItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE IF(IFNULL(IsTemp, 0), i.SessionID = MRowID AND i.MRowID = '', i.MRowID = MRowID AND i.MRowID <> '')
     ORDER BY i.RowID;
END //

CREATE PROCEDURE SM_spPriceMatrixObj_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT o.RowID, o.ObjectID, IFNULL(c.ObjectName1, '') AS ObjectName1
      FROM SM_tblPriceMatrixObj o LEFT JOIN CL_tblObjectList c ON c.ObjectID = o.ObjectID
     WHERE IF(IFNULL(IsTemp, 0), o.SessionID = MRowID AND o.MRowID = '', o.MRowID = MRowID AND o.MRowID <> '')
     ORDER BY o.RowID;
END //

-- A line is staged for the header's save; the screens' blank entry row (no item or customer) is none.
CREATE PROCEDURE SM_spPriceRangeItem_Save(IN SessionID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(25), IN SizeID VARCHAR(25),
    IN UMID VARCHAR(50), IN UnitMin DECIMAL(18,4), IN UnitMax DECIMAL(18,4))
BEGIN
    IF IFNULL(ItemID, '') <> '' THEN
        INSERT INTO SM_tblPriceRangeItem (SessionID, ItemID, ColorID, SizeID, UMID, UnitMin, UnitMax)
        VALUES (SessionID, ItemID, IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(UMID, ''), IFNULL(UnitMin, 0), IFNULL(UnitMax, 0));
    END IF;
END //

CREATE PROCEDURE SM_spPriceStdItem_Save(IN SessionID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(25), IN SizeID VARCHAR(25),
    IN UMID VARCHAR(50), IN UnitUM DECIMAL(18,4), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250))
BEGIN
    IF IFNULL(ItemID, '') <> '' THEN
        INSERT INTO SM_tblPriceStdItem (SessionID, ItemID, ColorID, SizeID, UMID, UnitUM, Remark1, Remark2)
        VALUES (SessionID, ItemID, IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(UMID, ''), IFNULL(UnitUM, 0), IFNULL(Remark1, ''),
                IFNULL(Remark2, ''));
    END IF;
END //

CREATE PROCEDURE SM_spPriceMatrixItem_Save(IN SessionID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(25), IN SizeID VARCHAR(25),
    IN UMID VARCHAR(50), IN QtyUM DECIMAL(18,4), IN UnitUM DECIMAL(18,4), IN Remark VARCHAR(250))
BEGIN
    IF IFNULL(ItemID, '') <> '' THEN
        INSERT INTO SM_tblPriceMatrixItem (SessionID, ItemID, ColorID, SizeID, UMID, QtyUM, UnitUM, Remark)
        VALUES (SessionID, ItemID, IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(UMID, ''), IFNULL(QtyUM, 0), IFNULL(UnitUM, 0),
                IFNULL(Remark, ''));
    END IF;
END //

CREATE PROCEDURE SM_spPriceMatrixObj_Save(IN SessionID VARCHAR(20), IN ObjectID VARCHAR(50))
BEGIN
    IF IFNULL(ObjectID, '') <> '' THEN
        INSERT INTO SM_tblPriceMatrixObj (SessionID, ObjectID) VALUES (SessionID, ObjectID);
    END IF;
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_<the menu code's file> (SPR.xlsx, SPS.xlsx, SPM.xlsx).
CREATE PROCEDURE SM_spPriceRangeItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @SM_sql = CONCAT('SELECT s.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, s.ColorID, s.SizeID, s.UMID, IFNULL(c.UMID1, '''') AS UMID1, ',
        'IFNULL(c.UMID2, '''') AS UMID2, s.UnitMin, s.UnitMax FROM `', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_SM_tmpPriceRangeItem'), '`', '``'),
        '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
END //

CREATE PROCEDURE SM_spPriceStdItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @SM_sql = CONCAT('SELECT s.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, s.ColorID, s.SizeID, s.UMID, IFNULL(c.UMID1, '''') AS UMID1, ',
        'IFNULL(c.UMID2, '''') AS UMID2, s.UnitUM, s.Remark1, s.Remark2 FROM `', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_SM_tmpPriceStdItem'), '`', '``'),
        '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
END //

CREATE PROCEDURE SM_spPriceMatrixItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @SM_sql = CONCAT('SELECT s.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, s.ColorID, s.SizeID, s.UMID, IFNULL(c.UMID1, '''') AS UMID1, ',
        'IFNULL(c.UMID2, '''') AS UMID2, s.QtyUM, s.UnitUM, s.Remark FROM `', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_SM_tmpPriceMatrixItem'), '`', '``'),
        '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
END //

CREATE PROCEDURE SM_spPriceMatrixObj_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @SM_sql = CONCAT('SELECT s.ObjectID, IFNULL(c.ObjectName1, '''') AS ObjectName1 FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_SM_tmpPriceMatrixObj'), '`', '``'), '` s LEFT JOIN CL_tblObjectList c ON c.ObjectID = s.ObjectID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
END //

DELIMITER ;

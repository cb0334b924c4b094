-- Outsourcing price sheets (OM_clsOutsidePrice, OM_frmOutsidePrice): header, priced items and the vendors a sheet applies to.

CREATE TABLE OM_tblOutsidePrice (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    PriceID     VARCHAR(50)      NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    ApplyID     VARCHAR(10)      NOT NULL DEFAULT '',
    Date1       DATE             NULL,
    Date2       DATE             NULL,
    Memo1       VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)     NOT NULL DEFAULT '',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- Lines staged by a save carry its SessionID and an empty MRowID until the header save takes them.
CREATE TABLE OM_tblOutsidePriceItem (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    UMID      VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM     DECIMAL(18,4) NOT NULL DEFAULT 0,
    UnitUM    DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (MRowID),
    KEY (SessionID)
);

CREATE TABLE OM_tblOutsidePriceObj (
    RowID     INT         NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20) NOT NULL DEFAULT '',
    SessionID VARCHAR(20) NOT NULL DEFAULT '',
    ObjectID  VARCHAR(50) NOT NULL DEFAULT '',
    KEY (MRowID),
    KEY (SessionID)
);

DELIMITER //

CREATE PROCEDURE OM_spOutsidePrice_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @OM_sql = CONCAT('SELECT Q.* FROM (SELECT p.MRowID, p.PriceID, p.BranchID, p.ApplyID, p.Date1, p.Date2, p.Memo1, p.Memo2, ',
                         'p.iApp, p.iClosed, p.CreatorID, p.CreatedDate FROM OM_tblOutsidePrice p) Q ',
                         IFNULL(`Where`, ''), ' ORDER BY Q.Date1 DESC, Q.PriceID');
    PREPARE OM_stmt FROM @OM_sql;
    EXECUTE OM_stmt;
    DEALLOCATE PREPARE OM_stmt;
END //

-- Saves the header (a new one gets its key here) and puts the lines and vendors staged under SessionID in place of its old ones.
CREATE PROCEDURE OM_spOutsidePrice_Save(IN MRowID VARCHAR(20), IN PriceID VARCHAR(50), IN BranchID VARCHAR(10), IN ApplyID VARCHAR(10),
    IN Date1 DATE, IN Date2 DATE, IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN iApp TINYINT, IN CreatorID VARCHAR(20),
    IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM OM_tblOutsidePrice p WHERE p.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO OM_tblOutsidePrice (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE OM_tblOutsidePrice p
       SET p.PriceID = IFNULL(PriceID, ''), p.BranchID = IFNULL(BranchID, ''), p.ApplyID = IFNULL(ApplyID, ''),
           p.Date1 = Date1, p.Date2 = Date2, p.Memo1 = IFNULL(Memo1, ''), p.Memo2 = IFNULL(Memo2, ''), p.iApp = IFNULL(iApp, 3)
     WHERE p.MRowID = vID;
    DELETE i FROM OM_tblOutsidePriceItem i WHERE i.MRowID = vID;
    UPDATE OM_tblOutsidePriceItem i SET i.MRowID = vID, i.SessionID = '' WHERE i.SessionID = SessionID AND i.MRowID = '';
    DELETE o FROM OM_tblOutsidePriceObj o WHERE o.MRowID = vID;
    UPDATE OM_tblOutsidePriceObj o SET o.MRowID = vID, o.SessionID = '' WHERE o.SessionID = SessionID AND o.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE OM_spOutsidePrice_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM OM_tblOutsidePriceItem i WHERE i.MRowID = MRowID;
    DELETE o FROM OM_tblOutsidePriceObj o WHERE o.MRowID = MRowID;
    DELETE p FROM OM_tblOutsidePrice p WHERE p.MRowID = MRowID;
END //

CREATE PROCEDURE OM_spOutsidePriceItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, i.UMID,
           IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, i.QtyUM, i.UnitUM
      FROM OM_tblOutsidePriceItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE (IFNULL(IsTemp, 0) = 0 AND i.MRowID = MRowID AND i.MRowID <> '')
        OR (IFNULL(IsTemp, 0) = 1 AND i.SessionID = MRowID AND i.MRowID = '')
     ORDER BY i.RowID;
END //

CREATE PROCEDURE OM_spOutsidePriceItem_Save(IN SessionID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50),
    IN UMID VARCHAR(50), IN QtyUM DECIMAL(18,4), IN UnitUM DECIMAL(18,4))
BEGIN
    INSERT INTO OM_tblOutsidePriceItem (SessionID, ItemID, ColorID, SizeID, UMID, QtyUM, UnitUM)
    VALUES (SessionID, IFNULL(ItemID, ''), IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(UMID, ''), IFNULL(QtyUM, 0), IFNULL(UnitUM, 0));
END //

CREATE PROCEDURE OM_spOutsidePriceObj_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT o.RowID, o.ObjectID, IFNULL(c.ObjectName1, '') AS ObjectName1
      FROM OM_tblOutsidePriceObj o LEFT JOIN CL_tblObjectList c ON c.ObjectID = o.ObjectID
     WHERE (IFNULL(IsTemp, 0) = 0 AND o.MRowID = MRowID AND o.MRowID <> '')
        OR (IFNULL(IsTemp, 0) = 1 AND o.SessionID = MRowID AND o.MRowID = '')
     ORDER BY o.RowID;
END //

CREATE PROCEDURE OM_spOutsidePriceObj_Save(IN SessionID VARCHAR(20), IN ObjectID VARCHAR(50))
BEGIN
    INSERT INTO OM_tblOutsidePriceObj (SessionID, ObjectID) VALUES (SessionID, IFNULL(ObjectID, ''));
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_OM_tmpOutsidePriceItem.
CREATE PROCEDURE OM_spOutsidePriceItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @OM_sql = CONCAT('SELECT s.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, s.ColorID, s.SizeID, s.UMID, IFNULL(c.UMID1, '''') AS UMID1, ',
                         'IFNULL(c.UMID2, '''') AS UMID2, s.QtyUM, s.UnitUM FROM `', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_OM_tmpOutsidePriceItem'), '`', '``'),
                         '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE OM_stmt FROM @OM_sql;
    EXECUTE OM_stmt;
    DEALLOCATE PREPARE OM_stmt;
END //

-- The vendors of the Excel sheet that AP_ImportExcel saved as z<OutputName>_OM_tmpOutsidePriceObj.
CREATE PROCEDURE OM_spOutsidePriceObj_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @OM_sql = CONCAT('SELECT s.ObjectID, IFNULL(c.ObjectName1, '''') AS ObjectName1 FROM `',
                         REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_OM_tmpOutsidePriceObj'), '`', '``'),
                         '` s LEFT JOIN CL_tblObjectList c ON c.ObjectID = s.ObjectID');
    PREPARE OM_stmt FROM @OM_sql;
    EXECUTE OM_stmt;
    DEALLOCATE PREPARE OM_stmt;
END //

DELIMITER ;

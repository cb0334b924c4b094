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

-- The screen's blank entry row (no item) is not a line.
CREATE PROCEDURE OM_spOutsidePriceItem_Save(IN SessionID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50),
    IN UMID VARCHAR(50), IN QtyUM DECIMAL(18,4), IN UnitUM DECIMAL(18,4))
BEGIN
    IF IFNULL(ItemID, '') <> '' THEN
    INSERT INTO OM_tblOutsidePriceItem (SessionID, ItemID, ColorID, SizeID, UMID, QtyUM, UnitUM)
    VALUES (SessionID, IFNULL(ItemID, ''), IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(UMID, ''), IFNULL(QtyUM, 0), IFNULL(UnitUM, 0));
    END IF;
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
    IF IFNULL(ObjectID, '') <> '' THEN
    INSERT INTO OM_tblOutsidePriceObj (SessionID, ObjectID) VALUES (SessionID, IFNULL(ObjectID, ''));
    END IF;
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

-- The print rows of the price sheets picked under SessionID (CZ_tblSelectedList, Func.ListPrt): z<OutputName>_OM_tmpOutsidePrice.
CREATE PROCEDURE OM_prtOutsidePrice(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SET @OM_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_OM_tmpOutsidePrice`');
    SET @OM_sql = CONCAT('DROP TABLE IF EXISTS ', @OM_tbl);
    PREPARE OM_stmt FROM @OM_sql; EXECUTE OM_stmt; DEALLOCATE PREPARE OM_stmt;
    SET @OM_sql = CONCAT('CREATE TABLE ', @OM_tbl, ' AS SELECT p.MRowID, p.PriceID, p.BranchID, p.ApplyID, p.Date1, p.Date2, p.Memo1, p.Memo2, ',
        'i.RowID, i.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, i.ColorID, i.SizeID, i.UMID, i.QtyUM, i.UnitUM ',
        'FROM OM_tblOutsidePrice p JOIN OM_tblOutsidePriceItem i ON i.MRowID = p.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID ',
        'WHERE p.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?) ORDER BY p.PriceID, i.RowID');
    PREPARE OM_stmt FROM @OM_sql; EXECUTE OM_stmt USING SessionID; DEALLOCATE PREPARE OM_stmt;
END //

-- The outsourcing unit price of a line on vDate (0 when no sheet prices it): of the approved, open sheets of the branch (or of
-- every branch) whose dates hold vDate and that list the vendor or no vendor at all, the item's price for the line's colour, size
-- and unit (a blank colour or size on the sheet fits any) from the largest "quantity from" the line reaches; the more specific
-- and the later sheet first.
CREATE FUNCTION OM_fnOutsidePrice(vDate DATE, vBranchID VARCHAR(10), vObjectID VARCHAR(50), vItemID VARCHAR(50), vColorID VARCHAR(50),
    vSizeID VARCHAR(50), vUMID VARCHAR(50), vQty DECIMAL(18,4)) RETURNS DECIMAL(18,4)
READS SQL DATA
BEGIN
    RETURN IFNULL((SELECT i.UnitUM FROM OM_tblOutsidePrice p JOIN OM_tblOutsidePriceItem i ON i.MRowID = p.MRowID
         WHERE p.iApp >= 3 AND p.iClosed = 0 AND vDate BETWEEN p.Date1 AND p.Date2 AND p.BranchID IN ('', IFNULL(vBranchID, ''))
           AND (EXISTS (SELECT 1 FROM OM_tblOutsidePriceObj o WHERE o.MRowID = p.MRowID AND o.ObjectID = vObjectID)
                OR NOT EXISTS (SELECT 1 FROM OM_tblOutsidePriceObj o WHERE o.MRowID = p.MRowID))
           AND i.ItemID = vItemID AND i.ColorID IN ('', IFNULL(vColorID, '')) AND i.SizeID IN ('', IFNULL(vSizeID, ''))
           AND (IFNULL(vUMID, '') = '' OR i.UMID IN ('', vUMID)) AND i.QtyUM <= IFNULL(vQty, 0)
         ORDER BY (i.ColorID <> '') + (i.SizeID <> '') DESC, i.QtyUM DESC, p.Date1 DESC, i.RowID DESC LIMIT 1), 0);
END //

-- OM_clsOrder's price button: the outsourcing order's lines staged under SessionID (MM_tmpOrderF) take the sheets' price of the order
-- date; a line no sheet prices keeps its own. Returns the staged lines as MM_spOrderF_Load does.
CREATE PROCEDURE OM_spOutsidePrice_Set1(IN SessionID VARCHAR(20), IN `Date` DATE, IN BranchID VARCHAR(10), IN ObjectID VARCHAR(50))
BEGIN
    UPDATE MM_tmpOrderF t
       SET t.CostOM = OM_fnOutsidePrice(`Date`, BranchID, ObjectID, t.FItemID, t.FColorID, t.FSizeID, t.UMID, t.QtyUM)
     WHERE t.SessionID = SessionID AND OM_fnOutsidePrice(`Date`, BranchID, ObjectID, t.FItemID, t.FColorID, t.FSizeID, t.UMID, t.QtyUM) > 0;
    UPDATE MM_tmpOrderF t SET t.AmtBefVat = ROUND(t.QtyUM * t.CostOM, 0) WHERE t.SessionID = SessionID;
    CALL MM_spOrderF_Load(SessionID, TRUE);
END //

-- The same for the products received or returned (OF, OT), staged under SessionID in MM_tmpProductF, returned as MM_spProductF_Load does.
CREATE PROCEDURE OM_spOutsidePrice_Set2(IN SessionID VARCHAR(20), IN `Date` DATE, IN BranchID VARCHAR(10), IN ObjectID VARCHAR(50))
BEGIN
    UPDATE MM_tmpProductF t
       SET t.CostOM = OM_fnOutsidePrice(`Date`, BranchID, ObjectID, t.FItemID, t.FColorID, t.FSizeID, t.UMID, t.QtyUM)
     WHERE t.SessionID = SessionID AND OM_fnOutsidePrice(`Date`, BranchID, ObjectID, t.FItemID, t.FColorID, t.FSizeID, t.UMID, t.QtyUM) > 0;
    UPDATE MM_tmpProductF t SET t.AmtBefVat = ROUND(t.QtyUM * t.CostOM, 0) WHERE t.SessionID = SessionID;
    CALL MM_spProductF_Load(SessionID, TRUE);
END //

-- The same for an outsourcing invoice's lines staged under SessionID (OM_tmpInvoiceItem), returned as OM_spInvoiceItem_Load does.
CREATE PROCEDURE OM_spOutsidePrice_Set3(IN SessionID VARCHAR(20), IN PriceDate DATE, IN BranchID VARCHAR(10), IN ObjectID VARCHAR(50))
BEGIN
    UPDATE OM_tmpInvoiceItem t
       SET t.CostOM = OM_fnOutsidePrice(PriceDate, BranchID, ObjectID, t.FItemID, t.FColorID, t.FSizeID, t.UMID, t.QtyUM)
     WHERE t.SessionID = SessionID AND OM_fnOutsidePrice(PriceDate, BranchID, ObjectID, t.FItemID, t.FColorID, t.FSizeID, t.UMID, t.QtyUM) > 0;
    UPDATE OM_tmpInvoiceItem t SET t.AmtBefVat = ROUND(t.QtyUM * t.CostOM, 0) WHERE t.SessionID = SessionID;
    CALL OM_spInvoiceItem_Load(SessionID, TRUE);
END //

DELIMITER ;

-- Material price lists (WM_clsNormCost, WM_frmNormCost): header, priced materials and the vendors a list applies to.

CREATE TABLE WM_tblNormCost (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    MatrixID    VARCHAR(50)      NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    ApplyID     VARCHAR(10)      NOT NULL DEFAULT '',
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

-- Lines staged by a save carry its SessionID and an empty MRowID until the header save takes them.
CREATE TABLE WM_tblNormCostItem (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    CostUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (MRowID),
    KEY (SessionID)
);

CREATE TABLE WM_tblNormCostObj (
    RowID     INT         NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20) NOT NULL DEFAULT '',
    SessionID VARCHAR(20) NOT NULL DEFAULT '',
    ObjectID  VARCHAR(50) NOT NULL DEFAULT '',
    KEY (MRowID),
    KEY (SessionID)
);

DELIMITER //

CREATE PROCEDURE WM_spNormCost_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @WM_sql = CONCAT('SELECT Q.* FROM (SELECT p.MRowID, p.MatrixID, p.BranchID, p.ApplyID, p.Date1, p.Date2, p.Memo1, p.Memo2, ',
                         'p.IsBranch, p.iApp, p.iClosed, p.CreatorID, p.CreatedDate FROM WM_tblNormCost p) Q ',
                         IFNULL(`Where`, ''), ' ORDER BY Q.Date1 DESC, Q.MatrixID');
    PREPARE WM_stmt FROM @WM_sql;
    EXECUTE WM_stmt;
    DEALLOCATE PREPARE WM_stmt;
END //

-- Saves the header (a new one gets its key here) and puts the lines and vendors staged under SessionID in place of its old ones.
CREATE PROCEDURE WM_spNormCost_Save(IN MRowID VARCHAR(20), IN MatrixID VARCHAR(50), IN BranchID VARCHAR(10), IN ApplyID VARCHAR(10),
    IN Date1 DATE, IN Date2 DATE, IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN IsBranch BOOLEAN, IN iApp TINYINT,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM WM_tblNormCost p WHERE p.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO WM_tblNormCost (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE WM_tblNormCost p
       SET p.MatrixID = IFNULL(MatrixID, ''), p.BranchID = IFNULL(BranchID, ''), p.ApplyID = IFNULL(ApplyID, ''),
           p.Date1 = Date1, p.Date2 = Date2, p.Memo1 = IFNULL(Memo1, ''), p.Memo2 = IFNULL(Memo2, ''),
           p.IsBranch = IFNULL(IsBranch, 0), p.iApp = IFNULL(iApp, 3)
     WHERE p.MRowID = vID;
    DELETE i FROM WM_tblNormCostItem i WHERE i.MRowID = vID;
    UPDATE WM_tblNormCostItem i SET i.MRowID = vID, i.SessionID = '' WHERE i.SessionID = SessionID AND i.MRowID = '';
    DELETE o FROM WM_tblNormCostObj o WHERE o.MRowID = vID;
    UPDATE WM_tblNormCostObj o SET o.MRowID = vID, o.SessionID = '' WHERE o.SessionID = SessionID AND o.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE WM_spNormCost_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM WM_tblNormCostItem i WHERE i.MRowID = MRowID;
    DELETE o FROM WM_tblNormCostObj o WHERE o.MRowID = MRowID;
    DELETE p FROM WM_tblNormCost p WHERE p.MRowID = MRowID;
END //

-- CostUM2 is the price of the second unit: CostUM1 divided by the item's Factor1 (as AP_QtyCalc.CalcUnit).
CREATE PROCEDURE WM_spNormCostItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID,
           IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, i.CostUM1,
           CASE WHEN IFNULL(c.Factor1, 0) = 0 THEN i.CostUM1 ELSE ROUND(i.CostUM1 / c.Factor1, 4) END AS CostUM2
      FROM WM_tblNormCostItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE (IFNULL(IsTemp, 0) = 0 AND i.MRowID = MRowID AND i.MRowID <> '')
        OR (IFNULL(IsTemp, 0) = 1 AND i.SessionID = MRowID AND i.MRowID = '')
     ORDER BY i.RowID;
END //

CREATE PROCEDURE WM_spNormCostItem_Save(IN SessionID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50),
    IN CostUM1 DECIMAL(18,4))
BEGIN
    INSERT INTO WM_tblNormCostItem (SessionID, ItemID, ColorID, SizeID, CostUM1)
    VALUES (SessionID, IFNULL(ItemID, ''), IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(CostUM1, 0));
END //

CREATE PROCEDURE WM_spNormCostObj_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT o.RowID, o.ObjectID, IFNULL(c.ObjectName1, '') AS ObjectName1
      FROM WM_tblNormCostObj o LEFT JOIN CL_tblObjectList c ON c.ObjectID = o.ObjectID
     WHERE (IFNULL(IsTemp, 0) = 0 AND o.MRowID = MRowID AND o.MRowID <> '')
        OR (IFNULL(IsTemp, 0) = 1 AND o.SessionID = MRowID AND o.MRowID = '')
     ORDER BY o.RowID;
END //

CREATE PROCEDURE WM_spNormCostObj_Save(IN SessionID VARCHAR(20), IN ObjectID VARCHAR(50))
BEGIN
    INSERT INTO WM_tblNormCostObj (SessionID, ObjectID) VALUES (SessionID, IFNULL(ObjectID, ''));
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_WM_tmpNormCostItem.
CREATE PROCEDURE WM_spNormCostItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @WM_sql = CONCAT('SELECT s.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, s.ColorID, s.SizeID, IFNULL(c.UMID1, '''') AS UMID1, ',
                         'IFNULL(c.UMID2, '''') AS UMID2, s.CostUM1, CASE WHEN IFNULL(c.Factor1, 0) = 0 THEN s.CostUM1 ELSE ROUND(s.CostUM1 / c.Factor1, 4) END AS CostUM2 ',
                         'FROM `', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_WM_tmpNormCostItem'), '`', '``'),
                         '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE WM_stmt FROM @WM_sql;
    EXECUTE WM_stmt;
    DEALLOCATE PREPARE WM_stmt;
END //

-- The vendors of the Excel sheet that AP_ImportExcel saved as z<OutputName>_WM_tmpNormCostObj.
CREATE PROCEDURE WM_spNormCostObj_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @WM_sql = CONCAT('SELECT s.ObjectID, IFNULL(c.ObjectName1, '''') AS ObjectName1 FROM `',
                         REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_WM_tmpNormCostObj'), '`', '``'),
                         '` s LEFT JOIN CL_tblObjectList c ON c.ObjectID = s.ObjectID');
    PREPARE WM_stmt FROM @WM_sql;
    EXECUTE WM_stmt;
    DEALLOCATE PREPARE WM_stmt;
END //

-- The print rows of the price lists picked under SessionID (CZ_tblSelectedList, Func.ListPrt): z<OutputName>_WM_tmpNormCost.
CREATE PROCEDURE WM_prtNormCost(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SET @WM_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_WM_tmpNormCost`');
    SET @WM_sql = CONCAT('DROP TABLE IF EXISTS ', @WM_tbl);
    PREPARE WM_stmt FROM @WM_sql; EXECUTE WM_stmt; DEALLOCATE PREPARE WM_stmt;
    SET @WM_sql = CONCAT('CREATE TABLE ', @WM_tbl, ' AS SELECT p.MRowID, p.MatrixID, p.BranchID, p.ApplyID, p.Date1, p.Date2, p.Memo1, p.Memo2, ',
        'i.RowID, i.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, i.ColorID, i.SizeID, IFNULL(c.UMID1, '''') AS UMID1, i.CostUM1 ',
        'FROM WM_tblNormCost p JOIN WM_tblNormCostItem i ON i.MRowID = p.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID ',
        'WHERE p.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?) ORDER BY p.MatrixID, i.RowID');
    PREPARE WM_stmt FROM @WM_sql; EXECUTE WM_stmt USING SessionID; DEALLOCATE PREPARE WM_stmt;
END //

DELIMITER ;

-- Unit cost lists (WM_clsCostUM): header and the unit costs of its materials.

CREATE TABLE WM_tblCostUM (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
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
CREATE TABLE WM_tblCostUMM (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    CostUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID),
    KEY (SessionID)
);

DELIMITER //

CREATE PROCEDURE WM_spCostUM_Find(IN `Where` TEXT)
BEGIN
    SET @WM_sql = CONCAT('SELECT Q.* FROM (SELECT p.MRowID, p.Date1, p.Date2, p.Memo1, p.Memo2, p.iApp, p.iClosed, p.CreatorID, p.CreatedDate ',
                         'FROM WM_tblCostUM p) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.Date1 DESC');
    PREPARE WM_stmt FROM @WM_sql;
    EXECUTE WM_stmt;
    DEALLOCATE PREPARE WM_stmt;
END //

-- Saves the header (a new one gets its key here) and puts the lines staged under SessionID in place of its old ones.
CREATE PROCEDURE WM_spCostUM_Save(IN MRowID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250),
    IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM WM_tblCostUM p WHERE p.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO WM_tblCostUM (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE WM_tblCostUM p
       SET p.Date1 = Date1, p.Date2 = Date2, p.Memo1 = IFNULL(Memo1, ''), p.Memo2 = IFNULL(Memo2, ''), p.iApp = IFNULL(iApp, 3)
     WHERE p.MRowID = vID;
    DELETE i FROM WM_tblCostUMM i WHERE i.MRowID = vID;
    UPDATE WM_tblCostUMM i SET i.MRowID = vID, i.SessionID = '' WHERE i.SessionID = SessionID AND i.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE WM_spCostUM_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM WM_tblCostUMM i WHERE i.MRowID = MRowID;
    DELETE p FROM WM_tblCostUM p WHERE p.MRowID = MRowID;
END //

CREATE PROCEDURE WM_spCostUMM_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, IFNULL(c.UMID1, '') AS UMID1,
           i.CostUM1, i.Remark1, i.Remark2
      FROM WM_tblCostUMM i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE (IFNULL(IsTemp, 0) = 0 AND i.MRowID = MRowID AND i.MRowID <> '')
        OR (IFNULL(IsTemp, 0) = 1 AND i.SessionID = MRowID AND i.MRowID = '')
     ORDER BY i.RowID;
END //

CREATE PROCEDURE WM_spCostUMM_Save(IN SessionID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50),
    IN CostUM1 DECIMAL(18,4), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250))
BEGIN
    INSERT INTO WM_tblCostUMM (SessionID, ItemID, ColorID, SizeID, CostUM1, Remark1, Remark2)
    VALUES (SessionID, IFNULL(ItemID, ''), IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(CostUM1, 0), IFNULL(Remark1, ''), IFNULL(Remark2, ''));
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_WM_tmpCostUMM.
CREATE PROCEDURE WM_spCostUMM_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @WM_sql = CONCAT('SELECT s.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, s.ColorID, s.SizeID, IFNULL(c.UMID1, '''') AS UMID1, ',
                         's.CostUM1, s.Remark1, s.Remark2 FROM `', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_WM_tmpCostUMM'), '`', '``'),
                         '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE WM_stmt FROM @WM_sql;
    EXECUTE WM_stmt;
    DEALLOCATE PREPARE WM_stmt;
END //

DELIMITER ;

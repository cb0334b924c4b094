-- Norm cost price lists (MZ_clsInputUnit, MZ12): a header by period and branch, and the cost of each product by element
-- (CostAmt1 materials, CostAmt2 labour, CostAmt7 overhead); lines staged by a save carry its SessionID until the header takes them.

CREATE TABLE MZ_tblInputUnit (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    iData       TINYINT UNSIGNED NOT NULL DEFAULT 1,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE MZ_tblInputUnitItem (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    CostAmt1  DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt2  DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt7  DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsFixed1  BOOLEAN       NOT NULL DEFAULT 0,
    IsFixed2  BOOLEAN       NOT NULL DEFAULT 0,
    IsFixed7  BOOLEAN       NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID),
    KEY (SessionID)
);

DELIMITER //

CREATE PROCEDURE MZ_spInputUnit_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @MZ_sql = CONCAT('SELECT M.* FROM (SELECT u.MRowID, u.BranchID, u.PeriodID, u.Memo1, u.Memo2, u.iData, u.CreatorID, u.CreatedDate ',
                         'FROM MZ_tblInputUnit u) M ', IFNULL(`Where`, ''), ' ORDER BY M.PeriodID DESC, M.BranchID');
    PREPARE MZ_stmt FROM @MZ_sql;
    EXECUTE MZ_stmt;
    DEALLOCATE PREPARE MZ_stmt;
END //

CREATE PROCEDURE MZ_spInputUnit_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10), IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN iData TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM MZ_tblInputUnit u WHERE u.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO MZ_tblInputUnit (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE MZ_tblInputUnit u
       SET u.BranchID = IFNULL(BranchID, ''), u.PeriodID = IFNULL(PeriodID, ''), u.Memo1 = IFNULL(Memo1, ''),
           u.Memo2 = IFNULL(Memo2, ''), u.iData = IFNULL(iData, 1)
     WHERE u.MRowID = vID;
    DELETE i FROM MZ_tblInputUnitItem i WHERE i.MRowID = vID;
    UPDATE MZ_tblInputUnitItem i SET i.MRowID = vID, i.SessionID = '' WHERE i.SessionID = SessionID AND i.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE MZ_spInputUnit_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM MZ_tblInputUnitItem i WHERE i.MRowID = MRowID;
    DELETE u FROM MZ_tblInputUnit u WHERE u.MRowID = MRowID;
END //

CREATE PROCEDURE MZ_spInputUnitItem_Save(IN SessionID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50),
    IN CostAmt1 DECIMAL(18,4), IN CostAmt2 DECIMAL(18,4), IN CostAmt7 DECIMAL(18,4), IN IsFixed1 BOOLEAN, IN IsFixed2 BOOLEAN,
    IN IsFixed7 BOOLEAN, IN Remark VARCHAR(250))
BEGIN
    IF IFNULL(ItemID, '') <> '' THEN
        INSERT INTO MZ_tblInputUnitItem (SessionID, ItemID, ColorID, SizeID, CostAmt1, CostAmt2, CostAmt7, IsFixed1, IsFixed2, IsFixed7, Remark)
        VALUES (SessionID, ItemID, IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(CostAmt1, 0), IFNULL(CostAmt2, 0), IFNULL(CostAmt7, 0),
                IFNULL(IsFixed1, 0), IFNULL(IsFixed2, 0), IFNULL(IsFixed7, 0), IFNULL(Remark, ''));
    END IF;
END //

-- A line's unit cost is the sum of its elements (CostUM1), and per second unit that times the item's factor (CostUM2).
CREATE PROCEDURE MZ_spInputUnitItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2,
           IFNULL(NULLIF(c.Factor1, 0), 1) AS Factor1, IFNULL(NULLIF(c.Factor1, 0), 1) AS Factor2,
           i.CostAmt1, i.CostAmt2, i.CostAmt7, i.CostAmt1 + i.CostAmt2 + i.CostAmt7 AS CostUM1,
           (i.CostAmt1 + i.CostAmt2 + i.CostAmt7) * IFNULL(NULLIF(c.Factor1, 0), 1) AS CostUM2,
           i.IsFixed1, i.IsFixed2, i.IsFixed7, i.Remark, IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2,
           IFNULL(c.IsColor, 0) AS IsColor, IFNULL(c.IsSize, 0) AS IsSize
      FROM MZ_tblInputUnitItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE i.MRowID = IFNULL(MRowID, '') AND IFNULL(MRowID, '') <> ''
     ORDER BY i.RowID;
END //

-- Excel import: the rows the import left in z<OutputName>_MZ_tmpInputUnit (the ItemID..Remark columns), laid out as a load.
CREATE PROCEDURE MZ_spInputUnitItem_Imp(IN OutputName VARCHAR(50))
BEGIN
    SET @MZ_sql = CONCAT('SELECT t.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, t.ColorID, t.SizeID, IFNULL(c.UMID1, '''') AS UMID1, ',
        'IFNULL(c.UMID2, '''') AS UMID2, IFNULL(NULLIF(c.Factor1, 0), 1) AS Factor1, IFNULL(NULLIF(c.Factor1, 0), 1) AS Factor2, ',
        't.CostAmt1, t.CostAmt2, t.CostAmt7, t.CostAmt1 + t.CostAmt2 + t.CostAmt7 AS CostUM1, ',
        '(t.CostAmt1 + t.CostAmt2 + t.CostAmt7) * IFNULL(NULLIF(c.Factor1, 0), 1) AS CostUM2, 0 AS IsFixed1, 0 AS IsFixed2, 0 AS IsFixed7, ',
        't.Remark, IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.IsColor, 0) AS IsColor, IFNULL(c.IsSize, 0) AS IsSize ',
        'FROM `z', OutputName, '_MZ_tmpInputUnit` t LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID');
    PREPARE MZ_stmt FROM @MZ_sql;
    EXECUTE MZ_stmt;
    DEALLOCATE PREPARE MZ_stmt;
END //

DELIMITER ;

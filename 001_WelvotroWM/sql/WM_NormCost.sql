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
    -- The blank line that the grid keeps at its end for entry is not kept.
    IF IFNULL(ItemID, '') <> '' THEN
        INSERT INTO WM_tblNormCostItem (SessionID, ItemID, ColorID, SizeID, CostUM1)
        VALUES (SessionID, ItemID, IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(CostUM1, 0));
    END IF;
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
    IF IFNULL(ObjectID, '') <> '' THEN INSERT INTO WM_tblNormCostObj (SessionID, ObjectID) VALUES (SessionID, ObjectID); END IF;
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

-- WMZ1's staged new costs: one row a norm line (RowID of WM_tblNormSO for SO, of WM_tblNormSI otherwise) under a save's SessionID.
CREATE TABLE WM_tblNormCostReset (
    SessionID VARCHAR(20)   NOT NULL,
    TransID   VARCHAR(10)   NOT NULL DEFAULT '',
    RowID     INT           NOT NULL,
    CostUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt   DECIMAL(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (SessionID, TransID, RowID)
);

DELIMITER //

-- A material's price on a date: the open price lists whose dates hold it, for every branch or (IsBranch) the list's own, that name
-- the vendor pObjectID or no vendor (pObjectID '': any list); the line of the material's own colour and size before the all-colour
-- or all-size one, then the latest list.
CREATE FUNCTION WM_fnNormCost(pItemID VARCHAR(50), pColorID VARCHAR(50), pSizeID VARCHAR(50), pBranchID VARCHAR(10),
    pObjectID VARCHAR(50), pDate DATE) RETURNS DECIMAL(18,4)
    READS SQL DATA
BEGIN
    RETURN IFNULL((SELECT i.CostUM1 FROM WM_tblNormCostItem i JOIN WM_tblNormCost p ON p.MRowID = i.MRowID
         WHERE i.ItemID = pItemID AND i.ColorID IN (IFNULL(pColorID, ''), '') AND i.SizeID IN (IFNULL(pSizeID, ''), '')
           AND p.iClosed = 0 AND pDate BETWEEN IFNULL(p.Date1, pDate) AND IFNULL(p.Date2, pDate)
           AND (p.IsBranch = 0 OR p.BranchID = pBranchID)
           AND (IFNULL(pObjectID, '') = '' OR EXISTS (SELECT 1 FROM WM_tblNormCostObj o WHERE o.MRowID = p.MRowID AND o.ObjectID = pObjectID)
                OR NOT EXISTS (SELECT 1 FROM WM_tblNormCostObj o WHERE o.MRowID = p.MRowID))
         ORDER BY i.ColorID DESC, i.SizeID DESC, p.Date1 DESC, p.CreatedDate DESC LIMIT 1), 0);
END //

-- The norm lines of the period's documents of a kind (SO: orders' WM_tblNormSO; SI, ST...: invoices' WM_tblNormSI) in the branch,
-- each with its cost now (CostUM1W) and the cost of vendor ObjectID's price lists on the document's date (CostUM1, 0: none).
CREATE PROCEDURE WM_spNormCostReset_Get(IN TransID VARCHAR(10), IN PeriodID VARCHAR(20), IN BranchID VARCHAR(10), IN ObjectID VARCHAR(50))
BEGIN
    SELECT q.*, WM_fnNormCost(q.ItemID, q.ColorID, q.SizeID, q.BranchID, ObjectID, q.DocumentDate) AS CostUM1,
           IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2
      FROM (SELECT n.RowID, o.OrderID AS DocumentID, DATE(o.OrderDate) AS DocumentDate, o.ObjectID, o.BranchID, n.ItemID, n.ColorID,
                   n.SizeID, n.QtyUM1, n.QtyUM2, n.CostUM1 AS CostUM1W, n.CostUM2, n.CostAmt
              FROM WM_tblNormSO n JOIN SM_tblOrder o ON o.MRowID = n.SOMRowID
             WHERE TransID = 'SO'
            UNION ALL
            SELECT n.RowID, e.DocumentID, e.DocumentDate, e.ObjectID, e.BranchID, n.ItemID, n.ColorID, n.SizeID, n.QtyUM1, n.QtyUM2,
                   n.CostUM1, n.CostUM2, n.CostAmt
              FROM WM_tblNormSI n JOIN GA_tblEntry e ON e.MRowID = n.SIMRowID
             WHERE TransID <> 'SO' AND e.TransID = TransID) q
      JOIN AD_tblPeriodList d ON d.PeriodID = PeriodID AND q.DocumentDate BETWEEN d.Date1 AND d.Date2
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID
     WHERE q.BranchID = BranchID
     ORDER BY q.DocumentDate, q.DocumentID, q.RowID;
END //

CREATE PROCEDURE WM_spNormCostReset_Save(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN RowID INT, IN CostUM1 DECIMAL(18,4),
    IN CostAmt DECIMAL(18,4))
BEGIN
    REPLACE INTO WM_tblNormCostReset (SessionID, TransID, RowID, CostUM1, CostAmt)
    VALUES (SessionID, TransID, RowID, IFNULL(CostUM1, 0), IFNULL(CostAmt, 0));
END //

-- Puts the staged costs on their norm lines (the second unit's cost follows the amount) and drops the staging.
CREATE PROCEDURE WM_spNormCostReset_Set(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN PeriodID VARCHAR(20))
BEGIN
    IF TransID = 'SO' THEN
        UPDATE WM_tblNormSO n JOIN WM_tblNormCostReset r ON r.RowID = n.RowID AND r.SessionID = SessionID AND r.TransID = TransID
           SET n.CostUM1 = r.CostUM1, n.CostAmt = r.CostAmt,
               n.CostUM2 = CASE WHEN n.QtyUM2 = 0 THEN n.CostUM2 ELSE ROUND(r.CostAmt / n.QtyUM2, 4) END;
    ELSE
        UPDATE WM_tblNormSI n JOIN WM_tblNormCostReset r ON r.RowID = n.RowID AND r.SessionID = SessionID AND r.TransID = TransID
           SET n.CostUM1 = r.CostUM1, n.CostAmt = r.CostAmt,
               n.CostUM2 = CASE WHEN n.QtyUM2 = 0 THEN n.CostUM2 ELSE ROUND(r.CostAmt / n.QtyUM2, 4) END;
    END IF;
    DELETE r FROM WM_tblNormCostReset r WHERE r.SessionID = SessionID;
END //

DELIMITER ;

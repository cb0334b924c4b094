-- Budget plans (sales BMS, purchase BMP, cash BMC, cost BME): a header per branch and period (sales and purchase also per apply-to code),
-- with its lines. DetailSave stages the lines under a SessionID (MRowID ''); the header's save puts them in place of the old ones.

CREATE TABLE BM_tblSales (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    ApplyID     VARCHAR(10)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE BM_tblSalesDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    DetailID VARCHAR(50) NOT NULL DEFAULT '', UMID1 VARCHAR(20) NOT NULL DEFAULT '', UMID2 VARCHAR(20) NOT NULL DEFAULT '', BudgetQty1 DECIMAL(18,4) NOT NULL DEFAULT 0, BudgetQty2 DECIMAL(18,4) NOT NULL DEFAULT 0,
    BudgetAmt DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID, SessionID)
);

DELIMITER //

-- The plans the user may see; the find bar's Where and the screen's Except use B (the plan) and A (the user's right on the menu).
CREATE PROCEDURE BM_spSales_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @BM_sql = CONCAT('SELECT B.MRowID, B.BranchID, B.PeriodID, B.ApplyID, B.Memo1, B.Memo2, B.CreatorID, B.CreatedDate, ',
        '(SELECT IFNULL(SUM(d.BudgetAmt), 0) FROM BM_tblSalesDetail d WHERE d.MRowID = B.MRowID AND d.SessionID = '''') AS BudgetAmt ',
        'FROM BM_tblSales B LEFT JOIN AD_tblMenuAllow A ON A.UserID = ? AND A.MenuID = ? AND A.BranchID = B.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY B.PeriodID, B.BranchID, B.CreatedDate');
    PREPARE BM_stmt FROM @BM_sql;
    EXECUTE BM_stmt USING UserID, MenuID;
    DEALLOCATE PREPARE BM_stmt;
END //

CREATE PROCEDURE BM_spSales_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10), IN ApplyID VARCHAR(10), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM BM_tblSales b WHERE b.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO BM_tblSales (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE BM_tblSales b SET b.BranchID = IFNULL(BranchID, ''), b.PeriodID = IFNULL(PeriodID, ''), b.ApplyID = IFNULL(ApplyID, ''), b.Memo1 = IFNULL(Memo1, ''), b.Memo2 = IFNULL(Memo2, '')
     WHERE b.MRowID = vID;
    DELETE d FROM BM_tblSalesDetail d WHERE d.MRowID = vID AND d.SessionID = '';
    UPDATE BM_tblSalesDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = IFNULL(SessionID, '') AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE BM_spSales_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM BM_tblSalesDetail d WHERE d.MRowID = MRowID;
    DELETE b FROM BM_tblSales b WHERE b.MRowID = MRowID;
END //

CREATE PROCEDURE BM_spSalesDetail_Load(IN MRowID VARCHAR(20), IN ApplyID VARCHAR(10), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.DetailID, CASE WHEN h.ApplyID IN ('IT', 'ID', 'IG') THEN COALESCE(i.ItemName1, g.ItemGrpName1, '') ELSE COALESCE(o.ObjectName1, og.ObjGrpName1, '') END AS DetailName, d.UMID1, d.UMID2, d.BudgetQty1, d.BudgetQty2, d.BudgetAmt, d.Remark
      FROM BM_tblSalesDetail d JOIN BM_tblSales h ON h.MRowID = d.MRowID
      LEFT JOIN CL_tblItemList i ON h.ApplyID IN ('IT', 'ID') AND i.ItemID = d.DetailID LEFT JOIN CL_tblItemGrp g ON h.ApplyID = 'IG' AND g.ItemGrpID = d.DetailID LEFT JOIN CL_tblObjectList o ON h.ApplyID IN ('OS', 'OJ') AND o.ObjectID = d.DetailID LEFT JOIN CL_tblObjectGrp og ON h.ApplyID = 'OG' AND og.ObjGrpID = d.DetailID
     WHERE d.MRowID = IFNULL(MRowID, '') AND d.SessionID = ''
     ORDER BY d.RowID;
END //

-- One line of the grid, staged under SessionID (DetailSave sends every line that remains).
CREATE PROCEDURE BM_spSalesDetail_Save(IN SessionID VARCHAR(20), IN DetailID VARCHAR(50), IN UMID1 VARCHAR(20), IN UMID2 VARCHAR(20), IN BudgetQty1 DECIMAL(18,4), IN BudgetQty2 DECIMAL(18,4), IN BudgetAmt DECIMAL(18,2), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO BM_tblSalesDetail (MRowID, SessionID, DetailID, UMID1, UMID2, BudgetQty1, BudgetQty2, BudgetAmt, Remark)
    VALUES ('', IFNULL(SessionID, ''), IFNULL(DetailID, ''), IFNULL(UMID1, ''), IFNULL(UMID2, ''), IFNULL(BudgetQty1, 0), IFNULL(BudgetQty2, 0), IFNULL(BudgetAmt, 0), IFNULL(Remark, ''));
END //

DELIMITER ;

CREATE TABLE BM_tblPurchase (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    ApplyID     VARCHAR(10)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE BM_tblPurchaseDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    DetailID VARCHAR(50) NOT NULL DEFAULT '', UMID VARCHAR(20) NOT NULL DEFAULT '', BudgetQty DECIMAL(18,4) NOT NULL DEFAULT 0,
    BudgetAmt DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID, SessionID)
);

DELIMITER //

-- The plans the user may see; the find bar's Where and the screen's Except use B (the plan) and A (the user's right on the menu).
CREATE PROCEDURE BM_spPurchase_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @BM_sql = CONCAT('SELECT B.MRowID, B.BranchID, B.PeriodID, B.ApplyID, B.Memo1, B.Memo2, B.CreatorID, B.CreatedDate, ',
        '(SELECT IFNULL(SUM(d.BudgetAmt), 0) FROM BM_tblPurchaseDetail d WHERE d.MRowID = B.MRowID AND d.SessionID = '''') AS BudgetAmt ',
        'FROM BM_tblPurchase B LEFT JOIN AD_tblMenuAllow A ON A.UserID = ? AND A.MenuID = ? AND A.BranchID = B.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY B.PeriodID, B.BranchID, B.CreatedDate');
    PREPARE BM_stmt FROM @BM_sql;
    EXECUTE BM_stmt USING UserID, MenuID;
    DEALLOCATE PREPARE BM_stmt;
END //

CREATE PROCEDURE BM_spPurchase_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10), IN ApplyID VARCHAR(10), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM BM_tblPurchase b WHERE b.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO BM_tblPurchase (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE BM_tblPurchase b SET b.BranchID = IFNULL(BranchID, ''), b.PeriodID = IFNULL(PeriodID, ''), b.ApplyID = IFNULL(ApplyID, ''), b.Memo1 = IFNULL(Memo1, ''), b.Memo2 = IFNULL(Memo2, '')
     WHERE b.MRowID = vID;
    DELETE d FROM BM_tblPurchaseDetail d WHERE d.MRowID = vID AND d.SessionID = '';
    UPDATE BM_tblPurchaseDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = IFNULL(SessionID, '') AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE BM_spPurchase_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM BM_tblPurchaseDetail d WHERE d.MRowID = MRowID;
    DELETE b FROM BM_tblPurchase b WHERE b.MRowID = MRowID;
END //

CREATE PROCEDURE BM_spPurchaseDetail_Load(IN MRowID VARCHAR(20), IN ApplyID VARCHAR(10), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.DetailID, CASE WHEN h.ApplyID IN ('IT', 'ID', 'IG') THEN COALESCE(i.ItemName1, g.ItemGrpName1, '') ELSE COALESCE(o.ObjectName1, og.ObjGrpName1, '') END AS DetailName, d.UMID, d.BudgetQty, d.BudgetAmt, d.Remark
      FROM BM_tblPurchaseDetail d JOIN BM_tblPurchase h ON h.MRowID = d.MRowID
      LEFT JOIN CL_tblItemList i ON h.ApplyID IN ('IT', 'ID') AND i.ItemID = d.DetailID LEFT JOIN CL_tblItemGrp g ON h.ApplyID = 'IG' AND g.ItemGrpID = d.DetailID LEFT JOIN CL_tblObjectList o ON h.ApplyID IN ('OS', 'OJ') AND o.ObjectID = d.DetailID LEFT JOIN CL_tblObjectGrp og ON h.ApplyID = 'OG' AND og.ObjGrpID = d.DetailID
     WHERE d.MRowID = IFNULL(MRowID, '') AND d.SessionID = ''
     ORDER BY d.RowID;
END //

-- One line of the grid, staged under SessionID (DetailSave sends every line that remains).
CREATE PROCEDURE BM_spPurchaseDetail_Save(IN SessionID VARCHAR(20), IN DetailID VARCHAR(50), IN UMID VARCHAR(20), IN BudgetQty DECIMAL(18,4), IN BudgetAmt DECIMAL(18,2), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO BM_tblPurchaseDetail (MRowID, SessionID, DetailID, UMID, BudgetQty, BudgetAmt, Remark)
    VALUES ('', IFNULL(SessionID, ''), IFNULL(DetailID, ''), IFNULL(UMID, ''), IFNULL(BudgetQty, 0), IFNULL(BudgetAmt, 0), IFNULL(Remark, ''));
END //

DELIMITER ;

CREATE TABLE BM_tblCost (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE BM_tblCostDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    AcctID VARCHAR(50) NOT NULL DEFAULT '', ProjID VARCHAR(50) NOT NULL DEFAULT '', JobID VARCHAR(50) NOT NULL DEFAULT '', CostID VARCHAR(50) NOT NULL DEFAULT '',
    BudgetAmt DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID, SessionID)
);

DELIMITER //

-- The plans the user may see; the find bar's Where and the screen's Except use B (the plan) and A (the user's right on the menu).
CREATE PROCEDURE BM_spCost_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @BM_sql = CONCAT('SELECT B.MRowID, B.BranchID, B.PeriodID, B.Memo1, B.Memo2, B.CreatorID, B.CreatedDate, ',
        '(SELECT IFNULL(SUM(d.BudgetAmt), 0) FROM BM_tblCostDetail d WHERE d.MRowID = B.MRowID AND d.SessionID = '''') AS BudgetAmt ',
        'FROM BM_tblCost B LEFT JOIN AD_tblMenuAllow A ON A.UserID = ? AND A.MenuID = ? AND A.BranchID = B.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY B.PeriodID, B.BranchID, B.CreatedDate');
    PREPARE BM_stmt FROM @BM_sql;
    EXECUTE BM_stmt USING UserID, MenuID;
    DEALLOCATE PREPARE BM_stmt;
END //

CREATE PROCEDURE BM_spCost_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM BM_tblCost b WHERE b.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO BM_tblCost (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE BM_tblCost b SET b.BranchID = IFNULL(BranchID, ''), b.PeriodID = IFNULL(PeriodID, ''), b.Memo1 = IFNULL(Memo1, ''), b.Memo2 = IFNULL(Memo2, '')
     WHERE b.MRowID = vID;
    DELETE d FROM BM_tblCostDetail d WHERE d.MRowID = vID AND d.SessionID = '';
    UPDATE BM_tblCostDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = IFNULL(SessionID, '') AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE BM_spCost_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM BM_tblCostDetail d WHERE d.MRowID = MRowID;
    DELETE b FROM BM_tblCost b WHERE b.MRowID = MRowID;
END //

CREATE PROCEDURE BM_spCostDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.AcctID, IFNULL(ac.AccountName1, '') AS AcctName, d.ProjID, d.JobID, d.CostID, d.BudgetAmt, d.Remark
      FROM BM_tblCostDetail d JOIN BM_tblCost h ON h.MRowID = d.MRowID
      LEFT JOIN CL_tblAccountList ac ON ac.AccountID = d.AcctID
     WHERE d.MRowID = IFNULL(MRowID, '') AND d.SessionID = ''
     ORDER BY d.RowID;
END //

-- One line of the grid, staged under SessionID (DetailSave sends every line that remains).
CREATE PROCEDURE BM_spCostDetail_Save(IN SessionID VARCHAR(20), IN AcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN BudgetAmt DECIMAL(18,2), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO BM_tblCostDetail (MRowID, SessionID, AcctID, ProjID, JobID, CostID, BudgetAmt, Remark)
    VALUES ('', IFNULL(SessionID, ''), IFNULL(AcctID, ''), IFNULL(ProjID, ''), IFNULL(JobID, ''), IFNULL(CostID, ''), IFNULL(BudgetAmt, 0), IFNULL(Remark, ''));
END //

DELIMITER ;

CREATE TABLE BM_tblCash (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);
CREATE TABLE BM_tblCashDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    PRTypeID VARCHAR(50) NOT NULL DEFAULT '',
    BudgetAmt DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID, SessionID)
);

DELIMITER //

-- The plans the user may see; the find bar's Where and the screen's Except use B (the plan) and A (the user's right on the menu).
CREATE PROCEDURE BM_spCash_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @BM_sql = CONCAT('SELECT B.MRowID, B.BranchID, B.PeriodID, B.Memo1, B.Memo2, B.CreatorID, B.CreatedDate, ',
        '(SELECT IFNULL(SUM(d.BudgetAmt), 0) FROM BM_tblCashDetail d WHERE d.MRowID = B.MRowID AND d.SessionID = '''') AS BudgetAmt ',
        'FROM BM_tblCash B LEFT JOIN AD_tblMenuAllow A ON A.UserID = ? AND A.MenuID = ? AND A.BranchID = B.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY B.PeriodID, B.BranchID, B.CreatedDate');
    PREPARE BM_stmt FROM @BM_sql;
    EXECUTE BM_stmt USING UserID, MenuID;
    DEALLOCATE PREPARE BM_stmt;
END //

CREATE PROCEDURE BM_spCash_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM BM_tblCash b WHERE b.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO BM_tblCash (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE BM_tblCash b SET b.BranchID = IFNULL(BranchID, ''), b.PeriodID = IFNULL(PeriodID, ''), b.Memo1 = IFNULL(Memo1, ''), b.Memo2 = IFNULL(Memo2, '')
     WHERE b.MRowID = vID;
    DELETE d FROM BM_tblCashDetail d WHERE d.MRowID = vID AND d.SessionID = '';
    UPDATE BM_tblCashDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = IFNULL(SessionID, '') AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE BM_spCash_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM BM_tblCashDetail d WHERE d.MRowID = MRowID;
    DELETE b FROM BM_tblCash b WHERE b.MRowID = MRowID;
END //

CREATE PROCEDURE BM_spCashDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.PRTypeID, IFNULL(pr.PRTypeName1, '') AS PRTypeName1, IFNULL(pr.iPRType, 0) AS iPRType, CASE IFNULL(pr.iPRType, 0) WHEN 1 THEN N'Thu nhập' WHEN 2 THEN N'Chi phí' ELSE '' END AS iPRTypeText, d.BudgetAmt, d.Remark
      FROM BM_tblCashDetail d JOIN BM_tblCash h ON h.MRowID = d.MRowID
      LEFT JOIN CL_tblPRTypeList pr ON pr.PRTypeID = d.PRTypeID
     WHERE d.MRowID = IFNULL(MRowID, '') AND d.SessionID = ''
     ORDER BY d.RowID;
END //

-- One line of the grid, staged under SessionID (DetailSave sends every line that remains).
CREATE PROCEDURE BM_spCashDetail_Save(IN SessionID VARCHAR(20), IN PRTypeID VARCHAR(50), IN BudgetAmt DECIMAL(18,2), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO BM_tblCashDetail (MRowID, SessionID, PRTypeID, BudgetAmt, Remark)
    VALUES ('', IFNULL(SessionID, ''), IFNULL(PRTypeID, ''), IFNULL(BudgetAmt, 0), IFNULL(Remark, ''));
END //

DELIMITER ;
DELIMITER //

-- Accounts a cost plan line may name (the expense accounts, 6xx and 8xx), for the line's account combo and the cost plan's Get.
CREATE PROCEDURE BM_spCostDetail_Exp()
BEGIN
    SELECT a.AccountID, a.AccountName1, a.AccountName2 FROM CL_tblAccountList a
     WHERE (a.AccountID LIKE '6%' OR a.AccountID LIKE '8%') AND a.IsLocked = 0 ORDER BY a.AccountID;
END //

-- A new cost plan's lines: one for each expense account, with no amount yet.
CREATE PROCEDURE BM_spCostDetail_Get()
BEGIN
    SELECT a.AccountID AS AcctID, a.AccountName1 AS AcctName, '' AS ProjID, '' AS JobID, '' AS CostID, 0.00 AS BudgetAmt, '' AS Remark
      FROM CL_tblAccountList a WHERE (a.AccountID LIKE '6%' OR a.AccountID LIKE '8%') AND a.IsLocked = 0 ORDER BY a.AccountID;
END //

-- A new cash plan's lines: one for each open receipt/payment type that is an income or a cost (iPRType 1 receipt, 2 payment).
CREATE PROCEDURE BM_spCashDetail_Get()
BEGIN
    SELECT p.PRTypeID, p.PRTypeName1, p.iPRType, CASE p.iPRType WHEN 1 THEN N'Thu nhập' ELSE N'Chi phí' END AS iPRTypeText,
           0.00 AS BudgetAmt, '' AS Remark
      FROM CL_tblPRTypeList p WHERE p.IsLocked = 0 AND p.iPRType BETWEEN 1 AND 2 ORDER BY p.PRTypeID;
END //

-- A new plan's lines for the apply-to code: items (IT, ID), item groups (IG), objects (OS, OJ) or object groups (OG).
CREATE PROCEDURE BM_spSalesDetail_Get(IN ApplyID VARCHAR(10))
BEGIN
    SELECT x.DetailID, x.DetailName, x.UMID AS UMID1, x.UMID AS UMID2, 0.0000 AS BudgetQty1, 0.0000 AS BudgetQty2, 0.00 AS BudgetAmt, '' AS Remark
      FROM (SELECT i.ItemID AS DetailID, i.ItemName1 AS DetailName, i.UMID FROM CL_tblItemList i WHERE ApplyID IN ('IT', 'ID') AND i.IsLocked = 0
            UNION ALL SELECT g.ItemGrpID, g.ItemGrpName1, g.UMID FROM CL_tblItemGrp g WHERE ApplyID = 'IG'
            UNION ALL SELECT o.ObjectID, o.ObjectName1, '' FROM CL_tblObjectList o WHERE ApplyID IN ('OS', 'OJ') AND o.IsLocked = 0
            UNION ALL SELECT og.ObjGrpID, og.ObjGrpName1, '' FROM CL_tblObjectGrp og WHERE ApplyID = 'OG') x
     ORDER BY x.DetailID;
END //

CREATE PROCEDURE BM_spPurchaseDetail_Get(IN ApplyID VARCHAR(10))
BEGIN
    SELECT x.DetailID, x.DetailName, x.UMID, 0.0000 AS BudgetQty, 0.00 AS BudgetAmt, '' AS Remark
      FROM (SELECT i.ItemID AS DetailID, i.ItemName1 AS DetailName, i.UMID FROM CL_tblItemList i WHERE ApplyID IN ('IT', 'ID') AND i.IsLocked = 0
            UNION ALL SELECT g.ItemGrpID, g.ItemGrpName1, g.UMID FROM CL_tblItemGrp g WHERE ApplyID = 'IG') x
     ORDER BY x.DetailID;
END //

DELIMITER ;

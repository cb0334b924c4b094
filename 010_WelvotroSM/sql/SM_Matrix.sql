-- Discount policies (SDM, SM_frmMatrixDis), commission policies (SPC, SM_frmMatrixCom) and the selling costs worked out from them
-- (SRC, SM_frmResultCom). Lines a save stages carry its SessionID and an empty MRowID until the header save takes them.

CREATE TABLE SM_tblMatrixDis (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    MatrixID    VARCHAR(50)      NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    ApplyID     VARCHAR(10)      NOT NULL DEFAULT 'M01',
    CalcID      VARCHAR(10)      NOT NULL DEFAULT 'C01',
    Date1       DATE             NULL,
    Date2       DATE             NULL,
    Memo1       VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)     NOT NULL DEFAULT '',
    iDec        TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE SM_tblMatrixDisItem (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(25)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(25)   NOT NULL DEFAULT '',
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    UnitDis1  DECIMAL(18,4) NOT NULL DEFAULT 0,
    UnitDis2  DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmt   DECIMAL(18,4) NOT NULL DEFAULT 0,
    PerDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE SM_tblMatrixDisObj (
    RowID     INT         NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20) NOT NULL DEFAULT '',
    SessionID VARCHAR(20) NOT NULL DEFAULT '',
    ObjectID  VARCHAR(50) NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE SM_tblMatrixCom (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    MatrixID    VARCHAR(50)      NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    ApplyID     VARCHAR(10)      NOT NULL DEFAULT '',
    CalcID      VARCHAR(10)      NOT NULL DEFAULT '',
    Date1       DATE             NULL,
    Date2       DATE             NULL,
    Memo1       VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)     NOT NULL DEFAULT '',
    iBaseAmt    TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iDec        TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- A receiver's commission (SaleCom, a percent) on the sales to a customer group or customer of an item group or item (a blank one
-- fits any), once those sales reach SaleValue.
CREATE TABLE SM_tblMatrixComItem (
    RowID      INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID     VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID  VARCHAR(20)   NOT NULL DEFAULT '',
    ReceiverID VARCHAR(50)   NOT NULL DEFAULT '',
    ObjGrpID   VARCHAR(50)   NOT NULL DEFAULT '',
    ObjectID   VARCHAR(50)   NOT NULL DEFAULT '',
    ItemGrpID  VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID     VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID    VARCHAR(25)   NOT NULL DEFAULT '',
    SizeID     VARCHAR(25)   NOT NULL DEFAULT '',
    SaleValue  DECIMAL(18,4) NOT NULL DEFAULT 0,
    SaleCom    DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE SM_tblResultCom (
    MRowID       VARCHAR(20)      NOT NULL PRIMARY KEY,
    DocumentID   VARCHAR(50)      NOT NULL DEFAULT '',
    DocumentDate DATETIME         NULL,
    Memo1        VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2        VARCHAR(250)     NOT NULL DEFAULT '',
    MComID       VARCHAR(20)      NOT NULL DEFAULT '',
    BranchID     VARCHAR(10)      NOT NULL DEFAULT '',
    Date1        DATE             NULL,
    Date2        DATE             NULL,
    DebtAcctID   VARCHAR(50)      NOT NULL DEFAULT '',
    ExpAcctID    VARCHAR(50)      NOT NULL DEFAULT '',
    ProjID       VARCHAR(50)      NOT NULL DEFAULT '',
    JobID        VARCHAR(50)      NOT NULL DEFAULT '',
    CostID       VARCHAR(50)      NOT NULL DEFAULT '',
    IsNonePost   BOOLEAN          NOT NULL DEFAULT 0,
    iData        TINYINT UNSIGNED NOT NULL DEFAULT 1,
    iApp         TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed      TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID    VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate  DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE SM_tblResultComDetail (
    RowID      INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID     VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID  VARCHAR(20)   NOT NULL DEFAULT '',
    ReceiverID VARCHAR(50)   NOT NULL DEFAULT '',
    SIMRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID     VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID    VARCHAR(25)   NOT NULL DEFAULT '',
    SizeID     VARCHAR(25)   NOT NULL DEFAULT '',
    SaleQty    DECIMAL(18,4) NOT NULL DEFAULT 0,
    SaleAmt    DECIMAL(18,4) NOT NULL DEFAULT 0,
    SaleCom    DECIMAL(18,4) NOT NULL DEFAULT 0,
    ComAmt     DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (MRowID), KEY (SessionID)
);

DELIMITER //

-- The lists (alias Q; the selling costs' G), with the policy's name for the cost screen's combo (SMcmbMatrixCom).
CREATE PROCEDURE SM_spMatrixDis_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @SM_sql = CONCAT('SELECT Q.* FROM (SELECT p.* FROM SM_tblMatrixDis p) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.Date1 DESC, Q.MatrixID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
END //

CREATE PROCEDURE SM_spMatrixCom_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @SM_sql = CONCAT('SELECT Q.* FROM (SELECT p.* FROM SM_tblMatrixCom p) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.Date1 DESC, Q.MatrixID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
END //

CREATE PROCEDURE SM_spResultCom_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @SM_sql = CONCAT('SELECT G.* FROM (SELECT r.*, DATE_FORMAT(r.DocumentDate, ''%Y/%m'') AS PeriodID, IFNULL(m.MatrixID, '''') AS MatrixID, ',
        '(SELECT IFNULL(SUM(d.ComAmt), 0) FROM SM_tblResultComDetail d WHERE d.MRowID = r.MRowID) AS ComAmt ',
        'FROM SM_tblResultCom r LEFT JOIN SM_tblMatrixCom m ON m.MRowID = r.MComID) G ', IFNULL(`Where`, ''), ' ORDER BY G.DocumentDate, G.DocumentID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
END //

CREATE PROCEDURE SM_spMatrixDis_Save(IN MRowID VARCHAR(20), IN MatrixID VARCHAR(50), IN BranchID VARCHAR(10), IN ApplyID VARCHAR(10),
    IN CalcID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN iDec TINYINT, IN iApp TINYINT,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM SM_tblMatrixDis p WHERE p.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO SM_tblMatrixDis (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE SM_tblMatrixDis p
       SET p.MatrixID = IFNULL(MatrixID, ''), p.BranchID = IFNULL(BranchID, ''), p.ApplyID = IFNULL(ApplyID, 'M01'),
           p.CalcID = IFNULL(CalcID, 'C01'), p.Date1 = Date1, p.Date2 = Date2, p.Memo1 = IFNULL(Memo1, ''), p.Memo2 = IFNULL(Memo2, ''),
           p.iDec = IFNULL(iDec, 0), p.iApp = IFNULL(iApp, 3)
     WHERE p.MRowID = vID;
    DELETE i FROM SM_tblMatrixDisItem i WHERE i.MRowID = vID;
    UPDATE SM_tblMatrixDisItem i SET i.MRowID = vID, i.SessionID = '' WHERE i.SessionID = SessionID AND i.MRowID = '';
    DELETE o FROM SM_tblMatrixDisObj o WHERE o.MRowID = vID;
    UPDATE SM_tblMatrixDisObj o SET o.MRowID = vID, o.SessionID = '' WHERE o.SessionID = SessionID AND o.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE SM_spMatrixCom_Save(IN MRowID VARCHAR(20), IN MatrixID VARCHAR(50), IN BranchID VARCHAR(10), IN ApplyID VARCHAR(10),
    IN CalcID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN iBaseAmt TINYINT, IN iDec TINYINT,
    IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM SM_tblMatrixCom p WHERE p.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO SM_tblMatrixCom (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE SM_tblMatrixCom p
       SET p.MatrixID = IFNULL(MatrixID, ''), p.BranchID = IFNULL(BranchID, ''), p.ApplyID = IFNULL(ApplyID, ''),
           p.CalcID = IFNULL(CalcID, ''), p.Date1 = Date1, p.Date2 = Date2, p.Memo1 = IFNULL(Memo1, ''), p.Memo2 = IFNULL(Memo2, ''),
           p.iBaseAmt = IFNULL(iBaseAmt, 0), p.iDec = IFNULL(iDec, 0), p.iApp = IFNULL(iApp, 3)
     WHERE p.MRowID = vID;
    DELETE i FROM SM_tblMatrixComItem i WHERE i.MRowID = vID;
    UPDATE SM_tblMatrixComItem i SET i.MRowID = vID, i.SessionID = '' WHERE i.SessionID = SessionID AND i.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

-- A new voucher with an empty number takes the next SRC number of its month.
CREATE PROCEDURE SM_spResultCom_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATETIME, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN MComID VARCHAR(20), IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DebtAcctID VARCHAR(50),
    IN ExpAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN IsNonePost BOOLEAN, IN iData TINYINT,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM SM_tblResultCom r WHERE r.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO SM_tblResultCom (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE SM_tblResultCom r
       SET r.DocumentID = IFNULL(DocumentID, ''), r.DocumentDate = DocumentDate, r.Memo1 = IFNULL(Memo1, ''), r.Memo2 = IFNULL(Memo2, ''),
           r.MComID = IFNULL(MComID, ''), r.BranchID = IFNULL(BranchID, ''), r.Date1 = Date1, r.Date2 = Date2,
           r.DebtAcctID = IFNULL(DebtAcctID, ''), r.ExpAcctID = IFNULL(ExpAcctID, ''), r.ProjID = IFNULL(ProjID, ''),
           r.JobID = IFNULL(JobID, ''), r.CostID = IFNULL(CostID, ''), r.IsNonePost = IFNULL(IsNonePost, 0), r.iData = IFNULL(iData, 1)
     WHERE r.MRowID = vID;
    DELETE d FROM SM_tblResultComDetail d WHERE d.MRowID = vID;
    UPDATE SM_tblResultComDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE SM_spMatrixDis_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM SM_tblMatrixDisItem i WHERE i.MRowID = MRowID;
    DELETE o FROM SM_tblMatrixDisObj o WHERE o.MRowID = MRowID;
    DELETE p FROM SM_tblMatrixDis p WHERE p.MRowID = MRowID;
END //

CREATE PROCEDURE SM_spMatrixCom_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM SM_tblMatrixComItem i WHERE i.MRowID = MRowID;
    DELETE p FROM SM_tblMatrixCom p WHERE p.MRowID = MRowID;
END //

CREATE PROCEDURE SM_spResultCom_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE d FROM SM_tblResultComDetail d WHERE d.MRowID = MRowID;
    DELETE r FROM SM_tblResultCom r WHERE r.MRowID = MRowID;
END //

-- Another voucher than MRowID already costs the policy MComID over dates that meet Date1..Date2.
CREATE PROCEDURE SM_spResultCom_Chk(IN MRowID VARCHAR(20), IN MComID VARCHAR(20), IN Date1 DATE, IN Date2 DATE)
BEGIN
    SELECT r.MRowID, r.DocumentID FROM SM_tblResultCom r
     WHERE r.MComID = MComID AND r.MRowID <> IFNULL(MRowID, '') AND r.Date1 <= Date2 AND r.Date2 >= Date1;
END //

CREATE PROCEDURE SM_spMatrixDisItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.iItem, 0) AS iItem, i.ColorID, i.SizeID,
           IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, i.QtyUM1, i.QtyUM2, i.UnitDis1, i.UnitDis2, i.BaseAmt, i.PerDis
      FROM SM_tblMatrixDisItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE IF(IFNULL(IsTemp, 0), i.SessionID = MRowID AND i.MRowID = '', i.MRowID = MRowID AND i.MRowID <> '')
     ORDER BY i.RowID;
END //

CREATE PROCEDURE SM_spMatrixDisObj_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT o.RowID, o.ObjectID, IFNULL(c.ObjectName1, '') AS ObjectName1
      FROM SM_tblMatrixDisObj o LEFT JOIN CL_tblObjectList c ON c.ObjectID = o.ObjectID
     WHERE IF(IFNULL(IsTemp, 0), o.SessionID = MRowID AND o.MRowID = '', o.MRowID = MRowID AND o.MRowID <> '')
     ORDER BY o.RowID;
END //

CREATE PROCEDURE SM_spMatrixComItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.ReceiverID, IFNULL(r.ObjectName1, '') AS ReceiverName1, i.ObjGrpID, i.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           i.ItemGrpID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, i.SaleValue, i.SaleCom
      FROM SM_tblMatrixComItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = i.ObjectID LEFT JOIN CL_tblObjectList r ON r.ObjectID = i.ReceiverID
     WHERE IF(IFNULL(IsTemp, 0), i.SessionID = MRowID AND i.MRowID = '', i.MRowID = MRowID AND i.MRowID <> '')
     ORDER BY i.RowID;
END //

CREATE PROCEDURE SM_spResultComDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.ReceiverID, IFNULL(r.ObjectName1, '') AS ReceiverName1, d.SIMRowID, IFNULL(e.DocumentID, '') AS DocumentID,
           e.DocumentDate, d.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, d.ColorID, d.SizeID, d.SaleQty, d.SaleAmt, d.SaleCom, d.ComAmt
      FROM SM_tblResultComDetail d LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
      LEFT JOIN CL_tblObjectList r ON r.ObjectID = d.ReceiverID LEFT JOIN GA_tblEntry e ON e.MRowID = d.SIMRowID
     WHERE IF(IFNULL(IsTemp, 0), d.SessionID = MRowID AND d.MRowID = '', d.MRowID = MRowID AND d.MRowID <> '')
     ORDER BY d.RowID;
END //

CREATE PROCEDURE SM_spMatrixDisItem_Save(IN SessionID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(25), IN SizeID VARCHAR(25),
    IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN UnitDis1 DECIMAL(18,4), IN UnitDis2 DECIMAL(18,4), IN BaseAmt DECIMAL(18,4),
    IN PerDis DECIMAL(18,4))
BEGIN
    IF IFNULL(ItemID, '') <> '' THEN
        INSERT INTO SM_tblMatrixDisItem (SessionID, ItemID, ColorID, SizeID, QtyUM1, QtyUM2, UnitDis1, UnitDis2, BaseAmt, PerDis)
        VALUES (SessionID, ItemID, IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(UnitDis1, 0),
                IFNULL(UnitDis2, 0), IFNULL(BaseAmt, 0), IFNULL(PerDis, 0));
    END IF;
END //

CREATE PROCEDURE SM_spMatrixDisObj_Save(IN SessionID VARCHAR(20), IN ObjectID VARCHAR(50))
BEGIN
    IF IFNULL(ObjectID, '') <> '' THEN
        INSERT INTO SM_tblMatrixDisObj (SessionID, ObjectID) VALUES (SessionID, ObjectID);
    END IF;
END //

-- A line needs a receiver; the screen's blank entry row has none.
CREATE PROCEDURE SM_spMatrixComItem_Save(IN SessionID VARCHAR(20), IN ReceiverID VARCHAR(50), IN ObjGrpID VARCHAR(50), IN ObjectID VARCHAR(50),
    IN ItemGrpID VARCHAR(50), IN ItemID VARCHAR(50), IN ColorID VARCHAR(25), IN SizeID VARCHAR(25), IN SaleValue DECIMAL(18,4),
    IN SaleCom DECIMAL(18,4))
BEGIN
    IF IFNULL(ReceiverID, '') <> '' THEN
        INSERT INTO SM_tblMatrixComItem (SessionID, ReceiverID, ObjGrpID, ObjectID, ItemGrpID, ItemID, ColorID, SizeID, SaleValue, SaleCom)
        VALUES (SessionID, ReceiverID, IFNULL(ObjGrpID, ''), IFNULL(ObjectID, ''), IFNULL(ItemGrpID, ''), IFNULL(ItemID, ''),
                IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(SaleValue, 0), IFNULL(SaleCom, 0));
    END IF;
END //

CREATE PROCEDURE SM_spResultComDetail_Save(IN SessionID VARCHAR(20), IN ReceiverID VARCHAR(50), IN SIMRowID VARCHAR(20), IN ItemID VARCHAR(50),
    IN ColorID VARCHAR(25), IN SizeID VARCHAR(25), IN SaleQty DECIMAL(18,4), IN SaleAmt DECIMAL(18,4), IN SaleCom DECIMAL(18,4),
    IN ComAmt DECIMAL(18,4))
BEGIN
    IF IFNULL(ReceiverID, '') <> '' THEN
        INSERT INTO SM_tblResultComDetail (SessionID, ReceiverID, SIMRowID, ItemID, ColorID, SizeID, SaleQty, SaleAmt, SaleCom, ComAmt)
        VALUES (SessionID, ReceiverID, IFNULL(SIMRowID, ''), IFNULL(ItemID, ''), IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(SaleQty, 0),
                IFNULL(SaleAmt, 0), IFNULL(SaleCom, 0), IFNULL(ComAmt, 0));
    END IF;
END //

-- The commissions of policy MComID on the branch's delivery notes (SI) dated Date1..Date2: each note line (amount before VAT) goes
-- to every receiver whose policy line fits its customer (group) and item (group, colour, size; a blank one fits any), once the sales
-- under that policy line reach its SaleValue; the commission is SaleCom percent of the amount, rounded to the policy's iDec.
CREATE PROCEDURE SM_spResultComDetail_Calc(IN BranchID VARCHAR(10), IN MComID VARCHAR(20), IN Date1 DATE, IN Date2 DATE)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS SM_tmpComCalc;
    CREATE TEMPORARY TABLE SM_tmpComCalc AS
    SELECT m.RowID AS MatrixRowID, m.ReceiverID, e.MRowID AS SIMRowID, e.DocumentID, e.DocumentDate, d.ItemID, d.ColorID, d.SizeID,
           d.QtyUM AS SaleQty, d.BaseAmt AS SaleAmt, m.SaleCom, m.SaleValue, p.iDec
      FROM SM_tblMatrixCom p JOIN SM_tblMatrixComItem m ON m.MRowID = p.MRowID
      JOIN GA_tblEntry e ON e.TransID = 'SI' AND e.BranchID = IFNULL(BranchID, e.BranchID) AND DATE(e.DocumentDate) BETWEEN Date1 AND Date2
      JOIN SM_tblDeliveryItem d ON d.MRowID = e.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
     WHERE p.MRowID = MComID AND m.ObjectID IN ('', e.ObjectID) AND m.ObjGrpID IN ('', IFNULL(o.ObjGrpID, ''))
       AND m.ItemID IN ('', d.ItemID) AND m.ItemGrpID IN ('', IFNULL(c.ItemGrpID, '')) AND m.ColorID IN ('', d.ColorID)
       AND m.SizeID IN ('', d.SizeID);
    SELECT t.ReceiverID, IFNULL(r.ObjectName1, '') AS ReceiverName1, t.SIMRowID, t.DocumentID, t.DocumentDate, t.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, t.ColorID, t.SizeID, t.SaleQty, t.SaleAmt, t.SaleCom,
           ROUND(t.SaleAmt * t.SaleCom / 100, t.iDec) AS ComAmt
      FROM SM_tmpComCalc t LEFT JOIN CL_tblObjectList r ON r.ObjectID = t.ReceiverID LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID
     WHERE t.SaleValue <= (SELECT SUM(s.SaleAmt) FROM SM_tmpComCalc s WHERE s.MatrixRowID = t.MatrixRowID)
     ORDER BY t.ReceiverID, t.DocumentDate, t.DocumentID;
    DROP TEMPORARY TABLE SM_tmpComCalc;
END //

CREATE PROCEDURE SM_spMatrixDisItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @SM_sql = CONCAT('SELECT s.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(c.iItem, 0) AS iItem, s.ColorID, s.SizeID, ',
        'IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2, s.QtyUM1, s.QtyUM2, s.UnitDis1, s.UnitDis2, s.BaseAmt, s.PerDis FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_SM_tmpMatrixDisItem'), '`', '``'), '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
END //

CREATE PROCEDURE SM_spMatrixDisObj_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @SM_sql = CONCAT('SELECT s.ObjectID, IFNULL(c.ObjectName1, '''') AS ObjectName1 FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_SM_tmpMatrixDisObj'), '`', '``'), '` s LEFT JOIN CL_tblObjectList c ON c.ObjectID = s.ObjectID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
END //

CREATE PROCEDURE SM_spMatrixComItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @SM_sql = CONCAT('SELECT s.ReceiverID, IFNULL(r.ObjectName1, '''') AS ReceiverName1, s.ObjGrpID, s.ObjectID, ',
        'IFNULL(o.ObjectName1, '''') AS ObjectName1, s.ItemGrpID, s.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, s.ColorID, s.SizeID, ',
        's.SaleValue, s.SaleCom FROM `', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_SM_tmpMatrixComItem'), '`', '``'), '` s ',
        'LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID LEFT JOIN CL_tblObjectList o ON o.ObjectID = s.ObjectID ',
        'LEFT JOIN CL_tblObjectList r ON r.ObjectID = s.ReceiverID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
END //

-- The discount picker of the order and the note (SM_frmMatrixDisGet): the item lines (C01, C02: SDM12) and the order-value lines
-- (C03: SDM03) of the approved, open policies of the branch (or of every branch) in force on SMDate that list the customer or
-- list none; Selected is the picker's tick (a Boolean: the screens read it under Not). Get1 first writes into the lines staged under SessionID (the quotation's, order's or
-- note's by TransID) the discount of the policy line of their item (colour, size blank or the line's) whose quantities they reach
-- (the most specific, largest quantity first): C01 its unit discounts times the line's quantities, C02 its percent of the line's
-- amount; the screen reloads them. Get2 gives each order-value line that the staged lines' amount reaches its discount (BaseAmtDis).
CREATE FUNCTION SM_fnMatrixDis(vDate DATE, vBranchID VARCHAR(10), vObjectID VARCHAR(50), vItemID VARCHAR(50), vColorID VARCHAR(25),
    vSizeID VARCHAR(25), vQty1 DECIMAL(18,4), vQty2 DECIMAL(18,4), vAmt DECIMAL(18,4)) RETURNS DECIMAL(18,4)
READS SQL DATA
BEGIN
    RETURN (SELECT ROUND(vQty1 * i.UnitDis1 + vQty2 * i.UnitDis2 + vAmt * i.PerDis / 100, 0)
      FROM SM_tblMatrixDis p JOIN SM_tblMatrixDisItem i ON i.MRowID = p.MRowID
     WHERE p.CalcID IN ('C01', 'C02') AND p.iApp >= 3 AND p.iClosed = 0 AND vDate BETWEEN p.Date1 AND p.Date2
       AND p.BranchID IN ('', IFNULL(vBranchID, '')) AND (EXISTS (SELECT 1 FROM SM_tblMatrixDisObj o WHERE o.MRowID = p.MRowID AND o.ObjectID = vObjectID)
        OR NOT EXISTS (SELECT 1 FROM SM_tblMatrixDisObj o WHERE o.MRowID = p.MRowID))
       AND i.ItemID = vItemID AND i.ColorID IN ('', vColorID) AND i.SizeID IN ('', vSizeID) AND i.QtyUM1 <= vQty1 AND i.QtyUM2 <= vQty2
     ORDER BY (i.ColorID <> '') + (i.SizeID <> '') DESC, i.QtyUM1 DESC, i.QtyUM2 DESC, p.Date1 DESC LIMIT 1);
END //

CREATE PROCEDURE SM_spMatrixDis_Get1(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN BranchID VARCHAR(10), IN ObjectID VARCHAR(50),
    IN SMDate DATE)
BEGIN
    UPDATE SM_tblQuoteTmp t SET t.BaseAmtDis = IFNULL(SM_fnMatrixDis(SMDate, BranchID, ObjectID, t.ItemID, t.ColorID, t.SizeID, t.QtyUM1,
        t.QtyUM2, t.BaseAmt), t.BaseAmtDis) WHERE TransID = 'SQ' AND t.SessionID = SessionID;
    UPDATE SM_tblOrderTmp t SET t.BaseAmtDis = IFNULL(SM_fnMatrixDis(SMDate, BranchID, ObjectID, t.ItemID, t.ColorID, t.SizeID, t.QtyUM1,
        t.QtyUM2, t.BaseAmt), t.BaseAmtDis) WHERE TransID = 'SO' AND t.SessionID = SessionID;
    UPDATE SM_tblDeliveryTmp t SET t.BaseAmtDis = IFNULL(SM_fnMatrixDis(SMDate, BranchID, ObjectID, t.ItemID, t.ColorID, t.SizeID, t.QtyUM1,
        t.QtyUM2, t.BaseAmt), t.BaseAmtDis) WHERE TransID NOT IN ('SQ', 'SO') AND t.SessionID = SessionID;
    SELECT CZ_fnUnselected() AS Selected, p.MatrixID, p.CalcID, p.Memo1, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID,
           i.QtyUM1, i.QtyUM2, i.UnitDis1, i.UnitDis2, i.PerDis
      FROM SM_tblMatrixDis p JOIN SM_tblMatrixDisItem i ON i.MRowID = p.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE p.CalcID IN ('C01', 'C02') AND p.iApp >= 3 AND p.iClosed = 0 AND SMDate BETWEEN p.Date1 AND p.Date2
       AND p.BranchID IN ('', IFNULL(BranchID, '')) AND (EXISTS (SELECT 1 FROM SM_tblMatrixDisObj o WHERE o.MRowID = p.MRowID AND o.ObjectID = ObjectID)
        OR NOT EXISTS (SELECT 1 FROM SM_tblMatrixDisObj o WHERE o.MRowID = p.MRowID))
     ORDER BY p.MatrixID, i.RowID;
END //

CREATE PROCEDURE SM_spMatrixDis_Get2(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN BranchID VARCHAR(10), IN ObjectID VARCHAR(50),
    IN SMDate DATE)
BEGIN
    DECLARE vAmt DECIMAL(18,4) DEFAULT IFNULL(CASE TransID
        WHEN 'SQ' THEN (SELECT SUM(t.BaseAmt) FROM SM_tblQuoteTmp t WHERE t.SessionID = SessionID AND t.Label <> 'C03')
        WHEN 'SO' THEN (SELECT SUM(t.BaseAmt) FROM SM_tblOrderTmp t WHERE t.SessionID = SessionID AND t.Label <> 'C03')
        ELSE (SELECT SUM(t.BaseAmt) FROM SM_tblDeliveryTmp t WHERE t.SessionID = SessionID AND t.Label <> 'C03') END, 0);
    SELECT CZ_fnUnselected() AS Selected, p.MatrixID, p.CalcID, p.Memo1, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.BaseAmt, i.PerDis,
           ROUND(vAmt * i.PerDis / 100, 0) AS BaseAmtDis
      FROM SM_tblMatrixDis p JOIN SM_tblMatrixDisItem i ON i.MRowID = p.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE p.CalcID = 'C03' AND i.BaseAmt <= vAmt AND p.iApp >= 3 AND p.iClosed = 0 AND SMDate BETWEEN p.Date1 AND p.Date2
       AND p.BranchID IN ('', IFNULL(BranchID, '')) AND (EXISTS (SELECT 1 FROM SM_tblMatrixDisObj o WHERE o.MRowID = p.MRowID AND o.ObjectID = ObjectID)
        OR NOT EXISTS (SELECT 1 FROM SM_tblMatrixDisObj o WHERE o.MRowID = p.MRowID))
     ORDER BY p.MatrixID, i.RowID;
END //

DELIMITER ;

-- The wage prices of each production line (YP_clsWagePrice, YP_frmWagePrice; menu YP?P): a sheet per date, its lines the
-- prices of a model, line, machine, kind of work, series, item and step, and the workers it is kept for. The lines come
-- through the tmp tables under the save's SessionID, then replace the sheet's lines.

CREATE TABLE YP_tblWagePrice (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    TransID     VARCHAR(10)  NOT NULL DEFAULT '',
    ApplyDate   DATE         NOT NULL,
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (TransID, ApplyDate)
);

CREATE TABLE YP_tblWagePriceItem (
    RowID      VARCHAR(40)   NOT NULL PRIMARY KEY,
    MRowID     VARCHAR(20)   NOT NULL,
    ModelID    VARCHAR(25)   NOT NULL DEFAULT '',
    ProdLineID VARCHAR(10)   NOT NULL DEFAULT '',
    MachineID  VARCHAR(25)   NOT NULL DEFAULT '',
    MacEmp     DECIMAL(18,2) NOT NULL DEFAULT 0,
    KindID     VARCHAR(10)   NOT NULL DEFAULT '',
    SeriesID   VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID     VARCHAR(50)   NOT NULL DEFAULT '',
    StepID     VARCHAR(50)   NOT NULL DEFAULT '',
    UMID       VARCHAR(20)   NOT NULL DEFAULT '',
    ShiftAvg   DECIMAL(18,4) NOT NULL DEFAULT 0,
    PriceStd   DECIMAL(18,4) NOT NULL DEFAULT 0,
    PriceRate  DECIMAL(18,4) NOT NULL DEFAULT 0,
    PriceOver  DECIMAL(18,4) NOT NULL DEFAULT 0,
    PriceDff   DECIMAL(18,4) NOT NULL DEFAULT 0,
    Price11    DECIMAL(18,4) NOT NULL DEFAULT 0,
    Price12    DECIMAL(18,4) NOT NULL DEFAULT 0,
    Price21    DECIMAL(18,4) NOT NULL DEFAULT 0,
    Price22    DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (MRowID)
);
CREATE TABLE YP_tmpWagePriceItem LIKE YP_tblWagePriceItem;
ALTER TABLE YP_tmpWagePriceItem DROP PRIMARY KEY, ADD SessionID VARCHAR(20) NOT NULL FIRST, ADD KEY (SessionID);

CREATE TABLE YP_tblWagePriceEmp (
    RowID    VARCHAR(40) NOT NULL PRIMARY KEY,
    MRowID   VARCHAR(20) NOT NULL,
    DepartID VARCHAR(20) NOT NULL DEFAULT '',
    EmpRowID VARCHAR(20) NOT NULL DEFAULT '',
    KEY (MRowID)
);
CREATE TABLE YP_tmpWagePriceEmp LIKE YP_tblWagePriceEmp;
ALTER TABLE YP_tmpWagePriceEmp DROP PRIMARY KEY, ADD SessionID VARCHAR(20) NOT NULL FIRST, ADD KEY (SessionID);

DELIMITER //

CREATE PROCEDURE YP_spWagePrice_Find(IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @YP_trans = IFNULL(TransID, '');
    SET @YP_sql = CONCAT('SELECT * FROM (SELECT W.MRowID, W.TransID, W.ApplyDate, W.Memo1, W.Memo2, W.CreatorID, W.CreatedDate ',
        'FROM YP_tblWagePrice W WHERE W.TransID = ?) X ', CL_fnWhere(`Where`), ' ORDER BY ApplyDate DESC');
    PREPARE YP_stmt FROM @YP_sql; EXECUTE YP_stmt USING @YP_trans; DEALLOCATE PREPARE YP_stmt;
END //

CREATE PROCEDURE YP_spWagePriceItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.MRowID, d.ModelID, IFNULL(m.ModelName1, '') AS ModelName1, d.ProdLineID, IFNULL(p.ProdLineName1, '') AS ProdLineName1,
           d.MachineID, IFNULL(c.MachineName1, '') AS MachineName1, d.MacEmp, d.KindID, d.SeriesID, IFNULL(r.SeriesName1, '') AS SeriesName1, d.ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, d.StepID, IFNULL(s.StepName1, '') AS StepName1, d.UMID, d.ShiftAvg, d.PriceStd,
           d.PriceRate, d.PriceOver, d.PriceDff, d.Price11, d.Price12, d.Price21, d.Price22
      FROM (SELECT t.RowID, t.MRowID, t.ModelID, t.ProdLineID, t.MachineID, t.MacEmp, t.KindID, t.SeriesID, t.ItemID, t.StepID, t.UMID,
                   t.ShiftAvg, t.PriceStd, t.PriceRate, t.PriceOver, t.PriceDff, t.Price11, t.Price12, t.Price21, t.Price22
              FROM YP_tblWagePriceItem t WHERE IFNULL(IsTemp, 0) = 0 AND t.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.MRowID, t.ModelID, t.ProdLineID, t.MachineID, t.MacEmp, t.KindID, t.SeriesID, t.ItemID, t.StepID, t.UMID,
                   t.ShiftAvg, t.PriceStd, t.PriceRate, t.PriceOver, t.PriceDff, t.Price11, t.Price12, t.Price21, t.Price22
              FROM YP_tmpWagePriceItem t WHERE IFNULL(IsTemp, 0) = 1 AND t.SessionID = MRowID) d
      LEFT JOIN EM_tblModel m ON m.ModelID = d.ModelID
      LEFT JOIN EM_tblProdLine p ON p.ProdLineID = d.ProdLineID
      LEFT JOIN EM_tblMachine c ON c.MachineID = d.MachineID
      LEFT JOIN CL_tblItemSeries r ON r.SeriesID = d.SeriesID
      LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
      LEFT JOIN CL_tblPMStep s ON s.StepID = d.StepID
     ORDER BY d.ModelID, d.ProdLineID, d.MachineID, d.ItemID, d.StepID;
END //

CREATE PROCEDURE YP_spWagePriceEmp_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.MRowID, d.DepartID, IFNULL(o.ObjectName1, '') AS ObjectName1, d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName
      FROM (SELECT t.RowID, t.MRowID, t.DepartID, t.EmpRowID FROM YP_tblWagePriceEmp t WHERE IFNULL(IsTemp, 0) = 0 AND t.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.MRowID, t.DepartID, t.EmpRowID FROM YP_tmpWagePriceEmp t WHERE IFNULL(IsTemp, 0) = 1 AND t.SessionID = MRowID) d
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.DepartID
     ORDER BY e.EmpID;
END //

CREATE PROCEDURE YP_spWageZP1tmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN MacEmp DECIMAL(18,2), IN KindID VARCHAR(10), IN SeriesID VARCHAR(20), IN ItemID VARCHAR(50), IN StepID VARCHAR(50),
    IN UMID VARCHAR(20), IN ShiftAvg DECIMAL(18,4), IN PriceStd DECIMAL(18,4), IN PriceRate DECIMAL(18,4), IN PriceOver DECIMAL(18,4),
    IN PriceDff DECIMAL(18,4), IN Price11 DECIMAL(18,4), IN Price12 DECIMAL(18,4), IN Price21 DECIMAL(18,4), IN Price22 DECIMAL(18,4))
BEGIN
    INSERT INTO YP_tmpWagePriceItem (SessionID, RowID, MRowID, ModelID, ProdLineID, MachineID, MacEmp, KindID, SeriesID, ItemID, StepID, UMID,
           ShiftAvg, PriceStd, PriceRate, PriceOver, PriceDff, Price11, Price12, Price21, Price22)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), '', IFNULL(ModelID, ''), IFNULL(ProdLineID, ''),
            IFNULL(MachineID, ''), IFNULL(MacEmp, 0), IFNULL(KindID, ''), IFNULL(SeriesID, ''), IFNULL(ItemID, ''), IFNULL(StepID, ''),
            IFNULL(UMID, ''), IFNULL(ShiftAvg, 0), IFNULL(PriceStd, 0), IFNULL(PriceRate, 0), IFNULL(PriceOver, 0), IFNULL(PriceDff, 0),
            IFNULL(Price11, 0), IFNULL(Price12, 0), IFNULL(Price21, 0), IFNULL(Price22, 0));
END //

CREATE PROCEDURE YP_spWageZP2tmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN DepartID VARCHAR(20), IN EmpRowID VARCHAR(20))
BEGIN
    INSERT INTO YP_tmpWagePriceEmp (SessionID, RowID, MRowID, DepartID, EmpRowID)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), '', IFNULL(DepartID, ''), IFNULL(EmpRowID, ''));
END //

-- Saves the sheet (a new one when MRowID is empty) and puts the session's lines in place of its lines; a line with no
-- key and no price, or a worker row with no department and no worker, is a grid's blank last row and is left out. Returns MRowID, IsReturn.
CREATE PROCEDURE YP_spWagePrice_Save(IN MRowID VARCHAR(20), IN ApplyDate DATE, IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE id VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF id = '' THEN SET id = LEFT(CONCAT(DATE_FORMAT(NOW(), '%y%m%d%H%i%s'), UPPER(REPLACE(UUID(), '-', ''))), 20); END IF;
    IF EXISTS (SELECT 1 FROM YP_tblWagePrice w WHERE w.MRowID = id) THEN
        UPDATE YP_tblWagePrice w SET w.ApplyDate = ApplyDate, w.Memo1 = IFNULL(Memo1, ''), w.Memo2 = IFNULL(Memo2, '') WHERE w.MRowID = id;
    ELSE
        INSERT INTO YP_tblWagePrice (MRowID, TransID, ApplyDate, Memo1, Memo2, CreatorID)
        VALUES (id, LEFT(IFNULL(MenuID, ''), 3), IFNULL(ApplyDate, CURDATE()), IFNULL(Memo1, ''), IFNULL(Memo2, ''), IFNULL(CreatorID, ''));
    END IF;
    DELETE d FROM YP_tblWagePriceItem d WHERE d.MRowID = id;
    INSERT INTO YP_tblWagePriceItem (RowID, MRowID, ModelID, ProdLineID, MachineID, MacEmp, KindID, SeriesID, ItemID, StepID, UMID, ShiftAvg,
           PriceStd, PriceRate, PriceOver, PriceDff, Price11, Price12, Price21, Price22)
    SELECT IF(EXISTS (SELECT 1 FROM YP_tblWagePriceItem o WHERE o.RowID = t.RowID), REPLACE(UUID(), '-', ''), t.RowID), id, t.ModelID,
           t.ProdLineID, t.MachineID, t.MacEmp, t.KindID, t.SeriesID, t.ItemID, t.StepID, t.UMID, t.ShiftAvg, t.PriceStd, t.PriceRate,
           t.PriceOver, t.PriceDff, t.Price11, t.Price12, t.Price21, t.Price22
      FROM YP_tmpWagePriceItem t
     WHERE t.SessionID = SessionID AND NOT (CONCAT(t.ModelID, t.ProdLineID, t.MachineID, t.ItemID, t.StepID, t.SeriesID) = ''
           AND t.PriceStd = 0 AND t.PriceRate = 0 AND t.PriceOver = 0 AND t.PriceDff = 0);
    DELETE d FROM YP_tblWagePriceEmp d WHERE d.MRowID = id;
    INSERT INTO YP_tblWagePriceEmp (RowID, MRowID, DepartID, EmpRowID)
    SELECT IF(EXISTS (SELECT 1 FROM YP_tblWagePriceEmp o WHERE o.RowID = t.RowID), REPLACE(UUID(), '-', ''), t.RowID), id, t.DepartID, t.EmpRowID
      FROM YP_tmpWagePriceEmp t WHERE t.SessionID = SessionID AND (t.EmpRowID <> '' OR t.DepartID <> '');
    DELETE t FROM YP_tmpWagePriceItem t WHERE t.SessionID = SessionID;
    DELETE t FROM YP_tmpWagePriceEmp t WHERE t.SessionID = SessionID;
    SELECT id AS MRowID, 1 AS IsReturn;
END //

CREATE PROCEDURE YP_spWagePrice_Del(IN MRowID VARCHAR(20), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    DELETE d FROM YP_tblWagePriceItem d WHERE d.MRowID = MRowID;
    DELETE d FROM YP_tblWagePriceEmp d WHERE d.MRowID = MRowID;
    DELETE w FROM YP_tblWagePrice w WHERE w.MRowID = MRowID;
END //

DELIMITER ;

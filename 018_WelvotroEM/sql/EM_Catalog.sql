-- EM catalogs (EM_clsCategory/Model/Machine/ProdLine/Spot, EM_clsMachineRun, EM_slk*/EM_cmbModel): machine categories, models, machines, lines, locations, daily running hours.

CREATE TABLE EM_tblCategory (
    MacCateID    VARCHAR(10)  NOT NULL PRIMARY KEY,
    MacCateName1 VARCHAR(100) NOT NULL DEFAULT '',
    MacCateName2 VARCHAR(100) NOT NULL DEFAULT '',
    IsMaint      BOOLEAN      NOT NULL DEFAULT 0,
    IsTest       BOOLEAN      NOT NULL DEFAULT 0,
    IsCap        BOOLEAN      NOT NULL DEFAULT 0,
    IsLocked     BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID    VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate  DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE EM_tblModel (
    ModelID     VARCHAR(25)   NOT NULL PRIMARY KEY,
    ModelName1  VARCHAR(100)  NOT NULL DEFAULT '',
    ModelName2  VARCHAR(100)  NOT NULL DEFAULT '',
    MacCateID   VARCHAR(10)   NOT NULL DEFAULT '',
    ShiftEmp    DECIMAL(18,2) NOT NULL DEFAULT 0,
    ShiftHour   DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkShift   DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkDay     DECIMAL(18,2) NOT NULL DEFAULT 0,
    IsLocked    BOOLEAN       NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (MacCateID)
);

CREATE TABLE EM_tblProdLine (
    ProdLineID    VARCHAR(10)  NOT NULL PRIMARY KEY,
    ProdLineName1 VARCHAR(100) NOT NULL DEFAULT '',
    ProdLineName2 VARCHAR(100) NOT NULL DEFAULT '',
    IsLocked      BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID     VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate   DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE EM_tblSpot (
    SpotID      VARCHAR(10)  NOT NULL PRIMARY KEY,
    SpotName1   VARCHAR(100) NOT NULL DEFAULT '',
    SpotName2   VARCHAR(100) NOT NULL DEFAULT '',
    IsLocked    BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE EM_tblMachine (
    MachineID    VARCHAR(25)  NOT NULL PRIMARY KEY,
    MachineName1 VARCHAR(100) NOT NULL DEFAULT '',
    MachineName2 VARCHAR(100) NOT NULL DEFAULT '',
    ModelID      VARCHAR(25)  NOT NULL DEFAULT '',
    MacCateID    VARCHAR(10)  NOT NULL DEFAULT '',
    ProdLineID   VARCHAR(10)  NOT NULL DEFAULT '',
    DepartID     VARCHAR(20)  NOT NULL DEFAULT '',
    BranchID     VARCHAR(10)  NOT NULL DEFAULT '',
    SeriNo       VARCHAR(100) NOT NULL DEFAULT '',
    PeriodID1    VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID2    VARCHAR(10)  NOT NULL DEFAULT '',
    IsLocked     BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID    VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate  DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (ModelID),
    KEY (ProdLineID)
);

CREATE TABLE EM_tblMachineRun (
    MachineID   VARCHAR(25)   NOT NULL,
    WorkDate    DATE          NOT NULL,
    RunHour     DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark      VARCHAR(250)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    PRIMARY KEY (MachineID, WorkDate)
);

DELIMITER //

-- Adds the rows of the sheet that AP_ImportExcel saved as z<OutputName>_EM_tmp<X> (the columns it shares with EM_tbl<X>)
-- to EM_tbl<X>, keeping the rows already there; returns those rows.
CREATE PROCEDURE EM_spImport(IN TblName VARCHAR(64), IN KeyName VARCHAR(64), IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE tmp VARCHAR(200) DEFAULT CONCAT('z', IFNULL(OutputName, ''), '_', REPLACE(TblName, 'EM_tbl', 'EM_tmp'));
    DECLARE cols TEXT;
    SELECT GROUP_CONCAT(CONCAT('`', c.COLUMN_NAME, '`')) INTO cols
      FROM information_schema.COLUMNS c
     WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = tmp AND c.COLUMN_NAME NOT IN ('CreatorID', 'CreatedDate')
       AND EXISTS (SELECT 1 FROM information_schema.COLUMNS k
                    WHERE k.TABLE_SCHEMA = DATABASE() AND k.TABLE_NAME = TblName AND k.COLUMN_NAME = c.COLUMN_NAME);
    IF cols IS NULL THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Bảng Excel không có cột nào khớp với danh mục.';
    END IF;
    SET @EM_sql = CONCAT('INSERT IGNORE INTO ', TblName, ' (', cols, ', CreatorID) SELECT ', cols, ', ? FROM `', REPLACE(tmp, '`', '``'), '`');
    SET @EM_creator = IFNULL(CreatorID, '');
    PREPARE EM_stmt FROM @EM_sql;
    EXECUTE EM_stmt USING @EM_creator;
    DEALLOCATE PREPARE EM_stmt;
    SET @EM_sql = CONCAT('SELECT t.* FROM ', TblName, ' t WHERE t.`', KeyName, '` IN (SELECT s.`', KeyName, '` FROM `', REPLACE(tmp, '`', '``'),
                         '` s) ORDER BY t.`', KeyName, '`');
    PREPARE EM_stmt FROM @EM_sql;
    EXECUTE EM_stmt;
    DEALLOCATE PREPARE EM_stmt;
END //

-- Categories ------------------------------------------------------------------------------------------------
-- Each category with its machines' output a day (PlanDayMax) and the unit it is measured in (UMID): that of the category's standard
-- plan item, its first in MMC's category standards (MM_tblCapacityCate), as MM_fnMacDayMax and MM_spCapacity_Load take it.
CREATE PROCEDURE EM_spCategory_Find(IN `Where` TEXT)
BEGIN
    SET @EM_sql = CONCAT('SELECT Q.* FROM (SELECT t.MacCateID, t.MacCateName1, t.MacCateName2, t.IsMaint, t.IsTest, t.IsCap, t.IsLocked, ',
                         't.CreatorID, t.CreatedDate, (SELECT IFNULL(SUM(MM_fnMacDayMax(e.MachineID)), 0) FROM EM_tblMachine e LEFT JOIN EM_tblModel m ON m.ModelID = e.ModelID ',
                         'WHERE e.IsLocked = 0 AND COALESCE(NULLIF(e.MacCateID, ''''), m.MacCateID) = t.MacCateID) AS PlanDayMax, ',
                         'IFNULL((SELECT p.UMID FROM MM_tblCapacityCate k JOIN CL_tblItemPlan p ON p.ItemPlanID = k.ItemPlanID ',
                         'WHERE k.MacCateID = t.MacCateID ORDER BY k.ItemPlanID LIMIT 1), '''') AS UMID FROM EM_tblCategory t) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.MacCateID');
    PREPARE EM_stmt FROM @EM_sql;
    EXECUTE EM_stmt;
    DEALLOCATE PREPARE EM_stmt;
END //

-- iSave 2 adds the code; any other value changes it.
CREATE PROCEDURE EM_spCategory_Save(IN MacCateID VARCHAR(10), IN MacCateName1 VARCHAR(100), IN MacCateName2 VARCHAR(100), IN IsMaint BOOLEAN,
    IN IsTest BOOLEAN, IN IsCap BOOLEAN, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10))
BEGIN
    IF iSave = 2 THEN
        INSERT INTO EM_tblCategory (MacCateID, CreatorID) VALUES (MacCateID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE EM_tblCategory t
       SET t.MacCateName1 = IFNULL(MacCateName1, ''), t.MacCateName2 = IFNULL(MacCateName2, ''), t.IsMaint = IFNULL(IsMaint, 0),
           t.IsTest = IFNULL(IsTest, 0), t.IsCap = IFNULL(IsCap, 0), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.MacCateID = MacCateID;
END //

CREATE PROCEDURE EM_spCategory_Ref(IN MacCateID VARCHAR(10))
BEGIN
    SELECT COUNT(*) AS RefCounted FROM EM_tblModel m WHERE m.MacCateID = MacCateID;
END //

CREATE PROCEDURE EM_spCategory_Del(IN MacCateID VARCHAR(10), IN MenuID VARCHAR(10))
BEGIN
    IF EXISTS (SELECT 1 FROM EM_tblModel m WHERE m.MacCateID = MacCateID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM EM_tblCategory t WHERE t.MacCateID = MacCateID;
END //

CREATE PROCEDURE EM_spCategory_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spImport('EM_tblCategory', 'MacCateID', CreatorID, OutputName);
END //

-- Models: the callers' filters name the model M and its category C (C.IsMaint), or the columns bare.
CREATE PROCEDURE EM_spModel_Find(IN `Where` TEXT)
BEGIN
    SET @EM_sql = CONCAT('SELECT M.*, C.MacCateName1, C.IsMaint, C.IsTest, C.IsCap FROM (SELECT t.ModelID, t.ModelName1, t.ModelName2, t.MacCateID, ',
                         't.ShiftEmp, t.ShiftHour, t.WorkShift, t.WorkDay, t.IsLocked, t.CreatorID, t.CreatedDate FROM EM_tblModel t) M ',
                         'LEFT JOIN (SELECT c.MacCateID AS CateKey, c.MacCateName1, c.IsMaint, c.IsTest, c.IsCap FROM EM_tblCategory c) C ',
                         'ON C.CateKey = M.MacCateID ', IFNULL(`Where`, ''), ' ORDER BY M.ModelID');
    PREPARE EM_stmt FROM @EM_sql;
    EXECUTE EM_stmt;
    DEALLOCATE PREPARE EM_stmt;
END //

CREATE PROCEDURE EM_spModel_Save(IN ModelID VARCHAR(25), IN ModelName1 VARCHAR(100), IN ModelName2 VARCHAR(100), IN MacCateID VARCHAR(10),
    IN ShiftEmp DECIMAL(18,2), IN ShiftHour DECIMAL(18,2), IN WorkShift DECIMAL(18,2), IN WorkDay DECIMAL(18,2), IN IsLocked BOOLEAN,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10))
BEGIN
    IF iSave = 2 THEN
        INSERT INTO EM_tblModel (ModelID, CreatorID) VALUES (ModelID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE EM_tblModel t
       SET t.ModelName1 = IFNULL(ModelName1, ''), t.ModelName2 = IFNULL(ModelName2, ''), t.MacCateID = IFNULL(MacCateID, ''),
           t.ShiftEmp = IFNULL(ShiftEmp, 0), t.ShiftHour = IFNULL(ShiftHour, 0), t.WorkShift = IFNULL(WorkShift, 0),
           t.WorkDay = IFNULL(WorkDay, 0), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ModelID = ModelID;
    -- A machine's category (MacCateID, read by MM's capacity copy) is its model's.
    UPDATE EM_tblMachine m SET m.MacCateID = IFNULL(MacCateID, '') WHERE m.ModelID = ModelID;
END //

CREATE PROCEDURE EM_spModel_Ref(IN ModelID VARCHAR(25))
BEGIN
    SELECT COUNT(*) AS RefCounted FROM EM_tblMachine m WHERE m.ModelID = ModelID;
END //

CREATE PROCEDURE EM_spModel_Del(IN ModelID VARCHAR(25), IN MenuID VARCHAR(10))
BEGIN
    IF EXISTS (SELECT 1 FROM EM_tblMachine m WHERE m.ModelID = ModelID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM EM_tblModel t WHERE t.ModelID = ModelID;
END //

CREATE PROCEDURE EM_spModel_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spImport('EM_tblModel', 'ModelID', CreatorID, OutputName);
END //

-- Production lines ------------------------------------------------------------------------------------------
CREATE PROCEDURE EM_spProdLine_Find(IN `Where` TEXT)
BEGIN
    SET @EM_sql = CONCAT('SELECT Q.* FROM (SELECT t.ProdLineID, t.ProdLineName1, t.ProdLineName2, t.IsLocked, t.CreatorID, t.CreatedDate ',
                         'FROM EM_tblProdLine t) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.ProdLineID');
    PREPARE EM_stmt FROM @EM_sql;
    EXECUTE EM_stmt;
    DEALLOCATE PREPARE EM_stmt;
END //

CREATE PROCEDURE EM_spProdLine_Save(IN ProdLineID VARCHAR(10), IN ProdLineName1 VARCHAR(100), IN ProdLineName2 VARCHAR(100), IN IsLocked BOOLEAN,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10))
BEGIN
    IF iSave = 2 THEN
        INSERT INTO EM_tblProdLine (ProdLineID, CreatorID) VALUES (ProdLineID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE EM_tblProdLine t
       SET t.ProdLineName1 = IFNULL(ProdLineName1, ''), t.ProdLineName2 = IFNULL(ProdLineName2, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ProdLineID = ProdLineID;
END //

CREATE PROCEDURE EM_spProdLine_Ref(IN ProdLineID VARCHAR(10))
BEGIN
    SELECT COUNT(*) AS RefCounted FROM EM_tblMachine m WHERE m.ProdLineID = ProdLineID;
END //

CREATE PROCEDURE EM_spProdLine_Del(IN ProdLineID VARCHAR(10), IN MenuID VARCHAR(10))
BEGIN
    IF EXISTS (SELECT 1 FROM EM_tblMachine m WHERE m.ProdLineID = ProdLineID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM EM_tblProdLine t WHERE t.ProdLineID = ProdLineID;
END //

CREATE PROCEDURE EM_spProdLine_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spImport('EM_tblProdLine', 'ProdLineID', CreatorID, OutputName);
END //

-- Maintenance locations -------------------------------------------------------------------------------------
CREATE PROCEDURE EM_spSpot_Find(IN `Where` TEXT)
BEGIN
    SET @EM_sql = CONCAT('SELECT Q.* FROM (SELECT t.SpotID, t.SpotName1, t.SpotName2, t.IsLocked, t.CreatorID, t.CreatedDate ',
                         'FROM EM_tblSpot t) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.SpotID');
    PREPARE EM_stmt FROM @EM_sql;
    EXECUTE EM_stmt;
    DEALLOCATE PREPARE EM_stmt;
END //

CREATE PROCEDURE EM_spSpot_Save(IN SpotID VARCHAR(10), IN SpotName1 VARCHAR(100), IN SpotName2 VARCHAR(100), IN IsLocked BOOLEAN,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10))
BEGIN
    IF iSave = 2 THEN
        INSERT INTO EM_tblSpot (SpotID, CreatorID) VALUES (SpotID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE EM_tblSpot t
       SET t.SpotName1 = IFNULL(SpotName1, ''), t.SpotName2 = IFNULL(SpotName2, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.SpotID = SpotID;
END //

CREATE PROCEDURE EM_spSpot_Del(IN MenuID VARCHAR(10), IN SpotID VARCHAR(10))
BEGIN
    DELETE t FROM EM_tblSpot t WHERE t.SpotID = SpotID;
END //

CREATE PROCEDURE EM_spSpot_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spImport('EM_tblSpot', 'SpotID', CreatorID, OutputName);
END //

-- Machines: with their model's name and category flags; the callers' filters name the columns bare.
CREATE PROCEDURE EM_spMachine_Find(IN `Where` TEXT)
BEGIN
    SET @EM_sql = CONCAT('SELECT Q.* FROM (SELECT t.MachineID, t.MachineName1, t.MachineName2, t.ModelID, IFNULL(m.ModelName1, '''') AS ModelName1, ',
                         'IFNULL(m.MacCateID, '''') AS MacCateID, IFNULL(c.IsMaint, 0) AS IsMaint, IFNULL(c.IsTest, 0) AS IsTest, IFNULL(c.IsCap, 0) AS IsCap, ',
                         't.ProdLineID, t.DepartID, t.BranchID, t.SeriNo, t.PeriodID1, t.PeriodID2, t.IsLocked, t.CreatorID, t.CreatedDate ',
                         'FROM EM_tblMachine t LEFT JOIN EM_tblModel m ON m.ModelID = t.ModelID LEFT JOIN EM_tblCategory c ON c.MacCateID = m.MacCateID) Q ',
                         IFNULL(`Where`, ''), ' ORDER BY Q.MachineID');
    PREPARE EM_stmt FROM @EM_sql;
    EXECUTE EM_stmt;
    DEALLOCATE PREPARE EM_stmt;
END //

CREATE PROCEDURE EM_spMachine_Save(IN MachineID VARCHAR(25), IN MachineName1 VARCHAR(100), IN MachineName2 VARCHAR(100), IN ModelID VARCHAR(25),
    IN ProdLineID VARCHAR(10), IN DepartID VARCHAR(20), IN BranchID VARCHAR(10), IN SeriNo VARCHAR(100), IN PeriodID1 VARCHAR(10),
    IN PeriodID2 VARCHAR(10), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10))
BEGIN
    IF iSave = 2 THEN
        INSERT INTO EM_tblMachine (MachineID, CreatorID) VALUES (MachineID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE EM_tblMachine t
       SET t.MachineName1 = IFNULL(MachineName1, ''), t.MachineName2 = IFNULL(MachineName2, ''), t.ModelID = IFNULL(ModelID, ''),
           t.ProdLineID = IFNULL(ProdLineID, ''), t.DepartID = IFNULL(DepartID, ''), t.BranchID = IFNULL(BranchID, ''),
           t.SeriNo = IFNULL(SeriNo, ''), t.PeriodID1 = IFNULL(PeriodID1, ''), t.PeriodID2 = IFNULL(PeriodID2, ''), t.IsLocked = IFNULL(IsLocked, 0),
           t.MacCateID = IFNULL((SELECT o.MacCateID FROM EM_tblModel o WHERE o.ModelID = t.ModelID), '')
     WHERE t.MachineID = MachineID;
END //

CREATE PROCEDURE EM_spMachine_Ref(IN MachineID VARCHAR(25))
BEGIN
    SELECT COUNT(*) AS RefCounted FROM EM_tblMachineRun r WHERE r.MachineID = MachineID;
END //

CREATE PROCEDURE EM_spMachine_Del(IN MachineID VARCHAR(25), IN MenuID VARCHAR(10))
BEGIN
    IF EXISTS (SELECT 1 FROM EM_tblMachineRun r WHERE r.MachineID = MachineID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM EM_tblMachine t WHERE t.MachineID = MachineID;
END //

CREATE PROCEDURE EM_spMachine_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spImport('EM_tblMachine', 'MachineID', CreatorID, OutputName);
END //

-- Running hours of one day: every unlocked machine, with the hours already entered for WorkDate.
CREATE PROCEDURE EM_spMachineRun_Find(IN WorkDate DATE)
BEGIN
    SELECT t.MachineID, t.MachineName1, t.ProdLineID, t.DepartID, WorkDate AS WorkDate,
           IFNULL(r.RunHour, 0) AS RunHour, IFNULL(r.Remark, '') AS Remark
      FROM EM_tblMachine t
      LEFT JOIN EM_tblMachineRun r ON r.MachineID = t.MachineID AND r.WorkDate = WorkDate
     WHERE t.IsLocked = 0 OR r.MachineID IS NOT NULL
     ORDER BY t.MachineID;
END //

CREATE PROCEDURE EM_spMachineRun_Save(IN MachineID VARCHAR(25), IN WorkDate DATE, IN RunHour DECIMAL(18,2), IN Remark VARCHAR(250),
    IN MenuID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO EM_tblMachineRun (MachineID, WorkDate, RunHour, Remark, CreatorID)
    VALUES (MachineID, WorkDate, IFNULL(RunHour, 0), IFNULL(Remark, ''), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE RunHour = VALUES(RunHour), Remark = VALUES(Remark);
END //

DELIMITER ;

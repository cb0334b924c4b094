-- EM services (EM_clsService, EM_slkService, EM_cmbService, CL's reasons screen) and maintenance jobs (EM_clsWork, EM_slkWork,
-- EM_cmbWork): a job's service steps (detail) and spare parts (items), saved under a SessionID and moved to the job by its save.

CREATE TABLE EM_tblService (
    ServiceID    VARCHAR(20)  NOT NULL PRIMARY KEY,
    ServiceName1 VARCHAR(100) NOT NULL DEFAULT '',
    ServiceName2 VARCHAR(100) NOT NULL DEFAULT '',
    IsLocked     BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID    VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate  DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE EM_tblWork (
    WorkID      VARCHAR(20)   NOT NULL PRIMARY KEY,
    WorkName1   VARCHAR(100)  NOT NULL DEFAULT '',
    WorkName2   VARCHAR(100)  NOT NULL DEFAULT '',
    ModelID     VARCHAR(25)   NOT NULL DEFAULT '',
    CycleDay    DECIMAL(18,2) NOT NULL DEFAULT 0,
    CycleHour   DECIMAL(18,2) NOT NULL DEFAULT 0,
    iAlert      INT           NOT NULL DEFAULT 0,
    iWork       INT           NOT NULL DEFAULT 0,
    Symbol      VARCHAR(20)   NOT NULL DEFAULT '',
    IsLocked    BOOLEAN       NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (ModelID)
);

CREATE TABLE EM_tblWorkDetail (
    RowID       INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    WorkID      VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID   VARCHAR(20)   NOT NULL DEFAULT '',
    ServiceID   VARCHAR(20)   NOT NULL DEFAULT '',
    StructureID VARCHAR(20)   NOT NULL DEFAULT '',
    iStaff      INT           NOT NULL DEFAULT 0,
    Duration    DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark1     VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2     VARCHAR(250)  NOT NULL DEFAULT '',
    iRow        INT           NOT NULL DEFAULT 0,
    KEY (WorkID), KEY (SessionID)
);

CREATE TABLE EM_tblWorkItem (
    RowID       INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    WorkID      VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID   VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID      VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID     VARCHAR(25)   NOT NULL DEFAULT '',
    SizeID      VARCHAR(25)   NOT NULL DEFAULT '',
    QtyUM1      DECIMAL(18,4) NOT NULL DEFAULT 0,
    StructureID VARCHAR(20)   NOT NULL DEFAULT '',
    Remark      VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (WorkID), KEY (SessionID)
);

DELIMITER //

-- Services --------------------------------------------------------------------------------------------------
CREATE PROCEDURE EM_spService_Find(IN `Where` TEXT)
BEGIN
    SET @EM_sql = CONCAT('SELECT Q.* FROM (SELECT t.ServiceID, t.ServiceName1, t.ServiceName2, t.IsLocked, t.CreatorID, t.CreatedDate ',
                         'FROM EM_tblService t) Q ', IFNULL(`Where`, ''), ' ORDER BY Q.ServiceID');
    PREPARE EM_stmt FROM @EM_sql;
    EXECUTE EM_stmt;
    DEALLOCATE PREPARE EM_stmt;
END //

-- iSave 2 adds the code; any other value changes it.
CREATE PROCEDURE EM_spService_Save(IN ServiceID VARCHAR(20), IN ServiceName1 VARCHAR(100), IN ServiceName2 VARCHAR(100), IN IsLocked BOOLEAN,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10))
BEGIN
    IF iSave = 2 THEN
        INSERT INTO EM_tblService (ServiceID, CreatorID) VALUES (ServiceID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE EM_tblService t
       SET t.ServiceName1 = IFNULL(ServiceName1, ''), t.ServiceName2 = IFNULL(ServiceName2, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ServiceID = ServiceID;
END //

CREATE PROCEDURE EM_spService_Ref(IN ServiceID VARCHAR(20))
BEGIN
    SELECT COUNT(*) AS RefCounted FROM EM_tblWorkDetail d WHERE d.ServiceID = ServiceID;
END //

CREATE PROCEDURE EM_spService_Del(IN MenuID VARCHAR(10), IN ServiceID VARCHAR(20))
BEGIN
    IF EXISTS (SELECT 1 FROM EM_tblWorkDetail d WHERE d.ServiceID = ServiceID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM EM_tblService t WHERE t.ServiceID = ServiceID;
END //

CREATE PROCEDURE EM_spService_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spImport('EM_tblService', 'ServiceID', CreatorID, OutputName);
END //

-- Jobs ------------------------------------------------------------------------------------------------------
-- The callers' filters name the job W, or its columns bare.
CREATE PROCEDURE EM_spWork_Find(IN `Where` TEXT)
BEGIN
    SET @EM_sql = CONCAT('SELECT W.* FROM (SELECT t.WorkID, t.WorkName1, t.WorkName2, t.ModelID, IFNULL(m.ModelName1, '''') AS ModelName1, ',
                         't.CycleDay, t.CycleHour, t.iAlert, t.iWork, t.Symbol, t.IsLocked, t.CreatorID, t.CreatedDate ',
                         'FROM EM_tblWork t LEFT JOIN EM_tblModel m ON m.ModelID = t.ModelID) W ', IFNULL(`Where`, ''), ' ORDER BY W.WorkID');
    PREPARE EM_stmt FROM @EM_sql;
    EXECUTE EM_stmt;
    DEALLOCATE PREPARE EM_stmt;
END //

-- The steps and parts saved under SessionID become the job's, in place of those it had.
CREATE PROCEDURE EM_spWork_Save(IN WorkID VARCHAR(20), IN WorkName1 VARCHAR(100), IN WorkName2 VARCHAR(100), IN ModelID VARCHAR(25),
    IN CycleDay DECIMAL(18,2), IN CycleHour DECIMAL(18,2), IN iAlert INT, IN iWork INT, IN Symbol VARCHAR(20), IN IsLocked BOOLEAN,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    IF iSave = 2 THEN
        INSERT INTO EM_tblWork (WorkID, CreatorID) VALUES (WorkID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE EM_tblWork t
       SET t.WorkName1 = IFNULL(WorkName1, ''), t.WorkName2 = IFNULL(WorkName2, ''), t.ModelID = IFNULL(ModelID, ''),
           t.CycleDay = IFNULL(CycleDay, 0), t.CycleHour = IFNULL(CycleHour, 0), t.iAlert = IFNULL(iAlert, 0), t.iWork = IFNULL(iWork, 0),
           t.Symbol = IFNULL(Symbol, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.WorkID = WorkID;
    DELETE d FROM EM_tblWorkDetail d WHERE d.WorkID = WorkID AND d.SessionID <> IFNULL(SessionID, '');
    UPDATE EM_tblWorkDetail d SET d.WorkID = WorkID, d.SessionID = '' WHERE d.SessionID = IFNULL(SessionID, '') AND d.SessionID <> '';
    DELETE i FROM EM_tblWorkItem i WHERE i.WorkID = WorkID AND i.SessionID <> IFNULL(SessionID, '');
    UPDATE EM_tblWorkItem i SET i.WorkID = WorkID, i.SessionID = '' WHERE i.SessionID = IFNULL(SessionID, '') AND i.SessionID <> '';
END //

-- A job is in use while an order (EO) keeps it as its template or a saved plan's line (EM) names it.
CREATE PROCEDURE EM_spWork_Ref(IN WorkID VARCHAR(20))
BEGIN
    SELECT (SELECT COUNT(*) FROM EM_tblOrder o WHERE o.WorkID = WorkID)
         + (SELECT COUNT(*) FROM EM_tblMasterDetail d WHERE d.WorkID = WorkID AND d.MRowID <> '') AS RefCounted;
END //

CREATE PROCEDURE EM_spWork_Del(IN MenuID VARCHAR(10), IN WorkID VARCHAR(20))
BEGIN
    DELETE d FROM EM_tblWorkDetail d WHERE d.WorkID = WorkID;
    DELETE i FROM EM_tblWorkItem i WHERE i.WorkID = WorkID;
    DELETE t FROM EM_tblWork t WHERE t.WorkID = WorkID;
END //

CREATE PROCEDURE EM_spWork_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL EM_spImport('EM_tblWork', 'WorkID', CreatorID, OutputName);
END //

-- IsTemp 1 reads the rows saved under the session whose id is passed as WorkID.
CREATE PROCEDURE EM_spWorkDetail_Load(IN WorkID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.ServiceID, IFNULL(s.ServiceName1, '') AS ServiceName1, d.StructureID, IFNULL(t.ChildText1, '') AS StructureText, d.iStaff,
           d.Duration, d.Remark1, d.Remark2, d.iRow
      FROM EM_tblWorkDetail d LEFT JOIN EM_tblService s ON s.ServiceID = d.ServiceID LEFT JOIN EM_tblStructure t ON t.ChildID = d.StructureID
     WHERE (IFNULL(IsTemp, 0) = 0 AND d.WorkID = WorkID AND d.SessionID = '') OR (IFNULL(IsTemp, 0) = 1 AND d.SessionID = WorkID)
     ORDER BY d.iRow;
END //

CREATE PROCEDURE EM_spWorkDetail_Save(IN SessionID VARCHAR(20), IN WorkID VARCHAR(20), IN ServiceID VARCHAR(20), IN StructureID VARCHAR(20),
    IN iStaff INT, IN Duration DECIMAL(18,2), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    IF IFNULL(ServiceID, '') <> '' THEN
        INSERT INTO EM_tblWorkDetail (SessionID, ServiceID, StructureID, iStaff, Duration, Remark1, Remark2, iRow)
        VALUES (IFNULL(SessionID, ''), ServiceID, IFNULL(StructureID, ''), IFNULL(iStaff, 0), IFNULL(Duration, 0), IFNULL(Remark1, ''),
                IFNULL(Remark2, ''), IFNULL(iRow, 0));
    END IF;
END //

-- The sheet AP_ImportExcel saved as z<OutputName>_EM_tmpWorkDetail (ServiceID, iStaff, Duration, Remark1, Remark2).
CREATE PROCEDURE EM_spWorkDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @EM_sql = CONCAT('SELECT s.ServiceID, IFNULL(v.ServiceName1, '''') AS ServiceName1, '''' AS StructureID, '''' AS StructureText, ',
                         's.iStaff, s.Duration, s.Remark1, s.Remark2, 0 AS iRow FROM `',
                         REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_EM_tmpWorkDetail'), '`', '``'), '` s ',
                         'LEFT JOIN EM_tblService v ON v.ServiceID = s.ServiceID');
    PREPARE EM_stmt FROM @EM_sql;
    EXECUTE EM_stmt;
    DEALLOCATE PREPARE EM_stmt;
END //

CREATE PROCEDURE EM_spWorkItem_Load(IN WorkID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, IFNULL(c.UMID1, '') AS UMID1, i.QtyUM1, i.StructureID,
           IFNULL(t.ChildText1, '') AS StructureText, i.Remark
      FROM EM_tblWorkItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID LEFT JOIN EM_tblStructure t ON t.ChildID = i.StructureID
     WHERE (IFNULL(IsTemp, 0) = 0 AND i.WorkID = WorkID AND i.SessionID = '') OR (IFNULL(IsTemp, 0) = 1 AND i.SessionID = WorkID)
     ORDER BY i.RowID;
END //

-- The parts the session's steps use: those already listed for the same structure nodes in other jobs.
CREATE PROCEDURE EM_spWorkItem_Get(IN SessionID VARCHAR(20))
BEGIN
    SELECT i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, IFNULL(c.UMID1, '') AS UMID1, SUM(i.QtyUM1) AS QtyUM1,
           i.StructureID, '' AS StructureText, '' AS Remark
      FROM EM_tblWorkItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE i.SessionID = '' AND i.StructureID <> ''
       AND i.StructureID IN (SELECT d.StructureID FROM EM_tblWorkDetail d WHERE d.SessionID = SessionID)
     GROUP BY i.ItemID, c.ItemName1, i.ColorID, i.SizeID, c.UMID1, i.StructureID;
END //

CREATE PROCEDURE EM_spWorkItem_Save(IN SessionID VARCHAR(20), IN WorkID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(25),
    IN SizeID VARCHAR(25), IN QtyUM1 DECIMAL(18,4), IN StructureID VARCHAR(20), IN Remark VARCHAR(250))
BEGIN
    IF IFNULL(ItemID, '') <> '' THEN
        INSERT INTO EM_tblWorkItem (SessionID, ItemID, ColorID, SizeID, QtyUM1, StructureID, Remark)
        VALUES (IFNULL(SessionID, ''), ItemID, IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(QtyUM1, 0), IFNULL(StructureID, ''), IFNULL(Remark, ''));
    END IF;
END //

DELIMITER ;

-- EM documents: maintenance plans (EM_clsMaster), orders (EM_clsOrder) and results (EM_clsResult). Each document's lines are staged
-- under the SessionID of its save (MRowID '') and moved to the document by the header's save, in place of the lines it had.

CREATE TABLE EM_tblMaster (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    MasterID    VARCHAR(30)  NOT NULL DEFAULT '',
    DepartID    VARCHAR(20)  NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    Periodic    VARCHAR(1)   NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(500) NOT NULL DEFAULT '',
    Memo2       VARCHAR(500) NOT NULL DEFAULT '',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    TransID     VARCHAR(10)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE EM_tblMasterDetail (
    RowID     INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)  NOT NULL DEFAULT '',
    SessionID VARCHAR(20)  NOT NULL DEFAULT '',
    MachineID VARCHAR(25)  NOT NULL DEFAULT '',
    WorkID    VARCHAR(20)  NOT NULL DEFAULT '',
    PlanDate  DATE         NULL,
    Remark    VARCHAR(250) NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE EM_tblOrder (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    OrderID     VARCHAR(30)  NOT NULL DEFAULT '',
    OrderDate   DATE         NULL,
    Memo1       VARCHAR(500) NOT NULL DEFAULT '',
    Memo2       VARCHAR(500) NOT NULL DEFAULT '',
    DepartID    VARCHAR(20)  NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    ModelID     VARCHAR(25)  NOT NULL DEFAULT '',
    WorkID      VARCHAR(20)  NOT NULL DEFAULT '',
    StaffID     VARCHAR(50)  NOT NULL DEFAULT '',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    TransID     VARCHAR(10)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE EM_tblOrderMac (
    RowID     INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)  NOT NULL DEFAULT '',
    SessionID VARCHAR(20)  NOT NULL DEFAULT '',
    MachineID VARCHAR(25)  NOT NULL DEFAULT '',
    PlanDate  DATE         NULL,
    WorkDate  DATE         NULL,
    Remark    VARCHAR(250) NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE EM_tblResult (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    ResultID    VARCHAR(30)  NOT NULL DEFAULT '',
    ResultDate  DATE         NULL,
    Memo1       VARCHAR(500) NOT NULL DEFAULT '',
    Memo2       VARCHAR(500) NOT NULL DEFAULT '',
    EOMRowID    VARCHAR(20)  NOT NULL DEFAULT '',
    MachineID   VARCHAR(25)  NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    Review      VARCHAR(500) NOT NULL DEFAULT '',
    Reviewer    VARCHAR(100) NOT NULL DEFAULT '',
    iResult     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    TransID     VARCHAR(10)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- The service steps and spare parts of an order (Kind 'EO') or a result (Kind 'ER').
CREATE TABLE EM_tblDocDetail (
    RowID       INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Kind        VARCHAR(2)    NOT NULL,
    MRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID   VARCHAR(20)   NOT NULL DEFAULT '',
    ServiceID   VARCHAR(20)   NOT NULL DEFAULT '',
    StructureID VARCHAR(20)   NOT NULL DEFAULT '',
    iStaff      INT           NOT NULL DEFAULT 0,
    Duration    DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark1     VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2     VARCHAR(250)  NOT NULL DEFAULT '',
    iRow        INT           NOT NULL DEFAULT 0,
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE EM_tblDocItem (
    RowID       INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Kind        VARCHAR(2)    NOT NULL,
    MRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID   VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID      VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID     VARCHAR(25)   NOT NULL DEFAULT '',
    SizeID      VARCHAR(25)   NOT NULL DEFAULT '',
    StructureID VARCHAR(20)   NOT NULL DEFAULT '',
    QtyUM1      DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1     VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2     VARCHAR(250)  NOT NULL DEFAULT '',
    iRow        INT           NOT NULL DEFAULT 0,
    KEY (MRowID), KEY (SessionID)
);

DELIMITER //

-- The next number of a document, as AD_clsTransCode.GetNextID gives it: LenNo digits after FixedID (IsFront: before it).
CREATE PROCEDURE EM_spNextID(IN TblName VARCHAR(64), IN ColName VARCHAR(64), IN FixedID VARCHAR(30), IN LenNo INT, IN IsFront BOOLEAN,
    OUT NewID VARCHAR(30))
BEGIN
    CALL AD_spTransCode_Get(TblName, ColName, '', FixedID, IFNULL(NULLIF(LenNo, 0), 4), IFNULL(IsFront, 0), NewID);
END //

-- Plans ------------------------------------------------------------------------------------------------------
CREATE PROCEDURE EM_spMaster_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @EM_sql = CONCAT('SELECT M.* FROM (SELECT m.MRowID, m.MasterID, m.DepartID, m.BranchID, m.Periodic, m.PeriodID, m.Memo1, m.Memo2, ',
                         'm.iApp, m.iClosed, m.TransID, m.CreatorID, m.CreatedDate FROM EM_tblMaster m WHERE m.TransID = ?) M ',
                         IFNULL(`Where`, ''), ' ORDER BY M.PeriodID, M.MasterID');
    SET @EM_trans = IFNULL(TransID, '');
    PREPARE EM_stmt FROM @EM_sql;
    EXECUTE EM_stmt USING @EM_trans;
    DEALLOCATE PREPARE EM_stmt;
END //

CREATE PROCEDURE EM_spMaster_Save(IN MRowID VARCHAR(20), IN MasterID VARCHAR(30), IN Memo1 VARCHAR(500), IN Memo2 VARCHAR(500),
    IN DepartID VARCHAR(20), IN BranchID VARCHAR(10), IN Periodic VARCHAR(1), IN PeriodID VARCHAR(10), IN iApp TINYINT, IN CreatorID VARCHAR(20),
    IN iSave TINYINT, IN FixedID VARCHAR(30), IN LenNo INT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vNo VARCHAR(30) DEFAULT IFNULL(MasterID, '');
    IF iSave = 2 OR vID = '' THEN
        SET vID = LEFT(REPLACE(UUID(), '-', ''), 20);
        IF IFNULL(IsAutoID, 0) OR vNo = '' THEN CALL EM_spNextID('EM_tblMaster', 'MasterID', FixedID, LenNo, IsFront, vNo); END IF;
        INSERT INTO EM_tblMaster (MRowID, TransID, CreatorID) VALUES (vID, IFNULL(MenuID, ''), IFNULL(CreatorID, ''));
    END IF;
    UPDATE EM_tblMaster m
       SET m.MasterID = vNo, m.Memo1 = IFNULL(Memo1, ''), m.Memo2 = IFNULL(Memo2, ''), m.DepartID = IFNULL(DepartID, ''),
           m.BranchID = IFNULL(BranchID, ''), m.Periodic = IFNULL(Periodic, ''), m.PeriodID = IFNULL(PeriodID, ''), m.iApp = IFNULL(iApp, 0)
     WHERE m.MRowID = vID;
    DELETE d FROM EM_tblMasterDetail d WHERE d.MRowID = vID;
    UPDATE EM_tblMasterDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = IFNULL(SessionID, '') AND d.MRowID = '';
    SELECT vID AS MRowID, vNo AS MasterID, TRUE AS IsReturn;
END //

CREATE PROCEDURE EM_spMaster_Del(IN MenuID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    DELETE d FROM EM_tblMasterDetail d WHERE d.MRowID = MRowID;
    DELETE m FROM EM_tblMaster m WHERE m.MRowID = MRowID;
END //

CREATE PROCEDURE EM_spMasterDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.MachineID, IFNULL(c.MachineName1, '') AS MachineName1, d.WorkID, IFNULL(w.WorkName1, '') AS WorkName1, d.PlanDate,
           MONTH(d.PlanDate) AS iMonth, d.Remark
      FROM EM_tblMasterDetail d LEFT JOIN EM_tblMachine c ON c.MachineID = d.MachineID LEFT JOIN EM_tblWork w ON w.WorkID = d.WorkID
     WHERE (IFNULL(IsTemp, 0) = 0 AND d.MRowID = MRowID AND d.SessionID = '') OR (IFNULL(IsTemp, 0) = 1 AND d.SessionID = MRowID)
     ORDER BY d.PlanDate, d.MachineID, d.RowID;
END //

CREATE PROCEDURE EM_spMasterDetail_Save(IN SessionID VARCHAR(20), IN MachineID VARCHAR(25), IN WorkID VARCHAR(20), IN PlanDate DATE,
    IN Remark VARCHAR(250))
BEGIN
    IF IFNULL(MachineID, '') <> '' THEN
        INSERT INTO EM_tblMasterDetail (SessionID, MachineID, WorkID, PlanDate, Remark)
        VALUES (IFNULL(SessionID, ''), MachineID, IFNULL(WorkID, ''), PlanDate, IFNULL(Remark, ''));
    END IF;
END //

-- Orders -----------------------------------------------------------------------------------------------------
-- How far the order is carried out (EO's bar prgEO; the approval's withdraw rule through AP_tblEntryMap.ProgrFn): the share of its
-- machines that a result (ER, EOMRowID) took, in percent; an order without machines, 100 once it has a result.
CREATE FUNCTION EM_fnOrderProgr(MRowID VARCHAR(20)) RETURNS DECIMAL(18,2) READS SQL DATA
BEGIN
    RETURN (SELECT IF(COUNT(m.RowID) = 0, 100 * EXISTS (SELECT 1 FROM EM_tblResult r WHERE r.EOMRowID = o.MRowID),
                      100 * SUM(EXISTS (SELECT 1 FROM EM_tblResult r WHERE r.EOMRowID = o.MRowID AND r.MachineID = m.MachineID)) / COUNT(m.RowID))
              FROM EM_tblOrder o LEFT JOIN EM_tblOrderMac m ON m.MRowID = o.MRowID AND m.SessionID = ''
             WHERE o.MRowID = MRowID GROUP BY o.MRowID);
END //

-- The order's state as the list colours it, as SO's (SM_fnOrderColor): closed 0; 2 awaiting approval; of the approved, by its machines'
-- first work date, 3 not yet due, 4 due today, 5 overdue.
CREATE FUNCTION EM_fnOrderColor(MRowID VARCHAR(20)) RETURNS TINYINT READS SQL DATA
BEGIN
    RETURN (SELECT AP_fnDueColor(o.iClosed, o.iApp, MIN(m.WorkDate))
              FROM EM_tblOrder o LEFT JOIN EM_tblOrderMac m ON m.MRowID = o.MRowID AND m.SessionID = ''
             WHERE o.MRowID = MRowID GROUP BY o.MRowID, o.iClosed, o.iApp);
END //

-- The order list (alias O in the screen's Where); number and date also as DocumentID/DocumentDate, which IM's pickers read. ProgrEO is
-- EM_fnOrderProgr; iColor, on UserID's own orders, EM_fnOrderColor.
CREATE PROCEDURE EM_spOrder_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @EM_user = IFNULL(UserID, '');
    SET @EM_sql = CONCAT('SELECT O.* FROM (SELECT o.MRowID, o.OrderID, o.OrderDate, o.OrderID AS DocumentID, o.OrderDate AS DocumentDate, o.Memo1, o.Memo2, o.DepartID, o.BranchID, o.ModelID, ',
                         'o.WorkID, IFNULL(w.WorkName1, '''') AS WorkName1, IFNULL(w.iWork, 0) AS iWork, o.StaffID, o.iApp, o.iClosed, ',
                         'EM_fnOrderProgr(o.MRowID) AS ProgrEO, IF(o.CreatorID = @EM_user, EM_fnOrderColor(o.MRowID), 0) AS iColor, o.TransID, o.CreatorID, o.CreatedDate ',
                         'FROM EM_tblOrder o LEFT JOIN EM_tblWork w ON w.WorkID = o.WorkID) O ',
                         IFNULL(`Where`, ''), ' ORDER BY O.OrderDate, O.OrderID');
    PREPARE EM_stmt FROM @EM_sql;
    EXECUTE EM_stmt;
    DEALLOCATE PREPARE EM_stmt;
END //

CREATE PROCEDURE EM_spOrder_Save(IN MRowID VARCHAR(20), IN OrderID VARCHAR(30), IN OrderDate DATE, IN Memo1 VARCHAR(500), IN Memo2 VARCHAR(500),
    IN DepartID VARCHAR(20), IN BranchID VARCHAR(10), IN ModelID VARCHAR(25), IN WorkID VARCHAR(20), IN StaffID VARCHAR(50), IN iApp TINYINT,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN FixedID VARCHAR(30), IN LenNo INT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN,
    IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vNo VARCHAR(30) DEFAULT IFNULL(OrderID, '');
    IF iSave = 2 OR vID = '' THEN
        SET vID = LEFT(REPLACE(UUID(), '-', ''), 20);
        IF IFNULL(IsAutoID, 0) OR vNo = '' THEN CALL EM_spNextID('EM_tblOrder', 'OrderID', FixedID, LenNo, IsFront, vNo); END IF;
        INSERT INTO EM_tblOrder (MRowID, TransID, CreatorID) VALUES (vID, 'EO', IFNULL(CreatorID, ''));
    END IF;
    UPDATE EM_tblOrder o
       SET o.OrderID = vNo, o.OrderDate = OrderDate, o.Memo1 = IFNULL(Memo1, ''), o.Memo2 = IFNULL(Memo2, ''), o.DepartID = IFNULL(DepartID, ''),
           o.BranchID = IFNULL(BranchID, ''), o.ModelID = IFNULL(ModelID, ''), o.WorkID = IFNULL(WorkID, ''), o.StaffID = IFNULL(StaffID, ''),
           o.iApp = IFNULL(iApp, 0)
     WHERE o.MRowID = vID;
    CALL EM_spDocMove('EO', vID, SessionID);
    DELETE m FROM EM_tblOrderMac m WHERE m.MRowID = vID;
    UPDATE EM_tblOrderMac m SET m.MRowID = vID, m.SessionID = '' WHERE m.SessionID = IFNULL(SessionID, '') AND m.MRowID = '';
    SELECT vID AS MRowID, vNo AS OrderID, TRUE AS IsReturn;
END //

CREATE PROCEDURE EM_spOrder_Del(IN MRowID VARCHAR(20))
BEGIN
    IF EXISTS (SELECT 1 FROM EM_tblResult r WHERE r.EOMRowID = MRowID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Lệnh đã có kết quả bảo trì, không xóa được.';
    END IF;
    DELETE d FROM EM_tblDocDetail d WHERE d.Kind = 'EO' AND d.MRowID = MRowID;
    DELETE i FROM EM_tblDocItem i WHERE i.Kind = 'EO' AND i.MRowID = MRowID;
    DELETE m FROM EM_tblOrderMac m WHERE m.MRowID = MRowID;
    DELETE o FROM EM_tblOrder o WHERE o.MRowID = MRowID;
END //

CREATE PROCEDURE EM_spOrderMac_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT m.MachineID, IFNULL(c.MachineName1, '') AS MachineName1, IFNULL(c.ModelID, '') AS ModelID, m.PlanDate, m.WorkDate, m.Remark
      FROM EM_tblOrderMac m LEFT JOIN EM_tblMachine c ON c.MachineID = m.MachineID
     WHERE (IFNULL(IsTemp, 0) = 0 AND m.MRowID = MRowID AND m.SessionID = '') OR (IFNULL(IsTemp, 0) = 1 AND m.SessionID = MRowID)
     ORDER BY m.RowID;
END //

CREATE PROCEDURE EM_spOrderMac_Save(IN SessionID VARCHAR(20), IN MachineID VARCHAR(25), IN PlanDate DATE, IN WorkDate DATE, IN Remark VARCHAR(250))
BEGIN
    IF IFNULL(MachineID, '') <> '' THEN
        INSERT INTO EM_tblOrderMac (SessionID, MachineID, PlanDate, WorkDate, Remark)
        VALUES (IFNULL(SessionID, ''), MachineID, PlanDate, WorkDate, IFNULL(Remark, ''));
    END IF;
END //

-- The lines staged under SessionID become the document's (Kind EO or ER), in place of those it had.
CREATE PROCEDURE EM_spDocMove(IN Kind VARCHAR(2), IN MRowID VARCHAR(20), IN SessionID VARCHAR(20))
BEGIN
    DELETE d FROM EM_tblDocDetail d WHERE d.Kind = Kind AND d.MRowID = MRowID;
    UPDATE EM_tblDocDetail d SET d.Kind = Kind, d.MRowID = MRowID, d.SessionID = '' WHERE d.SessionID = IFNULL(SessionID, '') AND d.MRowID = '';
    DELETE i FROM EM_tblDocItem i WHERE i.Kind = Kind AND i.MRowID = MRowID;
    UPDATE EM_tblDocItem i SET i.Kind = Kind, i.MRowID = MRowID, i.SessionID = '' WHERE i.SessionID = IFNULL(SessionID, '') AND i.MRowID = '';
END //

CREATE PROCEDURE EM_spDocDetail_Load(IN Kind VARCHAR(2), IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.ServiceID, IFNULL(s.ServiceName1, '') AS ServiceName1, d.StructureID, IFNULL(t.ChildText1, '') AS StructureText,
           IFNULL(t.ModelID, '') AS ModelID, d.iStaff, d.Duration, d.Remark1, d.Remark2, d.iRow
      FROM EM_tblDocDetail d LEFT JOIN EM_tblService s ON s.ServiceID = d.ServiceID LEFT JOIN EM_tblStructure t ON t.ChildID = d.StructureID
     WHERE (IFNULL(IsTemp, 0) = 0 AND d.Kind = Kind AND d.MRowID = MRowID AND d.SessionID = '') OR (IFNULL(IsTemp, 0) = 1 AND d.SessionID = MRowID)
     ORDER BY d.iRow, d.RowID;
END //

CREATE PROCEDURE EM_spDocItem_Load(IN Kind VARCHAR(2), IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, IFNULL(c.UMID1, '') AS UMID1, i.QtyUM1, i.StructureID,
           IFNULL(t.ChildText1, '') AS StructureText, IFNULL(t.ModelID, '') AS ModelID, i.Remark1, i.Remark2, i.iRow,
           IFNULL(c.IsColor, 0) AS IsColor, IFNULL(c.IsSize, 0) AS IsSize
      FROM EM_tblDocItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID LEFT JOIN EM_tblStructure t ON t.ChildID = i.StructureID
     WHERE (IFNULL(IsTemp, 0) = 0 AND i.Kind = Kind AND i.MRowID = MRowID AND i.SessionID = '') OR (IFNULL(IsTemp, 0) = 1 AND i.SessionID = MRowID)
     ORDER BY i.iRow, i.RowID;
END //

CREATE PROCEDURE EM_spDocDetail_Save(IN SessionID VARCHAR(20), IN ServiceID VARCHAR(20), IN StructureID VARCHAR(20), IN iStaff INT,
    IN Duration DECIMAL(18,2), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    IF IFNULL(ServiceID, '') <> '' THEN
        INSERT INTO EM_tblDocDetail (Kind, SessionID, ServiceID, StructureID, iStaff, Duration, Remark1, Remark2, iRow)
        VALUES ('', IFNULL(SessionID, ''), ServiceID, IFNULL(StructureID, ''), IFNULL(iStaff, 0), IFNULL(Duration, 0), IFNULL(Remark1, ''),
                IFNULL(Remark2, ''), IFNULL(iRow, 0));
    END IF;
END //

CREATE PROCEDURE EM_spDocItem_Save(IN SessionID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(25), IN SizeID VARCHAR(25),
    IN StructureID VARCHAR(20), IN QtyUM1 DECIMAL(18,4), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    IF IFNULL(ItemID, '') <> '' THEN
        INSERT INTO EM_tblDocItem (Kind, SessionID, ItemID, ColorID, SizeID, StructureID, QtyUM1, Remark1, Remark2, iRow)
        VALUES ('', IFNULL(SessionID, ''), ItemID, IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(StructureID, ''), IFNULL(QtyUM1, 0),
                IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(iRow, 0));
    END IF;
END //

CREATE PROCEDURE EM_spOrderDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN) BEGIN CALL EM_spDocDetail_Load('EO', MRowID, IsTemp); END //
CREATE PROCEDURE EM_spOrderItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN) BEGIN CALL EM_spDocItem_Load('EO', MRowID, IsTemp); END //
CREATE PROCEDURE EM_spOrderDetail_Save(IN SessionID VARCHAR(20), IN ServiceID VARCHAR(20), IN StructureID VARCHAR(20), IN iStaff INT,
    IN Duration DECIMAL(18,2), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    CALL EM_spDocDetail_Save(SessionID, ServiceID, StructureID, iStaff, Duration, Remark1, Remark2, iRow);
END //
CREATE PROCEDURE EM_spOrderItem_Save(IN SessionID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(25), IN SizeID VARCHAR(25),
    IN StructureID VARCHAR(20), IN QtyUM1 DECIMAL(18,4), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    CALL EM_spDocItem_Save(SessionID, ItemID, ColorID, SizeID, StructureID, QtyUM1, Remark1, Remark2, iRow);
END //

-- A job's steps and parts, brought into an order that names the job.
CREATE PROCEDURE EM_spOrderDetail_EWL(IN WorkID VARCHAR(20))
BEGIN
    SELECT d.ServiceID, IFNULL(s.ServiceName1, '') AS ServiceName1, d.StructureID, IFNULL(t.ChildText1, '') AS StructureText,
           IFNULL(t.ModelID, '') AS ModelID, d.iStaff, d.Duration, d.Remark1, d.Remark2, d.iRow
      FROM EM_tblWorkDetail d LEFT JOIN EM_tblService s ON s.ServiceID = d.ServiceID LEFT JOIN EM_tblStructure t ON t.ChildID = d.StructureID
     WHERE d.WorkID = WorkID AND d.SessionID = '' ORDER BY d.iRow;
END //

CREATE PROCEDURE EM_spOrderItem_EWL(IN WorkID VARCHAR(20))
BEGIN
    SELECT i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, IFNULL(c.UMID1, '') AS UMID1, i.QtyUM1, i.StructureID,
           IFNULL(t.ChildText1, '') AS StructureText, IFNULL(t.ModelID, '') AS ModelID, i.Remark AS Remark1, '' AS Remark2, 0 AS iRow,
           IFNULL(c.IsColor, 0) AS IsColor, IFNULL(c.IsSize, 0) AS IsSize
      FROM EM_tblWorkItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID LEFT JOIN EM_tblStructure t ON t.ChildID = i.StructureID
     WHERE i.WorkID = WorkID AND i.SessionID = '' ORDER BY i.RowID;
END //

-- Results ----------------------------------------------------------------------------------------------------
CREATE PROCEDURE EM_spResult_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @EM_sql = CONCAT('SELECT R.* FROM (SELECT r.MRowID, r.ResultID, r.ResultDate, r.Memo1, r.Memo2, r.EOMRowID, IFNULL(o.OrderID, '''') AS OrderID, ',
                         'IFNULL(o.DepartID, '''') AS DepartID, IFNULL(b.ObjectName1, '''') AS ObjectName1, IFNULL(o.ModelID, '''') AS ModelID, ',
                         'r.MachineID, IFNULL(o.WorkID, '''') AS WorkID, IFNULL(w.WorkName1, '''') AS WorkName1, r.BranchID, r.Review, r.Reviewer, ',
                         'r.iResult, r.iApp, r.iClosed, r.TransID, r.CreatorID, r.CreatedDate FROM EM_tblResult r ',
                         'LEFT JOIN EM_tblOrder o ON o.MRowID = r.EOMRowID LEFT JOIN EM_tblWork w ON w.WorkID = o.WorkID ',
                         'LEFT JOIN CL_tblObjectList b ON b.ObjectID = o.DepartID) R ',
                         IFNULL(`Where`, ''), ' ORDER BY R.ResultDate, R.ResultID');
    PREPARE EM_stmt FROM @EM_sql;
    EXECUTE EM_stmt;
    DEALLOCATE PREPARE EM_stmt;
END //

CREATE PROCEDURE EM_spResult_Save(IN MRowID VARCHAR(20), IN ResultID VARCHAR(30), IN ResultDate DATE, IN Memo1 VARCHAR(500), IN Memo2 VARCHAR(500),
    IN EOMRowID VARCHAR(20), IN MachineID VARCHAR(25), IN BranchID VARCHAR(10), IN Review VARCHAR(500), IN Reviewer VARCHAR(100), IN iResult TINYINT,
    IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN FixedID VARCHAR(30), IN LenNo INT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN,
    IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vNo VARCHAR(30) DEFAULT IFNULL(ResultID, '');
    IF iSave = 2 OR vID = '' THEN
        SET vID = LEFT(REPLACE(UUID(), '-', ''), 20);
        IF IFNULL(IsAutoID, 0) OR vNo = '' THEN CALL EM_spNextID('EM_tblResult', 'ResultID', FixedID, LenNo, IsFront, vNo); END IF;
        INSERT INTO EM_tblResult (MRowID, TransID, CreatorID) VALUES (vID, 'ER', IFNULL(CreatorID, ''));
    END IF;
    UPDATE EM_tblResult r
       SET r.ResultID = vNo, r.ResultDate = ResultDate, r.Memo1 = IFNULL(Memo1, ''), r.Memo2 = IFNULL(Memo2, ''), r.EOMRowID = IFNULL(EOMRowID, ''),
           r.MachineID = IFNULL(MachineID, ''), r.BranchID = IFNULL(BranchID, ''), r.Review = IFNULL(Review, ''), r.Reviewer = IFNULL(Reviewer, ''),
           r.iResult = IFNULL(iResult, 0), r.iApp = IFNULL(iApp, 0)
     WHERE r.MRowID = vID;
    CALL EM_spDocMove('ER', vID, SessionID);
    SELECT vID AS MRowID, vNo AS ResultID, TRUE AS IsReturn;
END //

CREATE PROCEDURE EM_spResult_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE d FROM EM_tblDocDetail d WHERE d.Kind = 'ER' AND d.MRowID = MRowID;
    DELETE i FROM EM_tblDocItem i WHERE i.Kind = 'ER' AND i.MRowID = MRowID;
    DELETE r FROM EM_tblResult r WHERE r.MRowID = MRowID;
END //

CREATE PROCEDURE EM_spResultDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN) BEGIN CALL EM_spDocDetail_Load('ER', MRowID, IsTemp); END //
CREATE PROCEDURE EM_spResultItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN) BEGIN CALL EM_spDocItem_Load('ER', MRowID, IsTemp); END //
CREATE PROCEDURE EM_spResultDetail_Save(IN SessionID VARCHAR(20), IN ServiceID VARCHAR(20), IN StructureID VARCHAR(20), IN iStaff INT,
    IN Duration DECIMAL(18,2), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    CALL EM_spDocDetail_Save(SessionID, ServiceID, StructureID, iStaff, Duration, Remark1, Remark2, iRow);
END //
CREATE PROCEDURE EM_spResultItem_Save(IN SessionID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(25), IN SizeID VARCHAR(25),
    IN StructureID VARCHAR(20), IN QtyUM1 DECIMAL(18,4), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    CALL EM_spDocItem_Save(SessionID, ItemID, ColorID, SizeID, StructureID, QtyUM1, Remark1, Remark2, iRow);
END //

-- The order's steps and parts, brought into its result (the caller passes the order's MRowID).
CREATE PROCEDURE EM_spResultDetail_GEO(IN EOMRowID VARCHAR(20)) BEGIN CALL EM_spDocDetail_Load('EO', EOMRowID, 0); END //
CREATE PROCEDURE EM_spResultItem_GEO(IN EOMRowID VARCHAR(20)) BEGIN CALL EM_spDocItem_Load('EO', EOMRowID, 0); END //

DELIMITER ;

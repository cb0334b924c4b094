-- HT piece work: the sheets of pieces made by each employee, by day rows (HT22, HT_clsItemVert) or by day columns (HT21, HT_clsItemHori,
-- spread over the days on save), the group sheets of a day or a month (HT24/HT25, HT_clsItemGroup: the pieces, the staff who share
-- them and the shifts), the piece rates (HTP, HT_clsItemPrice: the rates and the staff they are for) and HT92's check. Every sheet
-- header stands in HT_tblItem, told apart by MenuID.

CREATE TABLE HT_tblItem (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    MenuID      VARCHAR(10)  NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    DepartID    VARCHAR(50)  NOT NULL DEFAULT '',
    KindID      VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID1   VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID2   VARCHAR(10)  NOT NULL DEFAULT '',
    ApplyID     VARCHAR(10)  NOT NULL DEFAULT '',
    Date1       DATE         NULL,
    Date2       DATE         NULL,
    WorkDate    DATE         NULL,
    IsShift     BOOLEAN      NOT NULL DEFAULT 0,
    IsBranch    BOOLEAN      NOT NULL DEFAULT 0,
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- The pieces: an employee's (EmpRowID) on a day, or a group sheet's (EmpRowID ''), or a rate sheet's with its prices.
CREATE TABLE HT_tblItemDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    WorkDate  DATE          NULL,
    MachineID VARCHAR(50)   NOT NULL DEFAULT '',
    SeriesID  VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    StepID    VARCHAR(50)   NOT NULL DEFAULT '',
    UMID      VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM     DECIMAL(18,4) NOT NULL DEFAULT 0,
    Price1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    Price2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    Price3    DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsNoTime  BOOLEAN       NOT NULL DEFAULT 0,
    IsNorm    BOOLEAN       NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID)
);

-- The staff of a group or rate sheet.
CREATE TABLE HT_tblItemEmp (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(20)   NOT NULL,
    IsNone    BOOLEAN       NOT NULL DEFAULT 0,
    WorkHour  DECIMAL(18,2) NOT NULL DEFAULT 0,
    SkillRate DECIMAL(18,4) NOT NULL DEFAULT 0,
    AbcRate   DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE HT_tblItemShift (
    RowID     INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)  NOT NULL DEFAULT '',
    SessionID VARCHAR(20)  NOT NULL DEFAULT '',
    ShiftID   VARCHAR(20)  NOT NULL,
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE HT_tblItemHoriStage (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    SessionID VARCHAR(20)   NOT NULL,
    EmpRowID  VARCHAR(20)   NOT NULL,
    MachineID VARCHAR(50)   NOT NULL DEFAULT '',
    SeriesID  VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    StepID    VARCHAR(50)   NOT NULL DEFAULT '',
    UMID      VARCHAR(50)   NOT NULL DEFAULT '',
    Days      TEXT          NOT NULL,
    KEY (SessionID)
);

DELIMITER //

CREATE PROCEDURE HT_spItem_Find(IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HT_sql = CONCAT('SELECT H.*, IFNULL(O.ObjectName1, '''') AS DepartName, ',
                         '(SELECT IFNULL(SUM(D.QtyUM), 0) FROM HT_tblItemDetail D WHERE D.MRowID = H.MRowID) AS QtyUM ',
                         'FROM HT_tblItem H LEFT JOIN CL_tblObjectList O ON O.ObjectID = H.DepartID WHERE H.MenuID = ?',
                         IF(TRIM(IFNULL(`Where`, '')) = '', '', CONCAT(' AND ', TRIM(LEADING 'WHERE' FROM TRIM(`Where`)))),
                         ' ORDER BY IFNULL(H.Date1, H.WorkDate) DESC, H.DepartID');
    PREPARE HT_stmt FROM @HT_sql;
    SET @HT_m = MenuID;
    EXECUTE HT_stmt USING @HT_m;
    DEALLOCATE PREPARE HT_stmt;
END //

-- Saves a header (a new one gets its key) and puts the lines, staff and shifts staged under SessionID in place of its old ones.
CREATE PROCEDURE HT_spItem_Save(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN KindID VARCHAR(10),
    IN Date1 DATE, IN Date2 DATE, IN WorkDate DATE, IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN ApplyID VARCHAR(10), IN IsShift BOOLEAN,
    IN IsBranch BOOLEAN, IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN iApp TINYINT, IN CreatorID VARCHAR(20), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HT_tblItem t WHERE t.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HT_tblItem (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HT_tblItem t
       SET t.MenuID = IFNULL(MenuID, ''), t.BranchID = IFNULL(BranchID, ''), t.DepartID = IFNULL(DepartID, ''), t.KindID = IFNULL(KindID, ''),
           t.Date1 = Date1, t.Date2 = Date2, t.WorkDate = WorkDate, t.PeriodID = HT_fnPeriodID(IFNULL(Date1, IFNULL(WorkDate, CURDATE()))),
           t.PeriodID1 = IFNULL(PeriodID1, ''), t.PeriodID2 = IFNULL(PeriodID2, ''), t.ApplyID = IFNULL(ApplyID, ''), t.IsShift = IFNULL(IsShift, 0),
           t.IsBranch = IFNULL(IsBranch, 0), t.Memo1 = IFNULL(Memo1, ''), t.Memo2 = IFNULL(Memo2, ''), t.iApp = IFNULL(iApp, 3)
     WHERE t.MRowID = vID;
    DELETE d FROM HT_tblItemDetail d WHERE d.MRowID = vID;
    DELETE d FROM HT_tblItemEmp d WHERE d.MRowID = vID;
    DELETE d FROM HT_tblItemShift d WHERE d.MRowID = vID;
    UPDATE HT_tblItemDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    UPDATE HT_tblItemEmp d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    UPDATE HT_tblItemShift d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HT_spItem_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE d FROM HT_tblItemDetail d WHERE d.MRowID = MRowID AND MRowID <> '';
    DELETE d FROM HT_tblItemEmp d WHERE d.MRowID = MRowID AND MRowID <> '';
    DELETE d FROM HT_tblItemShift d WHERE d.MRowID = MRowID AND MRowID <> '';
    DELETE t FROM HT_tblItem t WHERE t.MRowID = MRowID;
END //

-- HT_tmpItem's pieces with the names the grids show.
CREATE PROCEDURE HT_spItem_Out()
BEGIN
    SELECT d.RowID, d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.WorkDate, d.MachineID, '' AS MachineName1,
           d.SeriesID, IFNULL(s.SeriesName1, '') AS SeriesName1, d.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, d.StepID, '' AS StepName1,
           d.UMID, d.UMID AS UMID1, d.UMID AS UMID2, d.UMID AS UMID3, 0 AS iItem, d.QtyUM, d.Price1, d.Price2, d.Price3, d.IsNoTime, d.IsNorm, d.Remark, '' AS CheckText, '' AS PrintID
      FROM HT_tmpItem d LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID LEFT JOIN CL_tblItemSeries s ON s.SeriesID = d.SeriesID
      LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     ORDER BY e.EmpID, d.WorkDate, d.RowID;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItem;
END //

CREATE PROCEDURE HT_spItem_Load(IN MRowID VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItem;
    CREATE TEMPORARY TABLE HT_tmpItem AS SELECT d.* FROM HT_tblItemDetail d WHERE d.MRowID = IFNULL(MRowID, '') AND IFNULL(MRowID, '') <> '';
    CALL HT_spItem_Out();
END //

-- A sheet's staff with their names.
CREATE PROCEDURE HT_spItemEmp_Load(IN MRowID VARCHAR(20))
BEGIN
    SELECT d.RowID, d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.IsNone, d.WorkHour, d.SkillRate, d.AbcRate, d.Remark
      FROM HT_tblItemEmp d LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE d.MRowID = IFNULL(MRowID, '') AND IFNULL(MRowID, '') <> '' ORDER BY e.EmpID;
END //

-- The pieces of a sheet that AP_ImportExcel saved as z<OutputName>_<Name>: of EmpID, WorkDate, MachineID, SeriesID, ItemID, StepID, UMID, QtyUM,
-- Price1..Price3, IsNoTime, IsNorm and Remark, the columns that the sheet holds; the others are blank.
CREATE PROCEDURE HT_spItem_Imp(IN OutputName VARCHAR(100), IN Name VARCHAR(64))
BEGIN
    DECLARE vZ VARCHAR(200) DEFAULT CONCAT('z', REPLACE(OutputName, '`', ''), '_', Name);
    SELECT GROUP_CONCAT(CONCAT(IF(c.COLUMN_NAME IS NULL, k.Blank, CONCAT('s.', k.Col)), ' AS ', k.Col) ORDER BY k.Pos SEPARATOR ', ') INTO @HT_cols
      FROM (SELECT 1 AS Pos, 'EmpID' AS Col, '''''' AS Blank UNION ALL SELECT 2, 'WorkDate', 'CAST(NULL AS DATE)' UNION ALL SELECT 3, 'MachineID', ''''''
            UNION ALL SELECT 4, 'SeriesID', '''''' UNION ALL SELECT 5, 'ItemID', '''''' UNION ALL SELECT 6, 'StepID', '''''' UNION ALL SELECT 7, 'UMID', ''''''
            UNION ALL SELECT 8, 'QtyUM', '0' UNION ALL SELECT 9, 'Price1', '0' UNION ALL SELECT 10, 'Price2', '0' UNION ALL SELECT 11, 'Price3', '0'
            UNION ALL SELECT 12, 'IsNoTime', 'FALSE' UNION ALL SELECT 13, 'IsNorm', 'FALSE' UNION ALL SELECT 14, 'Remark', '''''') k
      LEFT JOIN information_schema.COLUMNS c ON c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = vZ AND c.COLUMN_NAME = k.Col;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItem;
    SET @HT_sql = CONCAT('CREATE TEMPORARY TABLE HT_tmpItem AS SELECT 0 AS RowID, IFNULL(e.EmpRowID, '''') AS EmpRowID, s.* FROM (SELECT ', @HT_cols,
                         ' FROM `', vZ, '` s) s LEFT JOIN HR_tblEmpList e ON e.EmpID = s.EmpID');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
    CALL HT_spItem_Out();
END //

-- ---------------------------------------------------------------- HT22 by day rows
CREATE PROCEDURE HT_spItemVert_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    CALL HT_spItem_Find(MenuID, `Where`);
END //

CREATE PROCEDURE HT_spItemVert_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN KindID VARCHAR(10), IN Date1 DATE, IN Date2 DATE,
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    CALL HT_spItem_Save(MRowID, MenuID, BranchID, DepartID, KindID, Date1, Date2, NULL, '', '', '', 0, 0, Memo1, Memo2, iApp, CreatorID, SessionID);
END //

CREATE PROCEDURE HT_spItemVert_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    CALL HT_spItem_Del(MRowID);
END //

CREATE PROCEDURE HT_spItemVertDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    CALL HT_spItem_Load(MRowID);
END //

CREATE PROCEDURE HT_spItemVertDetail_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN WorkDate DATE, IN MachineID VARCHAR(50), IN SeriesID VARCHAR(50),
    IN ItemID VARCHAR(50), IN StepID VARCHAR(50), IN UMID VARCHAR(50), IN QtyUM DECIMAL(18,4), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO HT_tblItemDetail (SessionID, EmpRowID, WorkDate, MachineID, SeriesID, ItemID, StepID, UMID, QtyUM, Remark)
    VALUES (SessionID, IFNULL(EmpRowID, ''), WorkDate, IFNULL(MachineID, ''), IFNULL(SeriesID, ''), IFNULL(ItemID, ''), IFNULL(StepID, ''), IFNULL(UMID, ''),
            IFNULL(QtyUM, 0), IFNULL(Remark, ''));
END //

-- The lines staged under SessionID, then a blank line on Date1 for each item (IsItem) or series picked under SessionID (CZ_tblSelectedList).
CREATE PROCEDURE HT_spItemVertDetail_Get(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN IsItem BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItem;
    CREATE TEMPORARY TABLE HT_tmpItem AS
    SELECT d.RowID, d.EmpRowID, d.WorkDate, d.MachineID, d.SeriesID, d.ItemID, d.StepID, d.UMID, d.QtyUM, d.Price1, d.Price2, d.Price3, d.IsNoTime, d.IsNorm, d.Remark
      FROM HT_tblItemDetail d WHERE d.SessionID = SessionID AND d.MRowID = ''
    UNION ALL
    SELECT 0, '', Date1, '', IF(IsItem, IFNULL(i.SeriesID, ''), z.EntryID), IF(IsItem, z.EntryID, ''), '', IFNULL(IF(IsItem, i.UMID, s.UMID), ''), 0, 0, 0, 0, FALSE, FALSE, ''
      FROM CZ_tblSelectedList z LEFT JOIN CL_tblItemList i ON i.ItemID = z.EntryID LEFT JOIN CL_tblItemSeries s ON s.SeriesID = z.EntryID
     WHERE z.SessionID = SessionID;
    DELETE d FROM HT_tblItemDetail d WHERE d.SessionID = SessionID AND d.MRowID = '';
    CALL HT_spItem_Out();
END //

CREATE PROCEDURE HT_spItemVertDetail_Imp(IN OutputName VARCHAR(100), IN Date1 DATE, IN Date2 DATE)
BEGIN
    CALL HT_spItem_Imp(OutputName, 'HT_tmpItemVert');
END //

-- Pieces read from Excel (Src: EmpID, WorkDate, MachineID, SeriesID, ItemID, StepID, UMID, QtyUM) as a sheet of MenuID a department (the
-- employee's on Date2); lines naming an employee, item or series not on the lists, or a day outside Date1..Date2, come back and nothing is
-- saved; else nothing comes back.
CREATE PROCEDURE HT_spItem_ImpLines(IN MenuID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(20), IN Src TEXT)
BEGIN
    CALL HR_spEmpList_OnDate(Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItem;
    SET @HT_sql = CONCAT('CREATE TEMPORARY TABLE HT_tmpItem AS SELECT CAST(s.EmpID AS CHAR(20)) AS EmpID, CAST(s.WorkDate AS DATE) AS WorkDate, ',
                         'CAST(IFNULL(s.MachineID, '''') AS CHAR(50)) AS MachineID, CAST(IFNULL(s.SeriesID, '''') AS CHAR(50)) AS SeriesID, ',
                         'CAST(IFNULL(s.ItemID, '''') AS CHAR(50)) AS ItemID, CAST(IFNULL(s.StepID, '''') AS CHAR(50)) AS StepID, CAST(IFNULL(s.UMID, '''') AS CHAR(50)) AS UMID, ',
                         'CAST(IFNULL(s.QtyUM, 0) AS DECIMAL(18,4)) AS QtyUM, e.EmpRowID, IFNULL(e.BranchID3, '''') AS BranchID, IFNULL(e.DepartID3, '''') AS DepartID, ',
                         'IFNULL(e.EmpName, '''') AS EmpName, CAST('''' AS CHAR(100)) AS Error FROM (', Src, ') s LEFT JOIN HR_tmpEmp e ON e.EmpID = s.EmpID');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    UPDATE HT_tmpItem i
       SET i.Error = CASE WHEN i.EmpRowID IS NULL THEN N'Mã nhân viên chưa có'
                          WHEN i.ItemID <> '' AND NOT EXISTS (SELECT 1 FROM CL_tblItemList x WHERE x.ItemID = i.ItemID) THEN N'Mã sản phẩm chưa có'
                          WHEN i.SeriesID <> '' AND NOT EXISTS (SELECT 1 FROM CL_tblItemSeries x WHERE x.SeriesID = i.SeriesID) THEN N'Mã dòng sản phẩm chưa có'
                          WHEN (i.ItemID = '') = (i.SeriesID = '') THEN N'Nhập dòng sản phẩm hoặc sản phẩm'
                          WHEN i.WorkDate IS NULL OR i.WorkDate NOT BETWEEN Date1 AND Date2 THEN N'Ngày ngoài khoảng nhập' ELSE '' END;
    IF NOT EXISTS (SELECT 1 FROM HT_tmpItem i WHERE i.Error <> '') THEN
        DROP TEMPORARY TABLE IF EXISTS HT_tmpImpSheet;
        CREATE TEMPORARY TABLE HT_tmpImpSheet AS SELECT DISTINCT i.BranchID, i.DepartID, CAST('' AS CHAR(20)) AS MRowID FROM HT_tmpItem i;
        UPDATE HT_tmpImpSheet h SET h.MRowID = LEFT(REPLACE(UUID(), '-', ''), 20);
        INSERT INTO HT_tblItem (MRowID, MenuID, BranchID, DepartID, PeriodID, Date1, Date2, Memo1, CreatorID)
        SELECT h.MRowID, MenuID, h.BranchID, h.DepartID, HT_fnPeriodID(Date1), Date1, Date2, N'Nhập từ Excel', IFNULL(CreatorID, '') FROM HT_tmpImpSheet h;
        INSERT INTO HT_tblItemDetail (MRowID, EmpRowID, WorkDate, MachineID, SeriesID, ItemID, StepID, UMID, QtyUM)
        SELECT h.MRowID, i.EmpRowID, i.WorkDate, i.MachineID, i.SeriesID, i.ItemID, i.StepID, i.UMID, i.QtyUM
          FROM HT_tmpItem i JOIN HT_tmpImpSheet h ON h.BranchID = i.BranchID AND h.DepartID = i.DepartID;
        DROP TEMPORARY TABLE IF EXISTS HT_tmpImpSheet;
    END IF;
    SELECT i.EmpID, i.EmpName, i.WorkDate, i.SeriesID, i.ItemID, i.Error FROM HT_tmpItem i WHERE i.Error <> '' ORDER BY i.EmpID, i.WorkDate;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItem;
END //

-- HT22's pieces from z<OutputName>_HT_tmpItemVert, by day rows.
CREATE PROCEDURE HT_spItemVert_Imp(IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_spItem_ImpLines('HT22', Date1, Date2, CreatorID, CONCAT('SELECT * FROM `z', REPLACE(OutputName, '`', ''), '_HT_tmpItemVert`'));
END //

CREATE PROCEDURE HT_prtItemVert(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT h.MRowID, h.MenuID, h.BranchID, h.DepartID, h.Date1, h.Date2, h.WorkDate, h.Memo1, e.EmpID, e.EmpName, d.WorkDate AS LineDate, d.SeriesID, d.ItemID,
           d.StepID, d.UMID, d.QtyUM, d.Price1, d.Remark
      FROM HT_tblItem h JOIN CZ_tblSelectedList z ON z.SessionID = SessionID AND z.MRowID = h.MRowID
      JOIN HT_tblItemDetail d ON d.MRowID = h.MRowID LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     ORDER BY h.MRowID, e.EmpID, d.WorkDate;
    CALL HT_spOutput(OutputName, 'HT_prtItem', FALSE);
END //

CREATE PROCEDURE HT_prtItemHori(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_prtItemVert(SessionID, OutputName);
END //

CREATE PROCEDURE HT_prtItemGroup(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_prtItemVert(SessionID, OutputName);
END //

CREATE PROCEDURE HT_prtItemPrice(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_prtItemVert(SessionID, OutputName);
END //

-- ---------------------------------------------------------------- HT21 by day columns (Day01..Day31 of Date1's month)
CREATE PROCEDURE HT_spItemHori_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    CALL HT_spItem_Find(MenuID, `Where`);
END //

CREATE PROCEDURE HT_spItemHori_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN KindID VARCHAR(10), IN Date1 DATE, IN Date2 DATE,
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE d DATE DEFAULT Date1;
    WHILE d <= Date2 DO
        INSERT INTO HT_tblItemDetail (SessionID, EmpRowID, WorkDate, MachineID, SeriesID, ItemID, StepID, UMID, QtyUM)
        SELECT g.SessionID, g.EmpRowID, d, g.MachineID, g.SeriesID, g.ItemID, g.StepID, g.UMID, g.V
          FROM (SELECT h.*, CAST(IFNULL(JSON_VALUE(h.Days, CONCAT('$[', DAY(d) - 1, ']')), 0) AS DECIMAL(18,4)) AS V FROM HT_tblItemHoriStage h WHERE h.SessionID = SessionID) g
         WHERE g.V <> 0;
        SET d = d + INTERVAL 1 DAY;
    END WHILE;
    DELETE h FROM HT_tblItemHoriStage h WHERE h.SessionID = SessionID;
    CALL HT_spItem_Save(MRowID, MenuID, BranchID, DepartID, KindID, Date1, Date2, NULL, '', '', '', 0, 0, Memo1, Memo2, iApp, CreatorID, SessionID);
END //

CREATE PROCEDURE HT_spItemHori_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    CALL HT_spItem_Del(MRowID);
END //

CREATE PROCEDURE HT_spItemHori_Out()
BEGIN
    DECLARE i INT DEFAULT 1;
    SET @HT_cols = '';
    WHILE i <= 31 DO
        SET @HT_cols = CONCAT(@HT_cols, ', CAST(SUM(IF(DAY(d.WorkDate) = ', i, ', d.QtyUM, 0)) AS DECIMAL(18,4)) AS Day', LPAD(i, 2, '0'));
        SET i = i + 1;
    END WHILE;
    SET @HT_sql = CONCAT('SELECT d.EmpRowID, IFNULL(e.EmpID, '''') AS EmpID, IFNULL(e.EmpName, '''') AS EmpName, d.MachineID, '''' AS MachineName1, d.SeriesID, ',
                         'IFNULL(s.SeriesName1, '''') AS SeriesName1, d.ItemID, IFNULL(i.ItemName1, '''') AS ItemName1, d.StepID, '''' AS StepName1, d.UMID, d.UMID AS UMID1, ',
                         ''''' AS CheckText, '''' AS PrintID', @HT_cols, ', CAST(SUM(d.QtyUM) AS DECIMAL(18,4)) AS QtyUM FROM HT_tmpItem d ',
                         'LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID LEFT JOIN CL_tblItemSeries s ON s.SeriesID = d.SeriesID ',
                         'LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID GROUP BY d.EmpRowID, e.EmpID, e.EmpName, d.MachineID, d.SeriesID, s.SeriesName1, ',
                         'd.ItemID, i.ItemName1, d.StepID, d.UMID ORDER BY e.EmpID');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItem;
END //

CREATE PROCEDURE HT_spItemHoriDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItem;
    CREATE TEMPORARY TABLE HT_tmpItem AS SELECT d.* FROM HT_tblItemDetail d WHERE d.MRowID = IFNULL(MRowID, '') AND IFNULL(MRowID, '') <> '';
    CALL HT_spItemHori_Out();
END //

CREATE PROCEDURE HT_spItemHoriDetail_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN MachineID VARCHAR(50), IN SeriesID VARCHAR(50), IN ItemID VARCHAR(50),
    IN StepID VARCHAR(50), IN UMID VARCHAR(50),
    IN Day01 DECIMAL(18,4), IN Day02 DECIMAL(18,4), IN Day03 DECIMAL(18,4), IN Day04 DECIMAL(18,4), IN Day05 DECIMAL(18,4), IN Day06 DECIMAL(18,4),
    IN Day07 DECIMAL(18,4), IN Day08 DECIMAL(18,4), IN Day09 DECIMAL(18,4), IN Day10 DECIMAL(18,4), IN Day11 DECIMAL(18,4), IN Day12 DECIMAL(18,4),
    IN Day13 DECIMAL(18,4), IN Day14 DECIMAL(18,4), IN Day15 DECIMAL(18,4), IN Day16 DECIMAL(18,4), IN Day17 DECIMAL(18,4), IN Day18 DECIMAL(18,4),
    IN Day19 DECIMAL(18,4), IN Day20 DECIMAL(18,4), IN Day21 DECIMAL(18,4), IN Day22 DECIMAL(18,4), IN Day23 DECIMAL(18,4), IN Day24 DECIMAL(18,4),
    IN Day25 DECIMAL(18,4), IN Day26 DECIMAL(18,4), IN Day27 DECIMAL(18,4), IN Day28 DECIMAL(18,4), IN Day29 DECIMAL(18,4), IN Day30 DECIMAL(18,4),
    IN Day31 DECIMAL(18,4))
BEGIN
    INSERT INTO HT_tblItemHoriStage (SessionID, EmpRowID, MachineID, SeriesID, ItemID, StepID, UMID, Days)
    VALUES (SessionID, IFNULL(EmpRowID, ''), IFNULL(MachineID, ''), IFNULL(SeriesID, ''), IFNULL(ItemID, ''), IFNULL(StepID, ''), IFNULL(UMID, ''),
            JSON_ARRAY(IFNULL(Day01, 0), IFNULL(Day02, 0), IFNULL(Day03, 0), IFNULL(Day04, 0), IFNULL(Day05, 0), IFNULL(Day06, 0), IFNULL(Day07, 0), IFNULL(Day08, 0),
                       IFNULL(Day09, 0), IFNULL(Day10, 0), IFNULL(Day11, 0), IFNULL(Day12, 0), IFNULL(Day13, 0), IFNULL(Day14, 0), IFNULL(Day15, 0), IFNULL(Day16, 0),
                       IFNULL(Day17, 0), IFNULL(Day18, 0), IFNULL(Day19, 0), IFNULL(Day20, 0), IFNULL(Day21, 0), IFNULL(Day22, 0), IFNULL(Day23, 0), IFNULL(Day24, 0),
                       IFNULL(Day25, 0), IFNULL(Day26, 0), IFNULL(Day27, 0), IFNULL(Day28, 0), IFNULL(Day29, 0), IFNULL(Day30, 0), IFNULL(Day31, 0)));
END //

CREATE PROCEDURE HT_spItemHoriDetail_Get(IN SessionID VARCHAR(20), IN IsItem BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItem;
    CREATE TEMPORARY TABLE HT_tmpItem AS
    WITH RECURSIVE n (i) AS (SELECT 1 UNION ALL SELECT n.i + 1 FROM n WHERE n.i < 31)
    SELECT h.EmpRowID, DATE '2000-01-01' + INTERVAL n.i - 1 DAY AS WorkDate, h.MachineID, h.SeriesID, h.ItemID, h.StepID, h.UMID,
           CAST(IFNULL(JSON_VALUE(h.Days, CONCAT('$[', n.i - 1, ']')), 0) AS DECIMAL(18,4)) AS QtyUM
      FROM HT_tblItemHoriStage h JOIN n WHERE h.SessionID = SessionID
    UNION ALL
    SELECT '', NULL, '', IF(IsItem, IFNULL(i.SeriesID, ''), z.EntryID), IF(IsItem, z.EntryID, ''), '', IFNULL(IF(IsItem, i.UMID, s.UMID), ''), 0
      FROM CZ_tblSelectedList z LEFT JOIN CL_tblItemList i ON i.ItemID = z.EntryID LEFT JOIN CL_tblItemSeries s ON s.SeriesID = z.EntryID
     WHERE z.SessionID = SessionID;
    DELETE h FROM HT_tblItemHoriStage h WHERE h.SessionID = SessionID;
    CALL HT_spItemHori_Out();
END //

CREATE PROCEDURE HT_spItemHoriDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HT_sql = CONCAT('SELECT e.EmpRowID, e.EmpName, s.* FROM `z', REPLACE(OutputName, '`', ''), '_HT_tmpItemHori` s JOIN HR_tblEmpList e ON e.EmpID = s.EmpID');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
END //

-- HT21's pieces from z<OutputName>_HT_tmpItemHori, by day columns (Day01..Day31 of Date1's month): a line a day with pieces.
CREATE PROCEDURE HT_spItemHori_Imp(IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE i INT DEFAULT 1;
    DECLARE vSrc TEXT DEFAULT '';
    SET @HT_month = Date1 - INTERVAL DAY(Date1) - 1 DAY;
    WHILE i <= 31 DO
        SET vSrc = CONCAT(vSrc, IF(i = 1, '', ' UNION ALL '), 'SELECT s.EmpID, @HT_month + INTERVAL ', i - 1, ' DAY AS WorkDate, s.MachineID, s.SeriesID, ',
                          's.ItemID, s.StepID, s.UMID, s.Day', LPAD(i, 2, '0'), ' AS QtyUM FROM `z', REPLACE(OutputName, '`', ''), '_HT_tmpItemHori` s ',
                          'WHERE IFNULL(s.Day', LPAD(i, 2, '0'), ', 0) <> 0');
        SET i = i + 1;
    END WHILE;
    CALL HT_spItem_ImpLines('HT21', Date1, Date2, CreatorID, vSrc);
END //

-- ---------------------------------------------------------------- HT24/HT25 group sheets
CREATE PROCEDURE HT_spItemGroup_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    CALL HT_spItem_Find(MenuID, `Where`);
END //

CREATE PROCEDURE HT_spItemGroup_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN WorkDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN IsShift BOOLEAN, IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    CALL HT_spItem_Save(MRowID, MenuID, BranchID, DepartID, '', NULL, NULL, WorkDate, '', '', '', IsShift, 0, Memo1, Memo2, iApp, CreatorID, SessionID);
END //

CREATE PROCEDURE HT_spItemGroup_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    CALL HT_spItem_Del(MRowID);
END //

CREATE PROCEDURE HT_spItemGroupItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    CALL HT_spItem_Load(MRowID);
END //

CREATE PROCEDURE HT_spItemGroupItem_Save(IN SessionID VARCHAR(20), IN MachineID VARCHAR(50), IN SeriesID VARCHAR(50), IN ItemID VARCHAR(50), IN StepID VARCHAR(50),
    IN UMID VARCHAR(50), IN QtyUM DECIMAL(18,4), IN Remark VARCHAR(250))
BEGIN
    CALL HT_spItemVertDetail_Save(SessionID, '', NULL, MachineID, SeriesID, ItemID, StepID, UMID, QtyUM, Remark);
END //

CREATE PROCEDURE HT_spItemGroupItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL HT_spItem_Imp(OutputName, 'HT_tmpItemGroupItem');
END //

CREATE PROCEDURE HT_spItemGroupEmp_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    CALL HT_spItemEmp_Load(MRowID);
END //

CREATE PROCEDURE HT_spItemGroupEmp_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN IsNone BOOLEAN, IN WorkHour DECIMAL(18,2), IN SkillRate DECIMAL(18,4),
    IN AbcRate DECIMAL(18,4), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO HT_tblItemEmp (SessionID, EmpRowID, IsNone, WorkHour, SkillRate, AbcRate, Remark)
    VALUES (SessionID, EmpRowID, IFNULL(IsNone, 0), IFNULL(WorkHour, 0), IFNULL(SkillRate, 0), IFNULL(AbcRate, 0), IFNULL(Remark, ''));
END //

CREATE PROCEDURE HT_spItemGroupEmp_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HT_sql = CONCAT('SELECT 0 AS RowID, e.EmpRowID, e.EmpID, e.EmpName, FALSE AS IsNone, IFNULL(s.WorkHour, 0) AS WorkHour, 0 AS SkillRate, 0 AS AbcRate, '''' AS Remark ',
                         'FROM `z', REPLACE(OutputName, '`', ''), '_HT_tmpItemGroupEmp` s JOIN HR_tblEmpList e ON e.EmpID = s.EmpID');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
END //

CREATE PROCEDURE HT_spItemGroupShift_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.ShiftID, IFNULL(s.ShiftName1, '') AS ShiftName1 FROM HT_tblItemShift d LEFT JOIN HT_tblShiftList s ON s.ShiftID = d.ShiftID
     WHERE d.MRowID = IFNULL(MRowID, '') AND IFNULL(MRowID, '') <> '' ORDER BY d.ShiftID;
END //

CREATE PROCEDURE HT_spItemGroupShift_Save(IN SessionID VARCHAR(20), IN ShiftID VARCHAR(20))
BEGIN
    INSERT INTO HT_tblItemShift (SessionID, ShiftID) VALUES (SessionID, IFNULL(ShiftID, ''));
END //

-- HT24/HT25's group sheets from z<OutputName>_HT_tmpItemGroupItem (DepartID, WorkDate, MachineID, SeriesID, ItemID, StepID, UMID, QtyUM) and,
-- where the workbook holds it, z<OutputName>_HT_tmpItemGroupEmp (DepartID, WorkDate, EmpID, WorkHour): a sheet a department and day (HT25: a
-- department on Date2), with its staff. Lines naming a department, item, series or employee not on the lists, or a day outside Date1..Date2,
-- come back and nothing is saved; else nothing comes back.
CREATE PROCEDURE HT_spItemGroup_Imp(IN MenuID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vZ VARCHAR(200) DEFAULT CONCAT('z', REPLACE(OutputName, '`', ''), '_HT_tmpItemGroup');
    SET @HT_month = IF(MenuID = 'HT25', Date2, NULL);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItem;
    SET @HT_sql = CONCAT('CREATE TEMPORARY TABLE HT_tmpItem AS SELECT CAST(IFNULL(s.DepartID, '''') AS CHAR(50)) AS DepartID, ',
                         'CAST(IFNULL(@HT_month, s.WorkDate) AS DATE) AS WorkDate, CAST('''' AS CHAR(20)) AS EmpID, CAST(IFNULL(s.MachineID, '''') AS CHAR(50)) AS MachineID, ',
                         'CAST(IFNULL(s.SeriesID, '''') AS CHAR(50)) AS SeriesID, CAST(IFNULL(s.ItemID, '''') AS CHAR(50)) AS ItemID, ',
                         'CAST(IFNULL(s.StepID, '''') AS CHAR(50)) AS StepID, CAST(IFNULL(s.UMID, '''') AS CHAR(50)) AS UMID, CAST(IFNULL(s.QtyUM, 0) AS DECIMAL(18,4)) AS QtyUM, ',
                         'CAST(NULL AS CHAR(20)) AS EmpRowID, CAST(0 AS DECIMAL(18,2)) AS WorkHour, CAST('''' AS CHAR(100)) AS Error FROM `', vZ, 'Item` s');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
    IF EXISTS (SELECT 1 FROM information_schema.TABLES t WHERE t.TABLE_SCHEMA = DATABASE() AND t.TABLE_NAME = CONCAT(vZ, 'Emp')) THEN
        SET @HT_sql = CONCAT('INSERT INTO HT_tmpItem (DepartID, WorkDate, EmpID, EmpRowID, WorkHour, Error) SELECT IFNULL(s.DepartID, ''''), ',
                             'IFNULL(@HT_month, s.WorkDate), IFNULL(s.EmpID, ''''), IFNULL(e.EmpRowID, ''''), IFNULL(s.WorkHour, 0), ',
                             'IF(e.EmpRowID IS NULL, N''Mã nhân viên chưa có'', '''') FROM `', vZ, 'Emp` s LEFT JOIN HR_tblEmpList e ON e.EmpID = s.EmpID');
        PREPARE HT_stmt FROM @HT_sql;
        EXECUTE HT_stmt;
        DEALLOCATE PREPARE HT_stmt;
    END IF;
    UPDATE HT_tmpItem i
       SET i.Error = CASE WHEN i.Error <> '' THEN i.Error
                          WHEN NOT EXISTS (SELECT 1 FROM CL_tblObjectList x WHERE x.ObjectID = i.DepartID AND x.IsDepartment = 1) THEN N'Mã bộ phận chưa có'
                          WHEN i.WorkDate IS NULL OR i.WorkDate NOT BETWEEN Date1 AND Date2 THEN N'Ngày ngoài khoảng nhập'
                          WHEN i.EmpRowID IS NOT NULL THEN ''
                          WHEN i.ItemID <> '' AND NOT EXISTS (SELECT 1 FROM CL_tblItemList x WHERE x.ItemID = i.ItemID) THEN N'Mã sản phẩm chưa có'
                          WHEN i.SeriesID <> '' AND NOT EXISTS (SELECT 1 FROM CL_tblItemSeries x WHERE x.SeriesID = i.SeriesID) THEN N'Mã dòng sản phẩm chưa có'
                          WHEN (i.ItemID = '') = (i.SeriesID = '') THEN N'Nhập dòng sản phẩm hoặc sản phẩm' ELSE '' END;
    IF NOT EXISTS (SELECT 1 FROM HT_tmpItem i WHERE i.Error <> '') THEN
        DROP TEMPORARY TABLE IF EXISTS HT_tmpImpSheet;
        CREATE TEMPORARY TABLE HT_tmpImpSheet AS SELECT DISTINCT i.DepartID, i.WorkDate, CAST('' AS CHAR(20)) AS MRowID FROM HT_tmpItem i WHERE i.EmpRowID IS NULL;
        UPDATE HT_tmpImpSheet h SET h.MRowID = LEFT(REPLACE(UUID(), '-', ''), 20);
        INSERT INTO HT_tblItem (MRowID, MenuID, BranchID, DepartID, PeriodID, WorkDate, Memo1, CreatorID)
        SELECT h.MRowID, MenuID, IFNULL((SELECT o.BranchID FROM CL_tblObjectDepart o WHERE o.ObjectID = h.DepartID), ''), h.DepartID, HT_fnPeriodID(h.WorkDate),
               h.WorkDate, N'Nhập từ Excel', IFNULL(CreatorID, '') FROM HT_tmpImpSheet h;
        INSERT INTO HT_tblItemDetail (MRowID, MachineID, SeriesID, ItemID, StepID, UMID, QtyUM)
        SELECT h.MRowID, i.MachineID, i.SeriesID, i.ItemID, i.StepID, i.UMID, i.QtyUM
          FROM HT_tmpItem i JOIN HT_tmpImpSheet h ON h.DepartID = i.DepartID AND h.WorkDate = i.WorkDate WHERE i.EmpRowID IS NULL;
        INSERT INTO HT_tblItemEmp (MRowID, EmpRowID, WorkHour)
        SELECT h.MRowID, i.EmpRowID, i.WorkHour FROM HT_tmpItem i JOIN HT_tmpImpSheet h ON h.DepartID = i.DepartID AND h.WorkDate = i.WorkDate
         WHERE i.EmpRowID IS NOT NULL;
        DROP TEMPORARY TABLE IF EXISTS HT_tmpImpSheet;
    END IF;
    SELECT i.DepartID, i.EmpID, i.WorkDate, i.SeriesID, i.ItemID, i.Error FROM HT_tmpItem i WHERE i.Error <> '' ORDER BY i.DepartID, i.WorkDate;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItem;
END //

-- ---------------------------------------------------------------- HTP piece rates
CREATE PROCEDURE HT_spItemPrice_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    CALL HT_spItem_Find(MenuID, `Where`);
END //

CREATE PROCEDURE HT_spItemPrice_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN ApplyID VARCHAR(10),
    IN KindID VARCHAR(10), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN IsBranch BOOLEAN, IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT,
    IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    CALL HT_spItem_Save(MRowID, MenuID, BranchID, '', KindID, (SELECT p.Date1 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID1),
                        (SELECT p.Date2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID2), NULL, PeriodID1, PeriodID2, ApplyID, 0, IsBranch, Memo1, Memo2,
                        iApp, CreatorID, SessionID);
END //

CREATE PROCEDURE HT_spItemPrice_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    CALL HT_spItem_Del(MRowID);
END //

CREATE PROCEDURE HT_spItemPriceItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    CALL HT_spItem_Load(MRowID);
END //

CREATE PROCEDURE HT_spItemPriceItem_Save(IN SessionID VARCHAR(20), IN MachineID VARCHAR(50), IN SeriesID VARCHAR(50), IN ItemID VARCHAR(50), IN StepID VARCHAR(50),
    IN UMID VARCHAR(50), IN QtyUM DECIMAL(18,4), IN Price1 DECIMAL(18,4), IN Price2 DECIMAL(18,4), IN Price3 DECIMAL(18,4), IN IsNoTime BOOLEAN, IN IsNorm BOOLEAN)
BEGIN
    INSERT INTO HT_tblItemDetail (SessionID, MachineID, SeriesID, ItemID, StepID, UMID, QtyUM, Price1, Price2, Price3, IsNoTime, IsNorm)
    VALUES (SessionID, IFNULL(MachineID, ''), IFNULL(SeriesID, ''), IFNULL(ItemID, ''), IFNULL(StepID, ''), IFNULL(UMID, ''), IFNULL(QtyUM, 0),
            IFNULL(Price1, 0), IFNULL(Price2, 0), IFNULL(Price3, 0), IFNULL(IsNoTime, 0), IFNULL(IsNorm, 0));
END //

CREATE PROCEDURE HT_spItemPriceItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL HT_spItem_Imp(OutputName, 'HT_tmpItemPrice');
END //

CREATE PROCEDURE HT_spItemPriceEmp_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    CALL HT_spItemEmp_Load(MRowID);
END //

CREATE PROCEDURE HT_spItemPriceEmp_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20))
BEGIN
    INSERT INTO HT_tblItemEmp (SessionID, EmpRowID) VALUES (SessionID, EmpRowID);
END //

-- ---------------------------------------------------------------- HT92: the period's pieces an employee and item, with the sheet they stand on
CREATE PROCEDURE HT_spViewCheck21(IN PeriodID VARCHAR(10), IN BranchID VARCHAR(250), IN DepartID VARCHAR(250), IN EmpID VARCHAR(250))
BEGIN
    SELECT h.MenuID, h.MRowID AS HTMRowID, h.DepartID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.SeriesID, IFNULL(s.SeriesName1, '') AS SeriesName1,
           d.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, d.UMID, SUM(d.QtyUM) AS QtyUM
      FROM HT_tblItem h JOIN HT_tblItemDetail d ON d.MRowID = h.MRowID LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN CL_tblItemSeries s ON s.SeriesID = d.SeriesID LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     WHERE h.PeriodID = PeriodID AND h.MenuID <> 'HTP' AND HT_fnIn('', 'ADB', h.BranchID, BranchID) AND HT_fnIn('', 'ADD', h.DepartID, DepartID)
       AND HT_fnIn('', 'HRE', IFNULL(e.EmpID, ''), EmpID)
     GROUP BY h.MenuID, h.MRowID, h.DepartID, e.EmpID, e.EmpName, d.SeriesID, s.SeriesName1, d.ItemID, i.ItemName1, d.UMID
     ORDER BY e.EmpID, d.ItemID;
END //

-- The rate of a piece of the period for an employee (NULL when none): the latest rate sheet (HTP) in force with its item, series and step,
-- a sheet whose staff names the employee before one that names no staff, and none whose staff leaves him out: its price pPrice (1 to 3).
-- HS's pay run prices by Price1.
CREATE FUNCTION HT_fnItemPrice(pPeriodID VARCHAR(10), pEmpRowID VARCHAR(20), pItemID VARCHAR(50), pSeriesID VARCHAR(50), pStepID VARCHAR(50),
    pPrice TINYINT) RETURNS DECIMAL(18,4) READS SQL DATA
BEGIN
    RETURN (SELECT CASE pPrice WHEN 2 THEN x.Price2 WHEN 3 THEN x.Price3 ELSE x.Price1 END FROM HT_tblItem p JOIN HT_tblItemDetail x ON x.MRowID = p.MRowID
              LEFT JOIN HT_tblItemEmp m ON m.MRowID = p.MRowID AND m.EmpRowID = pEmpRowID
             WHERE p.MenuID = 'HTP' AND x.ItemID = pItemID AND x.SeriesID = pSeriesID AND x.StepID = pStepID
               AND (m.EmpRowID IS NOT NULL OR NOT EXISTS (SELECT 1 FROM HT_tblItemEmp n WHERE n.MRowID = p.MRowID))
               AND pPeriodID BETWEEN p.PeriodID1 AND IF(p.PeriodID2 = '', pPeriodID, p.PeriodID2)
             ORDER BY m.EmpRowID IS NULL, p.PeriodID1 DESC LIMIT 1);
END //

-- The period's pieces (HT_spItemLines, as the pay run reads them) that no rate sheet prices for their employee.
CREATE PROCEDURE HT_spViewCheck22(IN PeriodID VARCHAR(10))
BEGIN
    DECLARE vDate1, vDate2 DATE DEFAULT CURDATE();
    SELECT p.Date1, p.Date2 INTO vDate1, vDate2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HT_spItemLines('', '', '', vDate1, vDate2);
    SELECT DISTINCT l.EmpID, l.EmpName, l.SeriesID, l.SeriesName1, l.ItemID, l.ItemName1, l.StepID, l.UMID
      FROM HT_tmpItemLine l
     WHERE HT_fnItemPrice(PeriodID, l.EmpRowID, l.ItemID, l.SeriesID, l.StepID, 1) IS NULL
     ORDER BY l.EmpID, l.SeriesID, l.ItemID;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItemLine;
END //

DELIMITER ;

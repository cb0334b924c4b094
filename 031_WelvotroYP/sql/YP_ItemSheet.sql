-- The other work of the production lines (YP_clsItemSheet, YP_frmItemSheet1/2/3; menu YP?O, YP?L, YP?G): a sheet per
-- department, date and shift, under the menu code that made it; its lines the work done (model, line, machine, series, item,
-- step, quantity and hours, and on the finishing line's sheet YPEO its level-0 norms T01..L04) with up to twenty workers on a line
-- (EmpRow01ID..EmpRow20ID), and the sheet's own workers (YP?G).
-- The lines and workers come through the tmp tables under the save's SessionID, then replace the sheet's.

CREATE TABLE YP_tblItemSheet (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    MenuID      VARCHAR(20)  NOT NULL DEFAULT '',
    DepartID    VARCHAR(20)  NOT NULL DEFAULT '',
    WorkDate    DATE         NOT NULL,
    ShiftSub    VARCHAR(5)   NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (MenuID, WorkDate)
);

CREATE TABLE YP_tblItemSheetDetail (
    RowID      VARCHAR(40)   NOT NULL PRIMARY KEY,
    MRowID     VARCHAR(20)   NOT NULL DEFAULT '',
    ModelID    VARCHAR(25)   NOT NULL DEFAULT '',
    ProdLineID VARCHAR(10)   NOT NULL DEFAULT '',
    MachineID  VARCHAR(25)   NOT NULL DEFAULT '',
    SOID       VARCHAR(20)   NOT NULL DEFAULT '',
    SeriesID   VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID     VARCHAR(50)   NOT NULL DEFAULT '',
    StepID     VARCHAR(50)   NOT NULL DEFAULT '',
    SalaUMID   VARCHAR(20)   NOT NULL DEFAULT '',
    SalaHour   DECIMAL(18,4) NOT NULL DEFAULT 0,
    SalaQty    DECIMAL(18,4) NOT NULL DEFAULT 0,
    SalaRate   DECIMAL(18,4) NOT NULL DEFAULT 0,
    PrevProdID VARCHAR(25)   NOT NULL DEFAULT '',
    Remark     VARCHAR(250)  NOT NULL DEFAULT '',
    T01 DECIMAL(18,4) NOT NULL DEFAULT 0, T02 DECIMAL(18,4) NOT NULL DEFAULT 0, T21 DECIMAL(18,4) NOT NULL DEFAULT 0,
    T24 DECIMAL(18,4) NOT NULL DEFAULT 0, L01 DECIMAL(18,4) NOT NULL DEFAULT 0, L04 DECIMAL(18,4) NOT NULL DEFAULT 0,
EmpRow01ID VARCHAR(20) NOT NULL DEFAULT '', EmpRow02ID VARCHAR(20) NOT NULL DEFAULT '',
    EmpRow03ID VARCHAR(20) NOT NULL DEFAULT '', EmpRow04ID VARCHAR(20) NOT NULL DEFAULT '',
    EmpRow05ID VARCHAR(20) NOT NULL DEFAULT '', EmpRow06ID VARCHAR(20) NOT NULL DEFAULT '',
    EmpRow07ID VARCHAR(20) NOT NULL DEFAULT '', EmpRow08ID VARCHAR(20) NOT NULL DEFAULT '',
    EmpRow09ID VARCHAR(20) NOT NULL DEFAULT '', EmpRow10ID VARCHAR(20) NOT NULL DEFAULT '',
    EmpRow11ID VARCHAR(20) NOT NULL DEFAULT '', EmpRow12ID VARCHAR(20) NOT NULL DEFAULT '',
    EmpRow13ID VARCHAR(20) NOT NULL DEFAULT '', EmpRow14ID VARCHAR(20) NOT NULL DEFAULT '',
    EmpRow15ID VARCHAR(20) NOT NULL DEFAULT '', EmpRow16ID VARCHAR(20) NOT NULL DEFAULT '',
    EmpRow17ID VARCHAR(20) NOT NULL DEFAULT '', EmpRow18ID VARCHAR(20) NOT NULL DEFAULT '',
    EmpRow19ID VARCHAR(20) NOT NULL DEFAULT '', EmpRow20ID VARCHAR(20) NOT NULL DEFAULT '',
    KEY (MRowID)
);
CREATE TABLE YP_tmpItemSheetDetail LIKE YP_tblItemSheetDetail;
ALTER TABLE YP_tmpItemSheetDetail DROP PRIMARY KEY, ADD SessionID VARCHAR(20) NOT NULL FIRST, ADD KEY (SessionID);

CREATE TABLE YP_tblItemSheetEmp (
    RowID    VARCHAR(40)   NOT NULL PRIMARY KEY,
    MRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID VARCHAR(20)   NOT NULL DEFAULT '',
    SalaHour DECIMAL(18,4) NOT NULL DEFAULT 0,
    SalaRate DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (MRowID)
);
CREATE TABLE YP_tmpItemSheetEmp LIKE YP_tblItemSheetEmp;
ALTER TABLE YP_tmpItemSheetEmp DROP PRIMARY KEY, ADD SessionID VARCHAR(20) NOT NULL FIRST, ADD KEY (SessionID);

DELIMITER //

-- A worker's code from the row key that a line keeps.
CREATE FUNCTION YP_fnEmpID(EmpRowID VARCHAR(20)) RETURNS VARCHAR(20) READS SQL DATA
BEGIN
    RETURN IFNULL((SELECT e.EmpID FROM HR_tblEmpList e WHERE e.EmpRowID = EmpRowID LIMIT 1), '');
END //

CREATE PROCEDURE YP_spItemSheet_Find(IN MenuID VARCHAR(20), IN `Where` TEXT)
BEGIN
    SET @YP_menu = IFNULL(MenuID, '');
    SET @YP_sql = CONCAT('SELECT * FROM (SELECT S.MRowID, S.MenuID, S.DepartID, IFNULL(D.ObjectName1, '''') AS DepartName, S.WorkDate, ',
        'S.ShiftSub, S.Memo1, S.Memo2, S.CreatorID, S.CreatedDate FROM YP_tblItemSheet S LEFT JOIN CL_tblObjectList D ON D.ObjectID = S.DepartID ',
        'WHERE S.MenuID = ?) X ', CL_fnWhere(`Where`), ' ORDER BY WorkDate DESC, DepartID');
    PREPARE YP_stmt FROM @YP_sql; EXECUTE YP_stmt USING @YP_menu; DEALLOCATE PREPARE YP_stmt;
END //

CREATE PROCEDURE YP_spItemSheetDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.MRowID, d.ModelID, IFNULL(m.ModelName1, '') AS ModelName1, d.ProdLineID, IFNULL(p.ProdLineName1, '') AS ProdLineName1,
           d.MachineID, IFNULL(c.MachineName1, '') AS MachineName1, d.SOID, d.SeriesID, IFNULL(r.SeriesName1, '') AS SeriesName1, d.ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, d.StepID, IFNULL(s.StepName1, '') AS StepName1, d.SalaUMID, d.SalaHour, d.SalaQty,
           d.SalaRate, d.PrevProdID, d.Remark, d.T01, d.T02, d.T21, d.T24, d.L01, d.L04,
d.EmpRow01ID, YP_fnEmpID(d.EmpRow01ID) AS Emp01ID,
           IFNULL((SELECT e.EmpName FROM HR_tblEmpList e WHERE e.EmpRowID = d.EmpRow01ID), '') AS EmpName, d.EmpRow02ID, YP_fnEmpID(d.EmpRow02ID) AS Emp02ID, d.EmpRow03ID,
           YP_fnEmpID(d.EmpRow03ID) AS Emp03ID, d.EmpRow04ID, YP_fnEmpID(d.EmpRow04ID) AS Emp04ID, d.EmpRow05ID,
           YP_fnEmpID(d.EmpRow05ID) AS Emp05ID, d.EmpRow06ID, YP_fnEmpID(d.EmpRow06ID) AS Emp06ID, d.EmpRow07ID,
           YP_fnEmpID(d.EmpRow07ID) AS Emp07ID, d.EmpRow08ID, YP_fnEmpID(d.EmpRow08ID) AS Emp08ID, d.EmpRow09ID,
           YP_fnEmpID(d.EmpRow09ID) AS Emp09ID, d.EmpRow10ID, YP_fnEmpID(d.EmpRow10ID) AS Emp10ID, d.EmpRow11ID,
           YP_fnEmpID(d.EmpRow11ID) AS Emp11ID, d.EmpRow12ID, YP_fnEmpID(d.EmpRow12ID) AS Emp12ID, d.EmpRow13ID,
           YP_fnEmpID(d.EmpRow13ID) AS Emp13ID, d.EmpRow14ID, YP_fnEmpID(d.EmpRow14ID) AS Emp14ID, d.EmpRow15ID,
           YP_fnEmpID(d.EmpRow15ID) AS Emp15ID, d.EmpRow16ID, YP_fnEmpID(d.EmpRow16ID) AS Emp16ID, d.EmpRow17ID,
           YP_fnEmpID(d.EmpRow17ID) AS Emp17ID, d.EmpRow18ID, YP_fnEmpID(d.EmpRow18ID) AS Emp18ID, d.EmpRow19ID,
           YP_fnEmpID(d.EmpRow19ID) AS Emp19ID, d.EmpRow20ID, YP_fnEmpID(d.EmpRow20ID) AS Emp20ID
      FROM (SELECT t.RowID, t.MRowID, t.ModelID, t.ProdLineID, t.MachineID, t.SOID, t.SeriesID, t.ItemID, t.StepID, t.SalaUMID, t.SalaHour,
                   t.SalaQty, t.SalaRate, t.PrevProdID, t.Remark, t.T01, t.T02, t.T21, t.T24, t.L01, t.L04,
t.EmpRow01ID, t.EmpRow02ID, t.EmpRow03ID, t.EmpRow04ID, t.EmpRow05ID, t.EmpRow06ID, t.EmpRow07ID, t.EmpRow08ID,
                   t.EmpRow09ID, t.EmpRow10ID, t.EmpRow11ID, t.EmpRow12ID, t.EmpRow13ID, t.EmpRow14ID, t.EmpRow15ID,
                   t.EmpRow16ID, t.EmpRow17ID, t.EmpRow18ID, t.EmpRow19ID, t.EmpRow20ID
              FROM YP_tblItemSheetDetail t WHERE IFNULL(IsTemp, 0) = 0 AND t.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.MRowID, t.ModelID, t.ProdLineID, t.MachineID, t.SOID, t.SeriesID, t.ItemID, t.StepID, t.SalaUMID, t.SalaHour,
                   t.SalaQty, t.SalaRate, t.PrevProdID, t.Remark, t.T01, t.T02, t.T21, t.T24, t.L01, t.L04,
t.EmpRow01ID, t.EmpRow02ID, t.EmpRow03ID, t.EmpRow04ID, t.EmpRow05ID, t.EmpRow06ID, t.EmpRow07ID, t.EmpRow08ID,
                   t.EmpRow09ID, t.EmpRow10ID, t.EmpRow11ID, t.EmpRow12ID, t.EmpRow13ID, t.EmpRow14ID, t.EmpRow15ID,
                   t.EmpRow16ID, t.EmpRow17ID, t.EmpRow18ID, t.EmpRow19ID, t.EmpRow20ID
              FROM YP_tmpItemSheetDetail t WHERE IFNULL(IsTemp, 0) = 1 AND t.SessionID = MRowID) d
      LEFT JOIN EM_tblModel m ON m.ModelID = d.ModelID
      LEFT JOIN EM_tblProdLine p ON p.ProdLineID = d.ProdLineID
      LEFT JOIN EM_tblMachine c ON c.MachineID = d.MachineID
      LEFT JOIN CL_tblItemSeries r ON r.SeriesID = d.SeriesID
      LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
      LEFT JOIN CL_tblPMStep s ON s.StepID = d.StepID
     ORDER BY d.ModelID, d.ProdLineID, d.MachineID, d.ItemID, d.RowID;
END //

CREATE PROCEDURE YP_spItemSheetEmp_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.MRowID, d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.SalaHour, d.SalaRate
      FROM (SELECT t.RowID, t.MRowID, t.EmpRowID, t.SalaHour, t.SalaRate FROM YP_tblItemSheetEmp t WHERE IFNULL(IsTemp, 0) = 0 AND t.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.MRowID, t.EmpRowID, t.SalaHour, t.SalaRate FROM YP_tmpItemSheetEmp t WHERE IFNULL(IsTemp, 0) = 1 AND t.SessionID = MRowID) d
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     ORDER BY e.EmpID;
END //

CREATE PROCEDURE YP_spItemSheetTmp1_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN SOID VARCHAR(20), IN SeriesID VARCHAR(20), IN ItemID VARCHAR(50), IN StepID VARCHAR(50), IN SalaUMID VARCHAR(20),
    IN SalaHour DECIMAL(18,4), IN SalaQty DECIMAL(18,4), IN SalaRate DECIMAL(18,4), IN PrevProdID VARCHAR(25), IN Remark VARCHAR(250),
IN EmpRow01ID VARCHAR(20), IN EmpRow02ID VARCHAR(20), IN EmpRow03ID VARCHAR(20), IN EmpRow04ID VARCHAR(20),
    IN EmpRow05ID VARCHAR(20), IN EmpRow06ID VARCHAR(20), IN EmpRow07ID VARCHAR(20), IN EmpRow08ID VARCHAR(20),
    IN EmpRow09ID VARCHAR(20), IN EmpRow10ID VARCHAR(20), IN EmpRow11ID VARCHAR(20), IN EmpRow12ID VARCHAR(20),
    IN EmpRow13ID VARCHAR(20), IN EmpRow14ID VARCHAR(20), IN EmpRow15ID VARCHAR(20), IN EmpRow16ID VARCHAR(20),
    IN EmpRow17ID VARCHAR(20), IN EmpRow18ID VARCHAR(20), IN EmpRow19ID VARCHAR(20), IN EmpRow20ID VARCHAR(20), IN T01 DECIMAL(18,4),
    IN T02 DECIMAL(18,4), IN T21 DECIMAL(18,4), IN T24 DECIMAL(18,4), IN L01 DECIMAL(18,4), IN L04 DECIMAL(18,4))
BEGIN
    INSERT INTO YP_tmpItemSheetDetail (SessionID, RowID, ModelID, ProdLineID, MachineID, SOID, SeriesID, ItemID, StepID, SalaUMID, SalaHour,
           SalaQty, SalaRate, PrevProdID, Remark, T01, T02, T21, T24, L01, L04,
EmpRow01ID, EmpRow02ID, EmpRow03ID, EmpRow04ID, EmpRow05ID, EmpRow06ID, EmpRow07ID, EmpRow08ID, EmpRow09ID, EmpRow10ID,
           EmpRow11ID, EmpRow12ID, EmpRow13ID, EmpRow14ID, EmpRow15ID, EmpRow16ID, EmpRow17ID, EmpRow18ID, EmpRow19ID,
           EmpRow20ID)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), IFNULL(ModelID, ''), IFNULL(ProdLineID, ''),
            IFNULL(MachineID, ''), IFNULL(SOID, ''), IFNULL(SeriesID, ''), IFNULL(ItemID, ''), IFNULL(StepID, ''), IFNULL(SalaUMID, ''),
            IFNULL(SalaHour, 0), IFNULL(SalaQty, 0), IFNULL(SalaRate, 0), IFNULL(PrevProdID, ''), IFNULL(Remark, ''), IFNULL(T01, 0),
            IFNULL(T02, 0), IFNULL(T21, 0), IFNULL(T24, 0), IFNULL(L01, 0), IFNULL(L04, 0),
IFNULL(EmpRow01ID, ''), IFNULL(EmpRow02ID, ''), IFNULL(EmpRow03ID, ''), IFNULL(EmpRow04ID, ''), IFNULL(EmpRow05ID, ''),
            IFNULL(EmpRow06ID, ''), IFNULL(EmpRow07ID, ''), IFNULL(EmpRow08ID, ''), IFNULL(EmpRow09ID, ''),
            IFNULL(EmpRow10ID, ''), IFNULL(EmpRow11ID, ''), IFNULL(EmpRow12ID, ''), IFNULL(EmpRow13ID, ''),
            IFNULL(EmpRow14ID, ''), IFNULL(EmpRow15ID, ''), IFNULL(EmpRow16ID, ''), IFNULL(EmpRow17ID, ''),
            IFNULL(EmpRow18ID, ''), IFNULL(EmpRow19ID, ''), IFNULL(EmpRow20ID, ''));
END //

CREATE PROCEDURE YP_spItemSheetTmp2_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN EmpRowID VARCHAR(20), IN SalaHour DECIMAL(18,4),
    IN SalaRate DECIMAL(18,4))
BEGIN
    INSERT INTO YP_tmpItemSheetEmp (SessionID, RowID, EmpRowID, SalaHour, SalaRate)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), IFNULL(EmpRowID, ''), IFNULL(SalaHour, 0), IFNULL(SalaRate, 0));
END //

-- Saves the sheet (a new one when MRowID is empty) and puts the session's lines and workers in place of its own; a line with
-- no item, step, quantity, hours or worker, or a worker row with no worker, is a grid's blank last row and is left out.
-- Returns MRowID, IsReturn.
CREATE PROCEDURE YP_spItemSheet_Save(IN MRowID VARCHAR(20), IN DepartID VARCHAR(20), IN WorkDate DATE, IN ShiftSub VARCHAR(5),
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE id VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF id = '' THEN SET id = LEFT(CONCAT(DATE_FORMAT(NOW(), '%y%m%d%H%i%s'), UPPER(REPLACE(UUID(), '-', ''))), 20); END IF;
    IF EXISTS (SELECT 1 FROM YP_tblItemSheet s WHERE s.MRowID = id) THEN
        UPDATE YP_tblItemSheet s SET s.DepartID = IFNULL(DepartID, ''), s.WorkDate = WorkDate, s.ShiftSub = IFNULL(ShiftSub, ''),
               s.Memo1 = IFNULL(Memo1, ''), s.Memo2 = IFNULL(Memo2, '') WHERE s.MRowID = id;
    ELSE
        INSERT INTO YP_tblItemSheet (MRowID, MenuID, DepartID, WorkDate, ShiftSub, Memo1, Memo2, CreatorID)
        VALUES (id, IFNULL(MenuID, ''), IFNULL(DepartID, ''), IFNULL(WorkDate, CURDATE()), IFNULL(ShiftSub, ''), IFNULL(Memo1, ''),
                IFNULL(Memo2, ''), IFNULL(CreatorID, ''));
    END IF;
    DELETE d FROM YP_tblItemSheetDetail d WHERE d.MRowID = id;
    INSERT INTO YP_tblItemSheetDetail (RowID, MRowID, ModelID, ProdLineID, MachineID, SOID, SeriesID, ItemID, StepID, SalaUMID, SalaHour,
           SalaQty, SalaRate, PrevProdID, Remark, T01, T02, T21, T24, L01, L04,
EmpRow01ID, EmpRow02ID, EmpRow03ID, EmpRow04ID, EmpRow05ID, EmpRow06ID, EmpRow07ID, EmpRow08ID, EmpRow09ID, EmpRow10ID,
           EmpRow11ID, EmpRow12ID, EmpRow13ID, EmpRow14ID, EmpRow15ID, EmpRow16ID, EmpRow17ID, EmpRow18ID, EmpRow19ID,
           EmpRow20ID)
    SELECT IF(EXISTS (SELECT 1 FROM YP_tblItemSheetDetail o WHERE o.RowID = t.RowID), REPLACE(UUID(), '-', ''), t.RowID), id, t.ModelID,
           t.ProdLineID, t.MachineID, t.SOID, t.SeriesID, t.ItemID, t.StepID, t.SalaUMID, t.SalaHour, t.SalaQty, t.SalaRate, t.PrevProdID, t.Remark,
           t.T01, t.T02, t.T21, t.T24, t.L01, t.L04,
t.EmpRow01ID, t.EmpRow02ID, t.EmpRow03ID, t.EmpRow04ID, t.EmpRow05ID, t.EmpRow06ID, t.EmpRow07ID, t.EmpRow08ID,
           t.EmpRow09ID, t.EmpRow10ID, t.EmpRow11ID, t.EmpRow12ID, t.EmpRow13ID, t.EmpRow14ID, t.EmpRow15ID,
           t.EmpRow16ID, t.EmpRow17ID, t.EmpRow18ID, t.EmpRow19ID, t.EmpRow20ID
      FROM YP_tmpItemSheetDetail t
     WHERE t.SessionID = SessionID AND (t.ItemID <> '' OR t.StepID <> '' OR t.SalaQty <> 0 OR t.SalaHour <> 0
           OR CONCAT(t.EmpRow01ID, t.EmpRow02ID, t.EmpRow03ID, t.EmpRow04ID, t.EmpRow05ID, t.EmpRow06ID, t.EmpRow07ID, t.EmpRow08ID, t.EmpRow09ID, t.EmpRow10ID,
                     t.EmpRow11ID, t.EmpRow12ID, t.EmpRow13ID, t.EmpRow14ID, t.EmpRow15ID, t.EmpRow16ID, t.EmpRow17ID, t.EmpRow18ID, t.EmpRow19ID, t.EmpRow20ID) <> '');
    DELETE d FROM YP_tblItemSheetEmp d WHERE d.MRowID = id;
    INSERT INTO YP_tblItemSheetEmp (RowID, MRowID, EmpRowID, SalaHour, SalaRate)
    SELECT IF(EXISTS (SELECT 1 FROM YP_tblItemSheetEmp o WHERE o.RowID = t.RowID), REPLACE(UUID(), '-', ''), t.RowID), id, t.EmpRowID,
           t.SalaHour, t.SalaRate
      FROM YP_tmpItemSheetEmp t WHERE t.SessionID = SessionID AND t.EmpRowID <> '';
    DELETE t FROM YP_tmpItemSheetDetail t WHERE t.SessionID = SessionID;
    DELETE t FROM YP_tmpItemSheetEmp t WHERE t.SessionID = SessionID;
    SELECT id AS MRowID, 1 AS IsReturn;
END //

CREATE PROCEDURE YP_spItemSheet_Del(IN MRowID VARCHAR(20), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    DELETE d FROM YP_tblItemSheetDetail d WHERE d.MRowID = MRowID;
    DELETE d FROM YP_tblItemSheetEmp d WHERE d.MRowID = MRowID;
    DELETE s FROM YP_tblItemSheet s WHERE s.MRowID = MRowID;
END //

DELIMITER ;

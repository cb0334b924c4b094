-- Meals: the meal list and its job titles (HR_clsFoodsList), the meal documents with their employee lines (HR_clsFoods, HR_frmFoodsCalc).

CREATE TABLE HR_tblFoodsList (
    FoodsID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    FoodsName   VARCHAR(250)  NOT NULL DEFAULT '',
    Price       DECIMAL(18,2) NOT NULL DEFAULT 0,
    IsGuest     BOOLEAN       NOT NULL DEFAULT 0,
    IsLocked    BOOLEAN       NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HR_tblFoodsMap (
    FoodsID    VARCHAR(20) NOT NULL,
    JobTitleID VARCHAR(50) NOT NULL,
    PRIMARY KEY (FoodsID, JobTitleID)
);

CREATE TABLE HR_tblFoods (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    DepartID    VARCHAR(50)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    TransID     VARCHAR(10)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HR_tblFoodsEmp (
    RowID     INT UNSIGNED  NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL,
    EmpRowID  VARCHAR(20)   NOT NULL,
    FoodsID   VARCHAR(20)   NOT NULL,
    WorkDate  DATE          NOT NULL,
    Quantity  DECIMAL(18,2) NOT NULL DEFAULT 0,
    Amount    DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark    VARCHAR(200)  NOT NULL DEFAULT '',
    KEY (MRowID),
    KEY (EmpRowID)
);

-- The lines a save sends first (HR_spFoodsEmp_Save), taken in by HR_spFoods_Save under the same SessionID.
CREATE TABLE HR_tblFoodsEmpTmp (
    RowID     INT UNSIGNED  NOT NULL AUTO_INCREMENT PRIMARY KEY,
    SessionID VARCHAR(20)   NOT NULL,
    EmpRowID  VARCHAR(20)   NOT NULL,
    FoodsID   VARCHAR(20)   NOT NULL DEFAULT '',
    WorkDate  DATE          NULL,
    Quantity  DECIMAL(18,2) NOT NULL DEFAULT 0,
    Amount    DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark    VARCHAR(200)  NOT NULL DEFAULT '',
    KEY (SessionID)
);

DELIMITER //

-- Writes the session table HR_tmpOut as z<OutputName>_<Name>; returns its rows when IsReturn.
CREATE PROCEDURE HR_spOutput(IN OutputName VARCHAR(100), IN Name VARCHAR(64), IN IsReturn BOOLEAN)
BEGIN
    SET @HR_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_', Name), '`', '``'), '`');
    SET @HR_sql = CONCAT('DROP TABLE IF EXISTS ', @HR_tbl);
    PREPARE HR_stmt FROM @HR_sql; EXECUTE HR_stmt; DEALLOCATE PREPARE HR_stmt;
    SET @HR_sql = CONCAT('CREATE TABLE ', @HR_tbl, ' AS SELECT o.* FROM HR_tmpOut o');
    PREPARE HR_stmt FROM @HR_sql; EXECUTE HR_stmt; DEALLOCATE PREPARE HR_stmt;
    IF IsReturn THEN SELECT o.* FROM HR_tmpOut o; END IF;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
END //

CREATE PROCEDURE HR_spFoodsList_Find(IN `Where` TEXT)
BEGIN
    SET @HR_sql = CONCAT('SELECT F.* FROM HR_tblFoodsList F ', IFNULL(`Where`, ''), ' ORDER BY F.FoodsID');
    PREPARE HR_stmt FROM @HR_sql; EXECUTE HR_stmt; DEALLOCATE PREPARE HR_stmt;
END //

CREATE PROCEDURE HR_spFoodsList_Save(IN FoodsID VARCHAR(20), IN FoodsName VARCHAR(250), IN Price DECIMAL(18,2), IN IsGuest BOOLEAN,
    IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT)
BEGIN
    INSERT INTO HR_tblFoodsList (FoodsID, FoodsName, Price, IsGuest, IsLocked, CreatorID)
    VALUES (FoodsID, IFNULL(FoodsName, ''), IFNULL(Price, 0), IFNULL(IsGuest, 0), IFNULL(IsLocked, 0), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE FoodsName = VALUES(FoodsName), Price = VALUES(Price), IsGuest = VALUES(IsGuest), IsLocked = VALUES(IsLocked);
END //

CREATE PROCEDURE HR_spFoodsList_Del(IN FoodsID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE m FROM HR_tblFoodsMap m WHERE m.FoodsID = FoodsID;
    DELETE f FROM HR_tblFoodsList f WHERE f.FoodsID = FoodsID;
END //

-- Every job title, ticked where the meal is given to it.
CREATE PROCEDURE HR_spFoodsMap_Get(IN FoodsID VARCHAR(20))
BEGIN
    SELECT t.JobTitleID, t.JobTitleName1, (m.JobTitleID IS NOT NULL) AS Selected
      FROM CL_tblJobTitle t
      LEFT JOIN HR_tblFoodsMap m ON m.JobTitleID = t.JobTitleID AND m.FoodsID = FoodsID
     ORDER BY t.JobTitleID;
END //

CREATE PROCEDURE HR_spFoodsMap_Save(IN FoodsID VARCHAR(20), IN JobTitleID VARCHAR(50), IN Selected BOOLEAN)
BEGIN
    IF Selected THEN
        INSERT IGNORE INTO HR_tblFoodsMap (FoodsID, JobTitleID) VALUES (FoodsID, JobTitleID);
    ELSE
        DELETE m FROM HR_tblFoodsMap m WHERE m.FoodsID = FoodsID AND m.JobTitleID = JobTitleID;
    END IF;
END //

CREATE PROCEDURE HR_spFoods_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HR_sql = CONCAT('SELECT H.* FROM (SELECT f.MRowID, f.MRowID AS RowID, f.BranchID, f.DepartID, IFNULL(o.ObjectName1, '''') AS DepartName, ',
        'f.PeriodID, f.Memo1, f.Memo2, f.TransID, IFNULL(SUM(d.Quantity), 0) AS Quantity, IFNULL(SUM(d.Amount), 0) AS Amount, f.CreatorID, f.CreatedDate ',
        'FROM HR_tblFoods f LEFT JOIN CL_tblObjectList o ON o.ObjectID = f.DepartID LEFT JOIN HR_tblFoodsEmp d ON d.MRowID = f.MRowID ',
        'GROUP BY f.MRowID, f.BranchID, f.DepartID, o.ObjectName1, f.PeriodID, f.Memo1, f.Memo2, f.TransID, f.CreatorID, f.CreatedDate) H ',
        IFNULL(`Where`, ''), ' ORDER BY H.PeriodID, H.DepartID');
    PREPARE HR_stmt FROM @HR_sql; EXECUTE HR_stmt; DEALLOCATE PREPARE HR_stmt;
END //

-- iSave 2 (add or copy) always makes a new document; the lines come from HR_tblFoodsEmpTmp under SessionID.
CREATE PROCEDURE HR_spFoods_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN PeriodID VARCHAR(10),
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF iSave = 2 OR vID = '' OR NOT EXISTS (SELECT 1 FROM HR_tblFoods x WHERE x.MRowID = vID) THEN
        SET vID = LEFT(REPLACE(UUID(), '-', ''), 20);
        INSERT INTO HR_tblFoods (MRowID, TransID, CreatorID) VALUES (vID, IFNULL(MenuID, ''), IFNULL(CreatorID, ''));
    END IF;
    UPDATE HR_tblFoods f
       SET f.BranchID = IFNULL(BranchID, ''), f.DepartID = IFNULL(DepartID, ''), f.PeriodID = IFNULL(PeriodID, ''),
           f.Memo1 = IFNULL(Memo1, ''), f.Memo2 = IFNULL(Memo2, '')
     WHERE f.MRowID = vID;
    DELETE d FROM HR_tblFoodsEmp d WHERE d.MRowID = vID;
    INSERT INTO HR_tblFoodsEmp (MRowID, EmpRowID, FoodsID, WorkDate, Quantity, Amount, Remark)
    SELECT vID, t.EmpRowID, t.FoodsID, t.WorkDate, t.Quantity, t.Amount, t.Remark
      FROM HR_tblFoodsEmpTmp t WHERE t.SessionID = SessionID AND t.WorkDate IS NOT NULL ORDER BY t.RowID;
    DELETE t FROM HR_tblFoodsEmpTmp t WHERE t.SessionID = SessionID;
    SELECT vID AS MRowID, 1 AS IsReturn;
END //

CREATE PROCEDURE HR_spFoods_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HR_tblFoodsEmp d WHERE d.MRowID = MRowID;
    DELETE f FROM HR_tblFoods f WHERE f.MRowID = MRowID;
END //

CREATE PROCEDURE HR_spFoodsEmp_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.FoodsID, IFNULL(l.FoodsName, '') AS FoodsName,
           d.WorkDate, d.Quantity, d.Amount, d.Remark
      FROM HR_tblFoodsEmp d
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN HR_tblFoodsList l ON l.FoodsID = d.FoodsID
     WHERE d.MRowID = MRowID
     ORDER BY e.EmpID, d.WorkDate, d.FoodsID;
END //

-- The period's days times the meals of each working employee's job title (one of each a day), priced from the meal list: from the
-- day he entered, and for one who leaves up to the day before he left.
CREATE PROCEDURE HR_spFoodsEmp_Get(IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN PeriodID VARCHAR(10))
BEGIN
    DECLARE d1 DATE; DECLARE d2 DATE;
    SELECT p.Date1, p.Date2 INTO d1, d2 FROM AD_tblPeriodList p WHERE p.PeriodID = PeriodID;
    CALL HR_spEmpList_OnDate(d2);
    SELECT 0 AS RowID, e.EmpRowID, e.EmpID, e.EmpName, l.FoodsID, l.FoodsName, c.WorkDate, 1.00 AS Quantity, l.Price AS Amount, '' AS Remark
      FROM HR_tmpEmp e
      JOIN HR_tblFoodsMap m ON m.JobTitleID = e.JobTitleID3
      JOIN HR_tblFoodsList l ON l.FoodsID = m.FoodsID AND l.IsLocked = 0
      JOIN (SELECT DATE_ADD(d1, INTERVAL s.seq DAY) AS WorkDate FROM seq_0_to_366 s WHERE DATE_ADD(d1, INTERVAL s.seq DAY) <= d2) c
        ON c.WorkDate >= IFNULL(e.EnterDate, d1)
       AND NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit q WHERE q.EmpRowID = e.EmpRowID AND q.iPause = 0 AND q.Date1 <= c.WorkDate)
     WHERE (IFNULL(BranchID, '') = '' OR e.BranchID3 = BranchID) AND WM_fnIn('', 'ADD', e.DepartID3, DepartID)
     ORDER BY e.EmpID, c.WorkDate, l.FoodsID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

CREATE PROCEDURE HR_spFoodsEmp_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN FoodsID VARCHAR(20), IN WorkDate DATE,
    IN Quantity DECIMAL(18,2), IN Amount DECIMAL(18,2), IN Remark VARCHAR(200))
BEGIN
    INSERT INTO HR_tblFoodsEmpTmp (SessionID, EmpRowID, FoodsID, WorkDate, Quantity, Amount, Remark)
    VALUES (SessionID, IFNULL(EmpRowID, ''), IFNULL(FoodsID, ''), WorkDate, IFNULL(Quantity, 0), IFNULL(Amount, 0), IFNULL(Remark, ''));
END //

-- HRF: one document a department for the period (with the per-unit box ticked, one a unit and department), made anew from the job
-- titles' meals (an employee who leaves in the period up to the day before he left); the documents HRF made before for the
-- departments (and branches) picked are replaced.
CREATE PROCEDURE HR_spFoods_Calc(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN DepartID VARCHAR(50), IN Date1 DATE, IN Date2 DATE,
    IN IsBranch BOOLEAN, IN MenuID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    CALL HR_spEmpList_OnDate(Date2);
    DELETE d FROM HR_tblFoodsEmp d JOIN HR_tblFoods f ON f.MRowID = d.MRowID
     WHERE f.PeriodID = PeriodID AND f.TransID = MenuID AND WM_fnIn(SessionID, 'ADD', f.DepartID, DepartID)
       AND CZ_fnBranch(SessionID, 'ADB', f.BranchID);
    DELETE f FROM HR_tblFoods f WHERE f.PeriodID = PeriodID AND f.TransID = MenuID AND WM_fnIn(SessionID, 'ADD', f.DepartID, DepartID)
       AND CZ_fnBranch(SessionID, 'ADB', f.BranchID);
    INSERT INTO HR_tblFoods (MRowID, BranchID, DepartID, PeriodID, Memo1, TransID, CreatorID)
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20), MIN(e.BranchID3), e.DepartID3, PeriodID, CONCAT('Suất ăn kỳ ', PeriodID), MenuID, IFNULL(UserID, '')
      FROM HR_tmpEmp e
     WHERE NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit q WHERE q.EmpRowID = e.EmpRowID AND q.iPause = 0 AND q.Date1 <= Date1)
       AND e.DepartID3 <> '' AND WM_fnIn(SessionID, 'ADD', e.DepartID3, DepartID)
       AND CZ_fnBranch(SessionID, 'ADB', e.BranchID3)
     GROUP BY IF(IsBranch, e.BranchID3, ''), e.DepartID3;
    INSERT INTO HR_tblFoodsEmp (MRowID, EmpRowID, FoodsID, WorkDate, Quantity, Amount)
    SELECT f.MRowID, e.EmpRowID, l.FoodsID, c.WorkDate, 1, l.Price
      FROM HR_tmpEmp e
      JOIN HR_tblFoods f ON f.DepartID = e.DepartID3 AND (NOT IsBranch OR f.BranchID = e.BranchID3) AND f.PeriodID = PeriodID AND f.TransID = MenuID AND CZ_fnBranch(SessionID, 'ADB', f.BranchID)
      JOIN HR_tblFoodsMap m ON m.JobTitleID = e.JobTitleID3
      JOIN HR_tblFoodsList l ON l.FoodsID = m.FoodsID AND l.IsLocked = 0
      JOIN (SELECT DATE_ADD(Date1, INTERVAL s.seq DAY) AS WorkDate FROM seq_0_to_366 s WHERE DATE_ADD(Date1, INTERVAL s.seq DAY) <= Date2) c
        ON c.WorkDate >= IFNULL(e.EnterDate, Date1)
       AND NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit q WHERE q.EmpRowID = e.EmpRowID AND q.iPause = 0 AND q.Date1 <= c.WorkDate)
     WHERE WM_fnIn(SessionID, 'ADD', e.DepartID3, DepartID) AND CZ_fnBranch(SessionID, 'ADB', e.BranchID3);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

-- The document's lines for its printed form (SessionID is the document's MRowID).
CREATE PROCEDURE HR_prtFoods(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT f.MRowID, f.BranchID, f.DepartID, IFNULL(o.ObjectName1, '') AS DepartName, f.PeriodID, f.Memo1, f.Memo2,
           e.EmpID, e.EmpName, d.FoodsID, IFNULL(l.FoodsName, '') AS FoodsName, d.WorkDate, d.Quantity, d.Amount, d.Remark
      FROM HR_tblFoods f
      JOIN HR_tblFoodsEmp d ON d.MRowID = f.MRowID
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN HR_tblFoodsList l ON l.FoodsID = d.FoodsID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = f.DepartID
     WHERE f.MRowID = SessionID
     ORDER BY e.EmpID, d.WorkDate;
    CALL HR_spOutput(OutputName, 'HR_prtFoods', 0);
END //

-- HR31: quantity and amount of each employee's meals between the dates.
CREATE PROCEDURE HR_rptFoods(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spEmpList_OnDate(Date2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.EmpID, e.EmpName, e.DepartID3 AS DepartID, e.DepartName, e.JobTitleID3 AS JobTitleID, e.JobTitleName1,
           d.FoodsID, IFNULL(l.FoodsName, '') AS FoodsName, SUM(d.Quantity) AS Quantity, SUM(d.Amount) AS Amount
      FROM HR_tblFoodsEmp d
      JOIN HR_tmpEmp e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN HR_tblFoodsList l ON l.FoodsID = d.FoodsID
     WHERE d.WorkDate BETWEEN Date1 AND Date2
       AND WM_fnIn(SessionID, 'ADD', e.DepartID3, DepartID) AND WM_fnIn(SessionID, 'CLHJ', e.JobTitleID3, JobTitleID)
       AND CZ_fnBranch(SessionID, 'ADB', e.BranchID3)
     GROUP BY e.EmpID, e.EmpName, e.DepartID3, e.DepartName, e.JobTitleID3, e.JobTitleName1, d.FoodsID, l.FoodsName
     ORDER BY e.DepartID3, e.EmpID, d.FoodsID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HR_tmpFoods1', IsReturn);
END //

DELIMITER ;

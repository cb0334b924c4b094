-- HT shift plans (HT_clsShiftVert: a shift a day for each employee, the days as yyyyMMdd columns), overtime registrations
-- (HT_clsTimeOver) and the time sheets entered by day columns (HT_clsTimeHori: Day01..Day31 of Date1's month, one line a kind of
-- hours, TimeID TG time, SP product, T1/T2 their overtime, N1/N2 their night hours), which its save turns into HT_tblTimeDetail lines.

CREATE TABLE HT_tblShiftVert (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    MenuID      VARCHAR(10)  NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    DepartID    VARCHAR(50)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    Date1       DATE         NULL,
    Date2       DATE         NULL,
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HT_tblShiftVertDetail (
    RowID     INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)  NOT NULL DEFAULT '',
    SessionID VARCHAR(20)  NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(20)  NOT NULL,
    WorkDate  DATE         NOT NULL,
    ShiftID   VARCHAR(20)  NOT NULL DEFAULT '',
    TimeID    VARCHAR(10)  NOT NULL DEFAULT '',
    iWork     TINYINT UNSIGNED NOT NULL DEFAULT 1,
    Remark    VARCHAR(250) NOT NULL DEFAULT '',
    iGroup    TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iRow      TINYINT UNSIGNED NOT NULL DEFAULT 0,
    KEY (MRowID), KEY (SessionID), KEY (EmpRowID, WorkDate)
);

CREATE TABLE HT_tblTimeOver (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    MenuID      VARCHAR(10)  NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    DepartID    VARCHAR(50)  NOT NULL DEFAULT '',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HT_tblTimeOverDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(20)   NOT NULL,
    ShiftID   VARCHAR(20)   NOT NULL DEFAULT '',
    OverID    VARCHAR(10)   NOT NULL DEFAULT '',
    WorkDate  DATE          NOT NULL,
    Date1     DATETIME      NULL,
    Date2     DATETIME      NULL,
    OverHour  DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID), KEY (EmpRowID, WorkDate)
);

-- Day-column lines staged by HT_spTimeHoriDetail_Save until the sheet's save spreads them over its days.
CREATE TABLE HT_tblTimeHoriStage (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    SessionID VARCHAR(20)   NOT NULL,
    EmpRowID  VARCHAR(20)   NOT NULL,
    ShiftID   VARCHAR(20)   NOT NULL DEFAULT '',
    TimeID    VARCHAR(10)   NOT NULL DEFAULT '',
    Days      TEXT          NOT NULL,
    KEY (SessionID)
);

DELIMITER //

-- The period holding a day (the shortest that does), else its year/month.
CREATE FUNCTION HT_fnPeriodID(vDate DATE) RETURNS VARCHAR(10) READS SQL DATA
BEGIN
    RETURN IFNULL((SELECT p.PeriodID FROM AD_tblPeriodList p WHERE vDate BETWEEN p.Date1 AND p.Date2 ORDER BY DATEDIFF(p.Date2, p.Date1) LIMIT 1), DATE_FORMAT(vDate, '%Y/%m'));
END //

-- ---------------------------------------------------------------- shift plans
CREATE PROCEDURE HT_spShiftVert_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HT_sql = CONCAT('SELECT H.*, IFNULL(O.ObjectName1, '''') AS DepartName FROM HT_tblShiftVert H LEFT JOIN CL_tblObjectList O ON O.ObjectID = H.DepartID ',
                         CL_fnWhere(`Where`), ' ORDER BY H.Date1 DESC, H.DepartID');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
END //

CREATE PROCEDURE HT_spShiftVert_Save(IN MRowID VARCHAR(20), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50),
    IN Date1 DATE, IN Date2 DATE, IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HT_tblShiftVert t WHERE t.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HT_tblShiftVert (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HT_tblShiftVert t
       SET t.MenuID = IFNULL(MenuID, ''), t.BranchID = IFNULL(BranchID, ''), t.DepartID = IFNULL(DepartID, ''), t.Date1 = Date1, t.Date2 = Date2,
           t.PeriodID = HT_fnPeriodID(Date1), t.Memo1 = IFNULL(Memo1, ''), t.Memo2 = IFNULL(Memo2, ''), t.iApp = IFNULL(iApp, 3)
     WHERE t.MRowID = vID;
    DELETE d FROM HT_tblShiftVertDetail d WHERE d.MRowID = vID;
    UPDATE HT_tblShiftVertDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HT_spShiftVert_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HT_tblShiftVertDetail d WHERE d.MRowID = MRowID AND MRowID <> '';
    DELETE t FROM HT_tblShiftVert t WHERE t.MRowID = MRowID;
END //

-- The lines of HT_tmpPlan (EmpRowID, TimeID, iWork, Remark, iGroup, iRow, WorkDate, ShiftID) as a line an employee with a yyyyMMdd column a day.
CREATE PROCEDURE HT_spShiftVert_Out(IN Date1 DATE, IN Date2 DATE)
BEGIN
    DECLARE d DATE DEFAULT Date1;
    SET @HT_cols = '';
    WHILE d <= Date2 AND DATEDIFF(d, Date1) < 62 DO
        SET @HT_cols = CONCAT(@HT_cols, ', MAX(IF(P.WorkDate = ''', d, ''', P.ShiftID, '''')) AS `', DATE_FORMAT(d, '%Y%m%d'), '`');
        SET d = d + INTERVAL 1 DAY;
    END WHILE;
    SET @HT_sql = CONCAT('SELECT P.EmpRowID, IFNULL(E.EmpID, '''') AS EmpID, IFNULL(E.EmpName, '''') AS EmpName, P.TimeID, P.iWork, MAX(P.Remark) AS Remark, ',
                         'P.iGroup, P.iRow', @HT_cols, ' FROM HT_tmpPlan P LEFT JOIN HR_tblEmpList E ON E.EmpRowID = P.EmpRowID ',
                         'GROUP BY P.EmpRowID, E.EmpID, E.EmpName, P.TimeID, P.iWork, P.iGroup, P.iRow ORDER BY E.EmpID, P.iGroup, P.iRow');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpPlan;
END //

CREATE PROCEDURE HT_spShiftVertDetail_Load(IN MRowID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN IsTemp BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpPlan;
    CREATE TEMPORARY TABLE HT_tmpPlan AS SELECT d.EmpRowID, d.TimeID, d.iWork, d.Remark, d.iGroup, d.iRow, d.WorkDate, d.ShiftID
      FROM HT_tblShiftVertDetail d WHERE d.MRowID = IFNULL(MRowID, '') AND IFNULL(MRowID, '') <> '';
    CALL HT_spShiftVert_Out(IFNULL(Date1, CURDATE()), IFNULL(Date2, CURDATE()));
END //

CREATE PROCEDURE HT_spShiftVertDetail_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN WorkDate DATE, IN ShiftID VARCHAR(20), IN TimeID VARCHAR(10),
    IN iWork TINYINT, IN Remark VARCHAR(250), IN iGroup TINYINT, IN iRow TINYINT)
BEGIN
    INSERT INTO HT_tblShiftVertDetail (SessionID, EmpRowID, WorkDate, ShiftID, TimeID, iWork, Remark, iGroup, iRow)
    VALUES (SessionID, EmpRowID, WorkDate, IFNULL(ShiftID, ''), IFNULL(TimeID, ''), IFNULL(iWork, 1), IFNULL(Remark, ''), IFNULL(iGroup, 0), IFNULL(iRow, 0));
END //

-- The department's staff, each on their default shift every day of the range.
CREATE PROCEDURE HT_spShiftVertDetail_Get(IN DepartID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN OutputName VARCHAR(100))
BEGIN
    DECLARE d DATE DEFAULT Date1;
    CALL HR_spEmpList_OnDate(IFNULL(Date2, CURDATE()));
    DROP TEMPORARY TABLE IF EXISTS HT_tmpPlan;
    CREATE TEMPORARY TABLE HT_tmpPlan (EmpRowID VARCHAR(20), TimeID VARCHAR(10), iWork TINYINT UNSIGNED, Remark VARCHAR(250), iGroup TINYINT UNSIGNED, iRow TINYINT UNSIGNED, WorkDate DATE, ShiftID VARCHAR(20));
    WHILE d <= Date2 DO
        INSERT INTO HT_tmpPlan SELECT t.EmpRowID, IF(HT_fnSalaryID(t.EmpRowID, d) = 'SP', 'SP', 'TG'), 1, '', 0, 0, d, IFNULL(f.ShiftID, '')
          FROM HR_tmpEmp t LEFT JOIN HT_tblShiftDefault f ON f.EmpRowID = t.EmpRowID WHERE t.IsQuited = 0 AND t.DepartID3 = IFNULL(DepartID, '');
        SET d = d + INTERVAL 1 DAY;
    END WHILE;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HT_spShiftVert_Out(Date1, Date2);
END //

-- The plan of the sheet that AP_ImportExcel saved as z<OutputName>_HT_tmpShiftVert: a line a day (EmpID, WorkDate, ShiftID, TimeID).
CREATE PROCEDURE HT_spShiftVertDetail_ImpV(IN Date1 DATE, IN Date2 DATE, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpPlan;
    SET @HT_sql = CONCAT('CREATE TEMPORARY TABLE HT_tmpPlan AS SELECT e.EmpRowID, IFNULL(s.TimeID, ''TG'') AS TimeID, 1 AS iWork, '''' AS Remark, 0 AS iGroup, ',
                         '0 AS iRow, s.WorkDate, s.ShiftID FROM `z', REPLACE(OutputName, '`', ''), '_HT_tmpShiftVert` s JOIN HR_tblEmpList e ON e.EmpID = s.EmpID');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
    DELETE p FROM HT_tmpPlan p WHERE p.WorkDate NOT BETWEEN Date1 AND Date2;
    CALL HT_spShiftVert_Out(Date1, Date2);
END //

-- The same from a sheet laid out a line an employee (EmpID, TimeID, Day01..Day31 of Date1's month): z<OutputName>_HT_tmpShiftHori.
CREATE PROCEDURE HT_spShiftVertDetail_ImpH(IN Date1 DATE, IN Date2 DATE, IN OutputName VARCHAR(100))
BEGIN
    DECLARE d DATE DEFAULT Date1;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpPlan;
    CREATE TEMPORARY TABLE HT_tmpPlan (EmpRowID VARCHAR(20), TimeID VARCHAR(10), iWork TINYINT UNSIGNED, Remark VARCHAR(250), iGroup TINYINT UNSIGNED, iRow TINYINT UNSIGNED, WorkDate DATE, ShiftID VARCHAR(20));
    WHILE d <= Date2 DO
        SET @HT_sql = CONCAT('INSERT INTO HT_tmpPlan SELECT e.EmpRowID, IFNULL(s.TimeID, ''TG''), 1, '''', 0, 0, ?, IFNULL(s.Day', DATE_FORMAT(d, '%d'), ', '''') ',
                             'FROM `z', REPLACE(OutputName, '`', ''), '_HT_tmpShiftHori` s JOIN HR_tblEmpList e ON e.EmpID = s.EmpID');
        PREPARE HT_stmt FROM @HT_sql;
        SET @HT_d = d;
        EXECUTE HT_stmt USING @HT_d;
        DEALLOCATE PREPARE HT_stmt;
        SET d = d + INTERVAL 1 DAY;
    END WHILE;
    CALL HT_spShiftVert_Out(Date1, Date2);
END //

-- Staged days that another plan already gives the employee.
CREATE PROCEDURE HT_spShiftVertDetail_Err1(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT DISTINCT d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.WorkDate, o.MRowID
      FROM HT_tblShiftVertDetail d JOIN HT_tblShiftVertDetail o ON o.EmpRowID = d.EmpRowID AND o.WorkDate = d.WorkDate AND o.MRowID <> ''
                                                             AND o.MRowID <> IFNULL(MRowID, '') AND o.ShiftID <> ''
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE d.SessionID = SessionID AND d.MRowID = '' AND d.ShiftID <> ''
     ORDER BY e.EmpID, d.WorkDate;
    IF FOUND_ROWS() > 0 THEN DELETE d FROM HT_tblShiftVertDetail d WHERE d.SessionID = SessionID AND d.MRowID = ''; END IF;
END //

-- Staged working days that make seven in a row (a working shift every day from WorkDate to WorkDate + 6).
CREATE PROCEDURE HT_spShiftVertDetail_Err2(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.WorkDate
      FROM HT_tblShiftVertDetail d JOIN HT_tblShiftList s ON s.ShiftID = d.ShiftID AND s.iShift = 1 LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE d.SessionID = SessionID AND d.MRowID = ''
       AND (SELECT COUNT(DISTINCT x.WorkDate) FROM HT_tblShiftVertDetail x JOIN HT_tblShiftList y ON y.ShiftID = x.ShiftID AND y.iShift = 1
             WHERE x.SessionID = SessionID AND x.MRowID = '' AND x.EmpRowID = d.EmpRowID AND x.WorkDate BETWEEN d.WorkDate AND d.WorkDate + INTERVAL 6 DAY) = 7
     ORDER BY e.EmpID, d.WorkDate;
END //

CREATE PROCEDURE HT_prtShiftVert(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT h.MRowID, h.BranchID, h.DepartID, h.Date1, h.Date2, h.Memo1, e.EmpID, e.EmpName, d.WorkDate, d.ShiftID, d.TimeID, d.Remark
      FROM HT_tblShiftVert h JOIN CZ_tblSelectedList z ON z.SessionID = SessionID AND z.MRowID = h.MRowID
      JOIN HT_tblShiftVertDetail d ON d.MRowID = h.MRowID LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     ORDER BY h.MRowID, e.EmpID, d.WorkDate;
    CALL HT_spOutput(OutputName, 'HT_prtShiftVert', FALSE);
END //

-- ---------------------------------------------------------------- overtime
CREATE PROCEDURE HT_spTimeOver_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HT_sql = CONCAT('SELECT H.*, IFNULL(O.ObjectName1, '''') AS DepartName, ',
                         '(SELECT IFNULL(SUM(D.OverHour), 0) FROM HT_tblTimeOverDetail D WHERE D.MRowID = H.MRowID) AS OverHour ',
                         'FROM HT_tblTimeOver H LEFT JOIN CL_tblObjectList O ON O.ObjectID = H.DepartID ', CL_fnWhere(`Where`), ' ORDER BY H.PeriodID DESC, H.DepartID');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
END //

CREATE PROCEDURE HT_spTimeOver_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN PeriodID VARCHAR(10), IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HT_tblTimeOver t WHERE t.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HT_tblTimeOver (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HT_tblTimeOver t
       SET t.MenuID = IFNULL(MenuID, ''), t.BranchID = IFNULL(BranchID, ''), t.DepartID = IFNULL(DepartID, ''), t.PeriodID = IFNULL(PeriodID, ''),
           t.Memo1 = IFNULL(Memo1, ''), t.Memo2 = IFNULL(Memo2, ''), t.iApp = IFNULL(iApp, 3)
     WHERE t.MRowID = vID;
    DELETE d FROM HT_tblTimeOverDetail d WHERE d.MRowID = vID;
    UPDATE HT_tblTimeOverDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HT_spTimeOver_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HT_tblTimeOverDetail d WHERE d.MRowID = MRowID AND MRowID <> '';
    DELETE t FROM HT_tblTimeOver t WHERE t.MRowID = MRowID;
END //

CREATE PROCEDURE HT_spTimeOver_Out()
BEGIN
    SELECT d.RowID, d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.ShiftID, IFNULL(s.ShiftName1, '') AS ShiftName1,
           d.OverID, IFNULL(c.CodeName1, '') AS CodeName1, d.WorkDate, d.Date1, d.Date2, d.OverHour, d.Remark
      FROM HT_tmpOver d LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID LEFT JOIN HT_tblShiftList s ON s.ShiftID = d.ShiftID
      LEFT JOIN AP_tblSystemList c ON c.FilterID = 'OverID' AND c.CodeID = d.OverID
     ORDER BY e.EmpID, d.WorkDate;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOver;
END //

CREATE PROCEDURE HT_spTimeOverDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOver;
    CREATE TEMPORARY TABLE HT_tmpOver AS SELECT d.* FROM HT_tblTimeOverDetail d WHERE d.MRowID = IFNULL(MRowID, '') AND IFNULL(MRowID, '') <> '';
    CALL HT_spTimeOver_Out();
END //

CREATE PROCEDURE HT_spTimeOverDetail_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN ShiftID VARCHAR(20), IN OverID VARCHAR(10), IN WorkDate DATE,
    IN Date1 DATETIME, IN Date2 DATETIME, IN OverHour DECIMAL(18,2), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO HT_tblTimeOverDetail (SessionID, EmpRowID, ShiftID, OverID, WorkDate, Date1, Date2, OverHour, Remark)
    VALUES (SessionID, EmpRowID, IFNULL(ShiftID, ''), IFNULL(OverID, ''), WorkDate, Date1, Date2, IFNULL(OverHour, 0), IFNULL(Remark, ''));
END //

-- The department's staff, each on their default shift on WorkDate with no hours yet.
CREATE PROCEDURE HT_spTimeOverDetail_Get(IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN WorkDate DATE)
BEGIN
    CALL HR_spEmpList_OnDate(IFNULL(WorkDate, CURDATE()));
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOver;
    CREATE TEMPORARY TABLE HT_tmpOver AS
    SELECT 0 AS RowID, t.EmpRowID, IFNULL(f.ShiftID, '') AS ShiftID, '2RM' AS OverID, WorkDate AS WorkDate, CAST(WorkDate AS DATETIME) AS Date1,
           CAST(WorkDate AS DATETIME) AS Date2, CAST(0 AS DECIMAL(18,2)) AS OverHour, '' AS Remark
      FROM HR_tmpEmp t LEFT JOIN HT_tblShiftDefault f ON f.EmpRowID = t.EmpRowID
     WHERE t.IsQuited = 0 AND t.DepartID3 = IFNULL(DepartID, '') AND (IFNULL(BranchID, '') = '' OR t.BranchID3 = BranchID);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HT_spTimeOver_Out();
END //

-- The lines of the sheet that AP_ImportExcel saved as z<OutputName>_HT_tmpTimeOver (EmpID, ShiftID, OverID, WorkDate, Date1, Date2, OverHour, Remark).
CREATE PROCEDURE HT_spTimeOverDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOver;
    SET @HT_sql = CONCAT('CREATE TEMPORARY TABLE HT_tmpOver AS SELECT 0 AS RowID, e.EmpRowID, IFNULL(s.ShiftID, '''') AS ShiftID, IFNULL(s.OverID, ''2RM'') AS OverID, ',
                         's.WorkDate, s.Date1, s.Date2, IFNULL(s.OverHour, 0) AS OverHour, IFNULL(s.Remark, '''') AS Remark FROM `z', REPLACE(OutputName, '`', ''),
                         '_HT_tmpTimeOver` s JOIN HR_tblEmpList e ON e.EmpID = s.EmpID');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
    CALL HT_spTimeOver_Out();
END //

-- Staged overtime on a day that another registration already gives the employee.
CREATE PROCEDURE HT_spTimeOverDetail_Err1(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT DISTINCT d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.WorkDate, o.MRowID
      FROM HT_tblTimeOverDetail d JOIN HT_tblTimeOverDetail o ON o.EmpRowID = d.EmpRowID AND o.WorkDate = d.WorkDate AND o.MRowID <> '' AND o.MRowID <> IFNULL(MRowID, '')
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE d.SessionID = SessionID AND d.MRowID = ''
     ORDER BY e.EmpID, d.WorkDate;
END //

-- Employees whose overtime of the period (the other registrations and the staged lines) passes the setup's monthly limit (OverHourM, -1 none).
CREATE PROCEDURE HT_spTimeOverDetail_Err2(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    DECLARE vMax DECIMAL(18,4) DEFAULT IFNULL((SELECT s.OverHourM FROM HT_tblSetup s LIMIT 1), -1);
    SELECT q.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, q.OverHour, vMax AS OverHourM
      FROM (SELECT d.EmpRowID, SUM(d.OverHour) AS OverHour FROM HT_tblTimeOverDetail d LEFT JOIN HT_tblTimeOver h ON h.MRowID = d.MRowID
             WHERE (d.SessionID = SessionID AND d.MRowID = '') OR (h.PeriodID = PeriodID AND h.MRowID <> IFNULL(MRowID, ''))
             GROUP BY d.EmpRowID) q
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = q.EmpRowID
     WHERE vMax >= 0 AND q.OverHour > vMax AND q.EmpRowID IN (SELECT x.EmpRowID FROM HT_tblTimeOverDetail x WHERE x.SessionID = SessionID AND x.MRowID = '')
     ORDER BY e.EmpID;
END //

CREATE PROCEDURE HT_prtTimeOver(IN MRowID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT h.MRowID, h.BranchID, h.DepartID, h.PeriodID, h.Memo1, e.EmpID, e.EmpName, d.WorkDate, d.ShiftID, d.OverID, d.Date1, d.Date2, d.OverHour, d.Remark
      FROM HT_tblTimeOver h JOIN HT_tblTimeOverDetail d ON d.MRowID = h.MRowID LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE h.MRowID = MRowID ORDER BY e.EmpID, d.WorkDate;
    CALL HT_spOutput(OutputName, 'HT_prtTimeOver', FALSE);
END //

-- ---------------------------------------------------------------- time sheets by day columns (on HT_tblTime, MenuID HTH)
CREATE PROCEDURE HT_spTimeHori_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    CALL HT_spTimeVert_Find(UserID, MenuID, `Where`);
END //

-- Saves the header and spreads the staged day-column lines over the days Date1..Date2 (a day column of Date1's month) as HT_tblTimeDetail lines.
CREATE PROCEDURE HT_spTimeHori_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN Date1 DATE, IN Date2 DATE,
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE d DATE DEFAULT Date1;
    DECLARE v DECIMAL(18,2);
    WHILE d <= Date2 DO
        INSERT INTO HT_tblTimeDetail (SessionID, EmpRowID, ShiftID, WorkDate, WorkHour1, WorkHour2, WorkHourT1, WorkHourT2, WorkHourN1, WorkHourN2)
        SELECT g.SessionID, g.EmpRowID, g.ShiftID, d,
               SUM(IF(g.TimeID = 'TG', g.V, 0)), SUM(IF(g.TimeID = 'SP', g.V, 0)), SUM(IF(g.TimeID = 'T1', g.V, 0)),
               SUM(IF(g.TimeID = 'T2', g.V, 0)), SUM(IF(g.TimeID = 'N1', g.V, 0)), SUM(IF(g.TimeID = 'N2', g.V, 0))
          FROM (SELECT h.SessionID, h.EmpRowID, h.ShiftID, h.TimeID, CAST(IFNULL(JSON_VALUE(h.Days, CONCAT('$[', DAY(d) - 1, ']')), 0) AS DECIMAL(18,2)) AS V
                  FROM HT_tblTimeHoriStage h WHERE h.SessionID = SessionID) g
         GROUP BY g.SessionID, g.EmpRowID, g.ShiftID HAVING SUM(g.V) <> 0;
        SET d = d + INTERVAL 1 DAY;
    END WHILE;
    DELETE h FROM HT_tblTimeHoriStage h WHERE h.SessionID = SessionID;
    CALL HT_spTimeVert_Save(MRowID, BranchID, DepartID, Date1, Date2, Memo1, Memo2, iApp, CreatorID, iSave, MenuID, SessionID);
END //

CREATE PROCEDURE HT_spTimeHori_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    CALL HT_spTimeVert_Del(MRowID, MenuID);
END //

-- HT_tmpDetail's lines as a line an employee, shift and kind of hours with a column a day of the month.
CREATE PROCEDURE HT_spTimeHori_Out()
BEGIN
    DECLARE i INT DEFAULT 1;
    SET @HT_cols = '';
    WHILE i <= 31 DO
        SET @HT_cols = CONCAT(@HT_cols, ', CAST(SUM(IF(DAY(Q.WorkDate) = ', i, ', Q.V, 0)) AS DECIMAL(18,2)) AS Day', LPAD(i, 2, '0'));
        SET i = i + 1;
    END WHILE;
    SET @HT_sql = CONCAT('SELECT Q.EmpRowID, IFNULL(E.EmpID, '''') AS EmpID, IFNULL(E.EmpName, '''') AS EmpName, Q.ShiftID, IFNULL(S.ShiftHour, 0) AS ShiftHour, ',
                         'IFNULL(S.iShift, 1) AS iShift, Q.TimeID', @HT_cols, ', CAST(SUM(Q.V) AS DECIMAL(18,2)) AS DayTotal FROM (',
                         'SELECT d.EmpRowID, d.ShiftID, d.WorkDate, ''TG'' AS TimeID, d.WorkHour1 AS V FROM HT_tmpDetail d UNION ALL ',
                         'SELECT d.EmpRowID, d.ShiftID, d.WorkDate, ''SP'', d.WorkHour2 FROM HT_tmpDetail d UNION ALL ',
                         'SELECT d.EmpRowID, d.ShiftID, d.WorkDate, ''T1'', d.WorkHourT1 FROM HT_tmpDetail d UNION ALL ',
                         'SELECT d.EmpRowID, d.ShiftID, d.WorkDate, ''T2'', d.WorkHourT2 FROM HT_tmpDetail d UNION ALL ',
                         'SELECT d.EmpRowID, d.ShiftID, d.WorkDate, ''N1'', d.WorkHourN1 FROM HT_tmpDetail d UNION ALL ',
                         'SELECT d.EmpRowID, d.ShiftID, d.WorkDate, ''N2'', d.WorkHourN2 FROM HT_tmpDetail d) Q ',
                         'LEFT JOIN HR_tblEmpList E ON E.EmpRowID = Q.EmpRowID LEFT JOIN HT_tblShiftList S ON S.ShiftID = Q.ShiftID ',
                         'GROUP BY Q.EmpRowID, E.EmpID, E.EmpName, Q.ShiftID, S.ShiftHour, S.iShift, Q.TimeID HAVING SUM(Q.V) <> 0 OR Q.TimeID = ''TG'' ',
                         'ORDER BY E.EmpID, Q.ShiftID, Q.TimeID');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpDetail;
END //

CREATE PROCEDURE HT_spTimeHoriDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpDetail;
    CREATE TEMPORARY TABLE HT_tmpDetail AS SELECT d.* FROM HT_tblTimeDetail d WHERE d.MRowID = IFNULL(MRowID, '') AND IFNULL(MRowID, '') <> '';
    CALL HT_spTimeHori_Out();
END //

CREATE PROCEDURE HT_spTimeHoriDetail_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN ShiftID VARCHAR(20), IN TimeID VARCHAR(10),
    IN Day01 DECIMAL(18,2), IN Day02 DECIMAL(18,2), IN Day03 DECIMAL(18,2), IN Day04 DECIMAL(18,2), IN Day05 DECIMAL(18,2), IN Day06 DECIMAL(18,2),
    IN Day07 DECIMAL(18,2), IN Day08 DECIMAL(18,2), IN Day09 DECIMAL(18,2), IN Day10 DECIMAL(18,2), IN Day11 DECIMAL(18,2), IN Day12 DECIMAL(18,2),
    IN Day13 DECIMAL(18,2), IN Day14 DECIMAL(18,2), IN Day15 DECIMAL(18,2), IN Day16 DECIMAL(18,2), IN Day17 DECIMAL(18,2), IN Day18 DECIMAL(18,2),
    IN Day19 DECIMAL(18,2), IN Day20 DECIMAL(18,2), IN Day21 DECIMAL(18,2), IN Day22 DECIMAL(18,2), IN Day23 DECIMAL(18,2), IN Day24 DECIMAL(18,2),
    IN Day25 DECIMAL(18,2), IN Day26 DECIMAL(18,2), IN Day27 DECIMAL(18,2), IN Day28 DECIMAL(18,2), IN Day29 DECIMAL(18,2), IN Day30 DECIMAL(18,2),
    IN Day31 DECIMAL(18,2))
BEGIN
    INSERT INTO HT_tblTimeHoriStage (SessionID, EmpRowID, ShiftID, TimeID, Days)
    VALUES (SessionID, EmpRowID, IFNULL(ShiftID, ''), IFNULL(TimeID, ''), JSON_ARRAY(IFNULL(Day01, 0), IFNULL(Day02, 0), IFNULL(Day03, 0), IFNULL(Day04, 0),
            IFNULL(Day05, 0), IFNULL(Day06, 0), IFNULL(Day07, 0), IFNULL(Day08, 0), IFNULL(Day09, 0), IFNULL(Day10, 0), IFNULL(Day11, 0), IFNULL(Day12, 0),
            IFNULL(Day13, 0), IFNULL(Day14, 0), IFNULL(Day15, 0), IFNULL(Day16, 0), IFNULL(Day17, 0), IFNULL(Day18, 0), IFNULL(Day19, 0), IFNULL(Day20, 0),
            IFNULL(Day21, 0), IFNULL(Day22, 0), IFNULL(Day23, 0), IFNULL(Day24, 0), IFNULL(Day25, 0), IFNULL(Day26, 0), IFNULL(Day27, 0), IFNULL(Day28, 0),
            IFNULL(Day29, 0), IFNULL(Day30, 0), IFNULL(Day31, 0)));
END //

-- The department's staff with their default shift's hours on every day of the range, booked by their salary kind.
CREATE PROCEDURE HT_spTimeHoriDetail_Get(IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN Date1 DATE, IN Date2 DATE)
BEGIN
    CALL HT_spTimeDetail_Fill('HTV', BranchID, DepartID, Date1, Date2);
    CALL HT_spTimeHori_Out();
END //

-- The machine's lines (HT39) of the range, and the grid's lines staged under SessionID for the employee's days the machine has none of, by day columns.
CREATE PROCEDURE HT_spTimeHoriDetail_Set(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN Date1 DATE, IN Date2 DATE)
BEGIN
    DECLARE vDepart VARCHAR(50) DEFAULT IFNULL((SELECT t.DepartID FROM HT_tblTime t WHERE t.MRowID = MRowID), '');
    DROP TEMPORARY TABLE IF EXISTS HT_tmpDetail;
    CREATE TEMPORARY TABLE HT_tmpDetail AS
    SELECT w.EmpRowID, w.ShiftID, w.WorkDate, IF(HT_fnSalaryID(w.EmpRowID, w.WorkDate) = 'SP', 0, w.WorkHour) AS WorkHour1,
           IF(HT_fnSalaryID(w.EmpRowID, w.WorkDate) = 'SP', w.WorkHour, 0) AS WorkHour2, IF(HT_fnSalaryID(w.EmpRowID, w.WorkDate) = 'SP', 0, w.WorkHourT) AS WorkHourT1,
           IF(HT_fnSalaryID(w.EmpRowID, w.WorkDate) = 'SP', w.WorkHourT, 0) AS WorkHourT2, IF(HT_fnSalaryID(w.EmpRowID, w.WorkDate) = 'SP', 0, w.WorkHourN) AS WorkHourN1,
           IF(HT_fnSalaryID(w.EmpRowID, w.WorkDate) = 'SP', w.WorkHourN, 0) AS WorkHourN2
      FROM HT_tblMachineWork w
     WHERE w.WorkDate BETWEEN Date1 AND Date2
       AND (vDepart = '' OR EXISTS (SELECT 1 FROM HR_tblEmpJob j WHERE j.EmpRowID = w.EmpRowID AND j.DepartID = vDepart));
    INSERT INTO HT_tmpDetail
    SELECT g.EmpRowID, g.ShiftID, g.WorkDate, IF(g.TimeID = 'TG', g.V, 0), IF(g.TimeID = 'SP', g.V, 0), IF(g.TimeID = 'T1', g.V, 0), IF(g.TimeID = 'T2', g.V, 0),
           IF(g.TimeID = 'N1', g.V, 0), IF(g.TimeID = 'N2', g.V, 0)
      FROM (SELECT h.EmpRowID, h.ShiftID, h.TimeID, Date1 + INTERVAL n.i DAY AS WorkDate,
                   CAST(IFNULL(JSON_VALUE(h.Days, CONCAT('$[', DAY(Date1 + INTERVAL n.i DAY) - 1, ']')), 0) AS DECIMAL(18,2)) AS V
              FROM HT_tblTimeHoriStage h JOIN (WITH RECURSIVE r (i) AS (SELECT 0 UNION ALL SELECT r.i + 1 FROM r WHERE r.i < DATEDIFF(Date2, Date1)) SELECT r.i FROM r) n
             WHERE h.SessionID = SessionID) g
     WHERE NOT EXISTS (SELECT 1 FROM HT_tblMachineWork w WHERE w.EmpRowID = g.EmpRowID AND w.WorkDate = g.WorkDate
                          AND (vDepart = '' OR EXISTS (SELECT 1 FROM HR_tblEmpJob j WHERE j.EmpRowID = w.EmpRowID AND j.DepartID = vDepart)));
    DELETE h FROM HT_tblTimeHoriStage h WHERE h.SessionID = SessionID;
    CALL HT_spTimeHori_Out();
END //

-- The lines of the sheet that AP_ImportExcel saved as z<OutputName>_HT_tmpTimeHori (EmpID, ShiftID, TimeID, Day01..Day31).
CREATE PROCEDURE HT_spTimeHoriDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HT_sql = CONCAT('SELECT e.EmpRowID, e.EmpID, e.EmpName, IFNULL(sl.ShiftHour, 0) AS ShiftHour, IFNULL(sl.iShift, 1) AS iShift, s.* FROM `z',
                         REPLACE(OutputName, '`', ''), '_HT_tmpTimeHori` s JOIN HR_tblEmpList e ON e.EmpID = s.EmpID LEFT JOIN HT_tblShiftList sl ON sl.ShiftID = s.ShiftID');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
END //

CREATE PROCEDURE HT_prtTimeHori(IN MRowID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_prtTimeVert(MRowID, OutputName);
END //

DELIMITER ;

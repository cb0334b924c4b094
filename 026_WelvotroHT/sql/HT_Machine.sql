-- HT time clocks: the attendance servers (HT_clsMachineTimeSvr), the scans taken from them (HT_clsMachineTime1: SvrType SQL reads
-- another server's database through the server's query, LNK through HT_spMachineTime1_Syn from the database <this database>_src on
-- this server, MDB an Access file), the in/out pairs (HT_clsMachineTime2), the day's work that HT39 works out from the scans
-- (HT_tblMachineWork), HT98/99's monthly totals (HT_tblMaster) and the time reports.

CREATE TABLE HT_tblMachineTimeSvr (
    iRowID   INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    SvrName  VARCHAR(100)  NOT NULL DEFAULT '',
    SvrSQL   VARCHAR(500)  NOT NULL DEFAULT '',
    SvrType  VARCHAR(10)   NOT NULL DEFAULT 'SQL',
    SqlQuery TEXT          NOT NULL,
    Remark   VARCHAR(250)  NOT NULL DEFAULT ''
);

CREATE TABLE HT_tblMachineTime1 (
    iRowID    BIGINT        NOT NULL AUTO_INCREMENT PRIMARY KEY,
    EmpID     VARCHAR(20)   NOT NULL,
    ScanTime  DATETIME      NOT NULL,
    WorkDate  DATE          NOT NULL,
    ShiftID   VARCHAR(20)   NOT NULL DEFAULT '',
    OffsetID  VARCHAR(3)    NOT NULL DEFAULT '',
    WorkHour  DECIMAL(18,2) NOT NULL DEFAULT 0,
    IsFixed   BOOLEAN       NOT NULL DEFAULT 0,
    UNIQUE KEY (EmpID, ScanTime), KEY (WorkDate)
);

CREATE TABLE HT_tblMachineTime2 (
    iRowID    BIGINT        NOT NULL AUTO_INCREMENT PRIMARY KEY,
    EmpID     VARCHAR(20)   NOT NULL,
    WorkDate  DATE          NOT NULL,
    ScanTime1 DATETIME      NULL,
    ScanTime2 DATETIME      NULL,
    KEY (EmpID, WorkDate)
);

CREATE TABLE HT_tblMachineWork (
    EmpRowID  VARCHAR(20)   NOT NULL,
    WorkDate  DATE          NOT NULL,
    ShiftID   VARCHAR(20)   NOT NULL DEFAULT '',
    TimeIn    DATETIME      NULL,
    TimeOut   DATETIME      NULL,
    ScanCount INT           NOT NULL DEFAULT 0,
    WorkHour  DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkHourT DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkHourN DECIMAL(18,2) NOT NULL DEFAULT 0,
    LateMin   INT           NOT NULL DEFAULT 0,
    EarlyMin  INT           NOT NULL DEFAULT 0,
    CreatorID VARCHAR(20)   NOT NULL DEFAULT '',
    PRIMARY KEY (EmpRowID, WorkDate)
);

CREATE TABLE HT_tblMaster (
    PeriodID  VARCHAR(10)   NOT NULL,
    EmpRowID  VARCHAR(20)   NOT NULL,
    WorkDay   DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkHour1 DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkHour2 DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkHourT DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkHourN DECIMAL(18,2) NOT NULL DEFAULT 0,
    OffDay    DECIMAL(18,2) NOT NULL DEFAULT 0,
    BonusDay  DECIMAL(18,2) NOT NULL DEFAULT 0,
    OverHour  DECIMAL(18,2) NOT NULL DEFAULT 0,
    CreatorID VARCHAR(20)   NOT NULL DEFAULT '',
    PRIMARY KEY (PeriodID, EmpRowID)
);

DELIMITER //

-- Whether a value passes a picker's filter: '' or '%' takes all, '<Listed>' the codes picked under SessionID for the list, else LIKE.
CREATE FUNCTION HT_fnIn(pSessionID VARCHAR(50), pListID VARCHAR(20), pValue VARCHAR(50), pFilter VARCHAR(250)) RETURNS BOOLEAN READS SQL DATA
BEGIN
    IF IFNULL(pFilter, '') IN ('', '%') THEN RETURN TRUE; END IF;
    IF pFilter = '<Listed>' THEN
        RETURN EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = pSessionID AND p.ListID = pListID AND p.PrintID = pValue);
    END IF;
    RETURN IFNULL(pValue, '') LIKE pFilter;
END //

-- The staff in a report's or a calculation's scope on Date2 (department and employee filters, the branches picked under SessionID,
-- leavers before Date1 left out) into HT_tmpEmp.
CREATE PROCEDURE HT_spEmpScope(IN SessionID VARCHAR(50), IN DepartID VARCHAR(250), IN EmpID VARCHAR(250), IN Date1 DATE, IN Date2 DATE)
BEGIN
    CALL HR_spEmpList_OnDate(IFNULL(Date2, CURDATE()));
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
    CREATE TEMPORARY TABLE HT_tmpEmp AS
    SELECT t.* FROM HR_tmpEmp t
     WHERE HT_fnIn(SessionID, 'ADD', t.DepartID3, DepartID) AND HT_fnIn(SessionID, 'HRE', t.EmpID, EmpID) AND CZ_fnBranch(SessionID, 'ADB', t.BranchID3)
       AND NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit q WHERE q.EmpRowID = t.EmpRowID AND q.iPause = 0 AND q.Date1 < Date1);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

-- ---------------------------------------------------------------- servers
CREATE PROCEDURE HT_spMachineTimeSvr_Load()
BEGIN
    SELECT s.* FROM HT_tblMachineTimeSvr s ORDER BY s.iRowID;
END //

CREATE PROCEDURE HT_spMachineTimeSvr_Save(IN iRowID INT, IN SvrName VARCHAR(100), IN SvrSQL VARCHAR(500), IN SvrType VARCHAR(10), IN SqlQuery TEXT, IN Remark VARCHAR(250))
BEGIN
    IF IFNULL(iRowID, 0) > 0 AND EXISTS (SELECT 1 FROM HT_tblMachineTimeSvr s WHERE s.iRowID = iRowID) THEN
        UPDATE HT_tblMachineTimeSvr s SET s.SvrName = IFNULL(SvrName, ''), s.SvrSQL = IFNULL(SvrSQL, ''), s.SvrType = IFNULL(SvrType, 'SQL'),
               s.SqlQuery = IFNULL(SqlQuery, ''), s.Remark = IFNULL(Remark, '') WHERE s.iRowID = iRowID;
    ELSE
        INSERT INTO HT_tblMachineTimeSvr (SvrName, SvrSQL, SvrType, SqlQuery, Remark)
        VALUES (IFNULL(SvrName, ''), IFNULL(SvrSQL, ''), IFNULL(SvrType, 'SQL'), IFNULL(SqlQuery, ''), IFNULL(Remark, ''));
    END IF;
END //

CREATE PROCEDURE HT_spMachineTimeSvr_Del(IN iRowID INT)
BEGIN
    DELETE s FROM HT_tblMachineTimeSvr s WHERE s.iRowID = iRowID;
END //

-- ---------------------------------------------------------------- scans
-- The screens filter with T-SQL's CONVERT(DATE,x); MariaDB says DATE(x).
CREATE FUNCTION HT_fnWhere(w TEXT) RETURNS TEXT DETERMINISTIC
BEGIN
    RETURN CL_fnWhere(REPLACE(REPLACE(IFNULL(w, ''), 'CONVERT(DATE,', 'DATE('), 'CONVERT(DATE, ', 'DATE('));
END //

CREATE PROCEDURE HT_spMachineTime1_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HT_sql = CONCAT('SELECT Q.* FROM (SELECT m.iRowID, m.EmpID, IFNULL(e.EmpRowID, '''') AS EmpRowID, IFNULL(e.EmpName, '''') AS EmpName, m.ScanTime, ',
                         'm.WorkDate, m.ShiftID, IFNULL(s.ShiftHour, 0) AS ShiftHour, m.OffsetID, m.WorkHour, m.IsFixed FROM HT_tblMachineTime1 m ',
                         'LEFT JOIN HR_tblEmpList e ON e.EmpID = m.EmpID LEFT JOIN HT_tblShiftList s ON s.ShiftID = m.ShiftID) Q ',
                         HT_fnWhere(`Where`), ' ORDER BY Q.EmpID, Q.ScanTime');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
END //

-- A scan from the attendance server: kept once, on its own day.
CREATE PROCEDURE HT_spMachineTime1_SQL(IN EmpID VARCHAR(20), IN ScanTime DATETIME)
BEGIN
    INSERT IGNORE INTO HT_tblMachineTime1 (EmpID, ScanTime, WorkDate) VALUES (TRIM(EmpID), ScanTime, DATE(ScanTime));
END //

-- A scan corrected by hand (HT35): the day and shift it counts for.
CREATE PROCEDURE HT_spMachineTime1_Save(IN iRowID BIGINT, IN ScanTime DATETIME, IN ShiftID VARCHAR(20), IN WorkDate DATE, IN OffsetID VARCHAR(3),
    IN WorkHour DECIMAL(18,2), IN IsFixed BOOLEAN)
BEGIN
    UPDATE HT_tblMachineTime1 m
       SET m.ScanTime = IFNULL(ScanTime, m.ScanTime), m.ShiftID = IFNULL(ShiftID, ''), m.WorkDate = IFNULL(WorkDate, m.WorkDate),
           m.OffsetID = IFNULL(OffsetID, ''), m.WorkHour = IFNULL(WorkHour, 0), m.IsFixed = IFNULL(IsFixed, 0)
     WHERE m.iRowID = iRowID;
END //

-- iRowID 0 deletes every scan between the two times (a fresh fetch), else that scan.
CREATE PROCEDURE HT_spMachineTime1_Del(IN iRowID BIGINT, IN ScanTime1 DATETIME, IN ScanTime2 DATETIME, IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    IF IFNULL(iRowID, 0) = 0 THEN
        DELETE m FROM HT_tblMachineTime1 m WHERE m.ScanTime BETWEEN ScanTime1 AND ScanTime2 AND m.IsFixed = 0;
    ELSE
        DELETE m FROM HT_tblMachineTime1 m WHERE m.iRowID = iRowID;
    END IF;
END //

-- The scans of the sheet that AP_ImportExcel saved as z<OutputName>_HT_tmpMachineTime1 (EmpID, ScanTime): adds them, returns their range.
CREATE PROCEDURE HT_spMachineTime1_Imp(IN ScanTime1 DATETIME, IN ScanTime2 DATETIME, IN OutputName VARCHAR(100))
BEGIN
    SET @HT_sql = CONCAT('INSERT IGNORE INTO HT_tblMachineTime1 (EmpID, ScanTime, WorkDate) SELECT TRIM(s.EmpID), s.ScanTime, DATE(s.ScanTime) FROM `z',
                         REPLACE(OutputName, '`', ''), '_HT_tmpMachineTime1` s WHERE s.ScanTime IS NOT NULL');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
    SET @HT_sql = CONCAT('SELECT MIN(s.ScanTime) AS ScanTime1, MAX(s.ScanTime) AS ScanTime2 FROM `z', REPLACE(OutputName, '`', ''), '_HT_tmpMachineTime1` s HAVING COUNT(*) > 0');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
END //

-- The link: the scans between the dates from the attendance software's table HT_ScanLog (EmpID, ScanTime) in the database <this database>_src.
CREATE PROCEDURE HT_spMachineTime1_Syn(IN Date1 DATETIME, IN Date2 DATETIME)
BEGIN
    SET @HT_sql = CONCAT('INSERT IGNORE INTO HT_tblMachineTime1 (EmpID, ScanTime, WorkDate) SELECT TRIM(s.EmpID), s.ScanTime, DATE(s.ScanTime) FROM `',
                         DATABASE(), '_src`.HT_ScanLog s WHERE s.ScanTime BETWEEN ? AND ?');
    PREPARE HT_stmt FROM @HT_sql;
    SET @HT_d1 = Date1, @HT_d2 = Date2;
    EXECUTE HT_stmt USING @HT_d1, @HT_d2;
    DEALLOCATE PREPARE HT_stmt;
END //

-- ---------------------------------------------------------------- in/out pairs
-- HT36's days worked: in (ScanTime1) and out (ScanTime4) from the pair or the day's first and last scan, the first and last scan between them
-- (ScanTime2, ScanTime3), today's midnight where there is none (the screen hides it); iWeek 1 Sunday .. 7 Saturday.
CREATE PROCEDURE HT_spMachineTime2_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HT_sql = CONCAT('SELECT Q.* FROM (SELECT R.*, IFNULL((SELECT MIN(m.ScanTime) FROM HT_tblMachineTime1 m WHERE m.EmpID = R.EmpID AND m.WorkDate = R.WorkDate ',
                         'AND m.ScanTime > R.ScanTime1 AND m.ScanTime < R.ScanTime4), CURRENT_DATE) AS ScanTime2, IFNULL((SELECT MAX(m.ScanTime) FROM HT_tblMachineTime1 m ',
                         'WHERE m.EmpID = R.EmpID AND m.WorkDate = R.WorkDate AND m.ScanTime > R.ScanTime1 AND m.ScanTime < R.ScanTime4), CURRENT_DATE) AS ScanTime3 FROM ',
                         '(SELECT IFNULL(p.iRowID, 0) AS iRowID, w.EmpRowID, e.EmpID, e.EmpName, w.WorkDate, DAYOFWEEK(w.WorkDate) AS iWeek, w.ShiftID, ',
                         'IFNULL(p.ScanTime1, IFNULL(w.TimeIn, CURRENT_DATE)) AS ScanTime1, IFNULL(p.ScanTime2, IFNULL(w.TimeOut, CURRENT_DATE)) AS ScanTime4, w.ScanCount, ',
                         'w.WorkHour, w.WorkHourT, w.WorkHourN, w.LateMin, w.EarlyMin FROM HT_tblMachineWork w JOIN HR_tblEmpList e ON e.EmpRowID = w.EmpRowID ',
                         'LEFT JOIN HT_tblMachineTime2 p ON p.EmpID = e.EmpID AND p.WorkDate = w.WorkDate) R) Q ', HT_fnWhere(`Where`), ' ORDER BY Q.EmpID, Q.WorkDate');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
END //

CREATE PROCEDURE HT_spMachineTime2_Save(IN iRowID BIGINT, IN ScanTime1 DATETIME, IN ScanTime2 DATETIME)
BEGIN
    UPDATE HT_tblMachineTime2 p SET p.ScanTime1 = ScanTime1, p.ScanTime2 = ScanTime2 WHERE p.iRowID = iRowID;
END //

CREATE PROCEDURE HT_spMachineTime2_Del(IN iRowID BIGINT)
BEGIN
    DELETE p FROM HT_tblMachineTime2 p WHERE p.iRowID = iRowID;
END //

-- In/out pairs of a sheet (z<OutputName>_HT_tmpMachineTime2: EmpID, WorkDate, ScanTime1, ScanTime2) for the days between WorkDate1 and WorkDate2.
CREATE PROCEDURE HT_spMachineTime2_Imp(IN WorkDate1 DATE, IN WorkDate2 DATE, IN OutputName VARCHAR(100))
BEGIN
    SET @HT_sql = CONCAT('INSERT INTO HT_tblMachineTime2 (EmpID, WorkDate, ScanTime1, ScanTime2) SELECT TRIM(s.EmpID), s.WorkDate, s.ScanTime1, s.ScanTime2 FROM `z',
                         REPLACE(OutputName, '`', ''), '_HT_tmpMachineTime2` s WHERE s.WorkDate BETWEEN ? AND ?');
    PREPARE HT_stmt FROM @HT_sql;
    SET @HT_d1 = WorkDate1, @HT_d2 = WorkDate2;
    EXECUTE HT_stmt USING @HT_d1, @HT_d2;
    DEALLOCATE PREPARE HT_stmt;
END //

-- ---------------------------------------------------------------- HT39: the day's work from the scans
-- For each employee in scope and day: the shift (the plan's, else the default), in = the first scan (or the pair's ScanTime1), out = the last
-- (ScanTime2); the hours between them from the shift's start, less the break between Time2 and Time3 when the shift has one, count up to the
-- shift's hours and the rest as overtime; night hours are the shift's ONHour at most (negative: every hour); late and early minutes against
-- the shift's times. A day with fewer than two scans gives no hours.
CREATE PROCEDURE HT_spMachineTime_Run(IN SessionID VARCHAR(20), IN DepartID VARCHAR(250), IN EmpID VARCHAR(250), IN Date1 DATE, IN Date2 DATE,
    IN IsSyn BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    DECLARE d DATE DEFAULT Date1;
    IF IFNULL(IsSyn, 0) THEN CALL HT_spMachineTime1_Syn(Date1, Date2 + INTERVAL 1 DAY); END IF;
    CALL HT_spEmpScope(SessionID, DepartID, EmpID, Date1, Date2);
    DELETE w FROM HT_tblMachineWork w WHERE w.WorkDate BETWEEN Date1 AND Date2 AND w.EmpRowID IN (SELECT t.EmpRowID FROM HT_tmpEmp t);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpRun;
    CREATE TEMPORARY TABLE HT_tmpRun (EmpRowID VARCHAR(20), WorkDate DATE, ShiftID VARCHAR(20), TimeIn DATETIME, TimeOut DATETIME, ScanCount INT,
        Start1 DATETIME NULL, End1 DATETIME NULL, Break1 DATETIME NULL, Break2 DATETIME NULL, ShiftHour DECIMAL(18,2) NOT NULL DEFAULT 0, ONHour DECIMAL(18,2) NOT NULL DEFAULT 0);
    WHILE d <= Date2 DO
        INSERT INTO HT_tmpRun (EmpRowID, WorkDate, ShiftID, TimeIn, TimeOut, ScanCount)
        SELECT t.EmpRowID, d,
               IFNULL((SELECT v.ShiftID FROM HT_tblShiftVertDetail v WHERE v.EmpRowID = t.EmpRowID AND v.WorkDate = d AND v.MRowID <> '' AND v.ShiftID <> '' LIMIT 1),
                      IFNULL((SELECT MAX(m.ShiftID) FROM HT_tblMachineTime1 m WHERE m.EmpID = t.EmpID AND m.WorkDate = d AND m.ShiftID <> ''),
                             IFNULL((SELECT f.ShiftID FROM HT_tblShiftDefault f WHERE f.EmpRowID = t.EmpRowID), ''))),
               IFNULL((SELECT p.ScanTime1 FROM HT_tblMachineTime2 p WHERE p.EmpID = t.EmpID AND p.WorkDate = d LIMIT 1),
                      (SELECT MIN(m.ScanTime) FROM HT_tblMachineTime1 m WHERE m.EmpID = t.EmpID AND m.WorkDate = d)),
               IFNULL((SELECT p.ScanTime2 FROM HT_tblMachineTime2 p WHERE p.EmpID = t.EmpID AND p.WorkDate = d LIMIT 1),
                      (SELECT MAX(m.ScanTime) FROM HT_tblMachineTime1 m WHERE m.EmpID = t.EmpID AND m.WorkDate = d)),
               (SELECT COUNT(*) FROM HT_tblMachineTime1 m WHERE m.EmpID = t.EmpID AND m.WorkDate = d)
          FROM HT_tmpEmp t;
        SET d = d + INTERVAL 1 DAY;
    END WHILE;
    DELETE r FROM HT_tmpRun r WHERE r.ScanCount = 0 AND NOT EXISTS (SELECT 1 FROM HT_tblMachineTime2 p JOIN HR_tblEmpList e ON e.EmpID = p.EmpID
                                                                      WHERE e.EmpRowID = r.EmpRowID AND p.WorkDate = r.WorkDate);
    UPDATE HT_tmpRun r JOIN HT_tblShiftList s ON s.ShiftID = r.ShiftID
       SET r.Start1 = IF(s.Time1 IS NULL, NULL, TIMESTAMP(r.WorkDate, TIME(s.Time1))),
           r.End1 = IF(IFNULL(s.Time4, s.Time2) IS NULL, NULL, TIMESTAMP(r.WorkDate, TIME(IFNULL(s.Time4, s.Time2)))),
           r.Break1 = IF(s.Time3 IS NULL OR s.Time4 IS NULL, NULL, TIMESTAMP(r.WorkDate, TIME(s.Time2))),
           r.Break2 = IF(s.Time3 IS NULL OR s.Time4 IS NULL, NULL, TIMESTAMP(r.WorkDate, TIME(s.Time3))),
           r.ShiftHour = s.ShiftHour, r.ONHour = s.ONHour;
    UPDATE HT_tmpRun r SET r.End1 = r.End1 + INTERVAL 1 DAY WHERE r.End1 < r.Start1;
    INSERT INTO HT_tblMachineWork (EmpRowID, WorkDate, ShiftID, TimeIn, TimeOut, ScanCount, WorkHour, WorkHourT, WorkHourN, LateMin, EarlyMin, CreatorID)
    SELECT q.EmpRowID, q.WorkDate, q.ShiftID, q.TimeIn, q.TimeOut, q.ScanCount, LEAST(q.Span, q.ShiftHour), GREATEST(q.Span - q.ShiftHour, 0),
           CASE WHEN q.ONHour < 0 THEN q.Span WHEN q.ONHour > 0 THEN LEAST(q.ONHour, q.Span) ELSE 0 END,
           IF(q.Span > 0, GREATEST(IFNULL(TIMESTAMPDIFF(MINUTE, q.Start1, q.TimeIn), 0), 0), 0),
           IF(q.Span > 0, GREATEST(IFNULL(TIMESTAMPDIFF(MINUTE, q.TimeOut, q.End1), 0), 0), 0), IFNULL(CreatorID, '')
      FROM (SELECT r.*, IF(r.TimeOut > r.TimeIn AND (r.ScanCount <> 1), ROUND(GREATEST(TIMESTAMPDIFF(MINUTE, GREATEST(r.TimeIn, IFNULL(r.Start1, r.TimeIn)), r.TimeOut)
                        - IF(r.Break1 IS NOT NULL AND r.TimeIn <= r.Break1 AND r.TimeOut >= r.Break2, TIMESTAMPDIFF(MINUTE, r.Break1, r.Break2), 0), 0) / 60, 2), 0) AS Span
              FROM HT_tmpRun r) q;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpRun;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

DELIMITER ;

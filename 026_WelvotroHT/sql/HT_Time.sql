-- HT time sheets entered by day rows (HT_clsTimeVert: HTV time, HTB bonus days, HTA days off, told apart by MenuID), the default
-- shifts (HT_clsShiftDefault) and the standard days a job earns by seniority (HT_clsSeniorDay). HT's reports read HT_tblTimeDetail.

CREATE TABLE HT_tblTime (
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

-- Lines saved under SessionID with MRowID '' until their sheet's save takes them over.
CREATE TABLE HT_tblTimeDetail (
    KeyID      INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID     VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID  VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID   VARCHAR(20)   NOT NULL,
    ShiftID    VARCHAR(20)   NOT NULL DEFAULT '',
    WorkDate   DATE          NOT NULL,
    WorkHour1  DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkHour2  DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkHourT1 DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkHourT2 DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkHourN1 DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkHourN2 DECIMAL(18,2) NOT NULL DEFAULT 0,
    IsDelMT    BOOLEAN       NOT NULL DEFAULT 0,
    HalfID     VARCHAR(3)    NOT NULL DEFAULT '',
    iWork      TINYINT       NOT NULL DEFAULT 1,
    Remark     VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID), KEY (EmpRowID, WorkDate)
);

CREATE TABLE HT_tblShiftDefault (
    EmpRowID VARCHAR(20) NOT NULL PRIMARY KEY,
    ShiftID  VARCHAR(20) NOT NULL DEFAULT '',
    IsVip    BOOLEAN     NOT NULL DEFAULT 0
);

CREATE TABLE HT_tblSeniorDay (
    RowID      INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    JobTitleID VARCHAR(50)   NOT NULL,
    Month1     INT           NOT NULL DEFAULT 0,
    Month2     INT           NOT NULL DEFAULT 0,
    DayOff     DECIMAL(18,2) NOT NULL DEFAULT 0,
    KEY (JobTitleID)
);

DELIMITER //

-- An employee's salary kind (LN, TG, SP) in force on a day.
CREATE FUNCTION HT_fnSalaryID(vEmp VARCHAR(20), vDate DATE) RETURNS VARCHAR(5) READS SQL DATA
BEGIN
    RETURN IFNULL((SELECT s.SalaryID FROM HR_tblEmpSalary s WHERE s.EmpRowID = vEmp AND s.Date1 <= vDate ORDER BY s.Date1 DESC LIMIT 1), '');
END //

CREATE PROCEDURE HT_spTimeVert_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HT_sql = CONCAT('SELECT H.*, IFNULL(O.ObjectName1, '''') AS DepartName, ',
                         '(SELECT COUNT(DISTINCT D.EmpRowID) FROM HT_tblTimeDetail D WHERE D.MRowID = H.MRowID) AS EmpCount ',
                         'FROM HT_tblTime H LEFT JOIN CL_tblObjectList O ON O.ObjectID = H.DepartID ', CL_fnWhere(`Where`),
                         ' ORDER BY H.Date1 DESC, H.DepartID');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
END //

-- Saves the header (a new one gets its key here) and puts the lines staged under SessionID in place of its old ones.
CREATE PROCEDURE HT_spTimeVert_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN Date1 DATE, IN Date2 DATE,
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HT_tblTime t WHERE t.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HT_tblTime (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HT_tblTime t
       SET t.MenuID = IFNULL(MenuID, ''), t.BranchID = IFNULL(BranchID, ''), t.DepartID = IFNULL(DepartID, ''), t.Date1 = Date1, t.Date2 = Date2,
           t.PeriodID = IFNULL((SELECT p.PeriodID FROM AD_tblPeriodList p WHERE Date1 BETWEEN p.Date1 AND p.Date2 ORDER BY p.Date2 - p.Date1 LIMIT 1), DATE_FORMAT(Date1, '%Y/%m')),
           t.Memo1 = IFNULL(Memo1, ''), t.Memo2 = IFNULL(Memo2, ''), t.iApp = IFNULL(iApp, 3)
     WHERE t.MRowID = vID;
    DELETE d FROM HT_tblTimeDetail d WHERE d.MRowID = vID;
    UPDATE HT_tblTimeDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HT_spTimeVert_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HT_tblTimeDetail d WHERE d.MRowID = MRowID AND MRowID <> '';
    DELETE t FROM HT_tblTime t WHERE t.MRowID = MRowID;
END //

-- The lines with what the grid works out from them: the employee, the salary kind, the shift's hours and the totals.
CREATE PROCEDURE HT_spTimeDetail_Out()
BEGIN
    SELECT d.KeyID, d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, HT_fnSalaryID(d.EmpRowID, d.WorkDate) AS SalaryID,
           d.ShiftID, IFNULL(s.ShiftName1, '') AS ShiftName1, IFNULL(s.ShiftHour, 0) AS ShiftHour, IFNULL(s.iShift, 1) AS iShift, IFNULL(s.ONHour, 0) AS ONHour,
           IFNULL(s.ONHour, 0) <> 0 AS IsOverNight, d.WorkDate, d.WorkHour1 + d.WorkHour2 AS WorkHour, d.WorkHour1, d.WorkHour2,
           d.WorkHourT1 + d.WorkHourT2 AS WorkHourT, d.WorkHourT1, d.WorkHourT2, d.WorkHourN1 + d.WorkHourN2 AS WorkHourN, d.WorkHourN1, d.WorkHourN2,
           d.IsDelMT, d.HalfID, IFNULL(c.CodeName1, '') AS CodeName, IFNULL(c.CodeName1, '') AS CodeName1, d.iWork, d.Remark
      FROM HT_tmpDetail d LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID LEFT JOIN HT_tblShiftList s ON s.ShiftID = d.ShiftID
      LEFT JOIN AP_tblSystemList c ON c.FilterID = 'HTA1' AND c.CodeID = d.HalfID
     ORDER BY e.EmpID, d.WorkDate, d.ShiftID;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpDetail;
END //

CREATE PROCEDURE HT_spTimeVertDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpDetail;
    CREATE TEMPORARY TABLE HT_tmpDetail AS SELECT d.* FROM HT_tblTimeDetail d WHERE d.MRowID = IFNULL(MRowID, '') AND IFNULL(MRowID, '') <> '';
    CALL HT_spTimeDetail_Out();
END //

CREATE PROCEDURE HT_spTimeVertDetail_Save(IN SessionID VARCHAR(20), IN KeyID INT, IN EmpRowID VARCHAR(20), IN ShiftID VARCHAR(20), IN WorkDate DATE,
    IN WorkHour1 DECIMAL(18,2), IN WorkHour2 DECIMAL(18,2), IN WorkHourT1 DECIMAL(18,2), IN WorkHourT2 DECIMAL(18,2), IN WorkHourN1 DECIMAL(18,2),
    IN WorkHourN2 DECIMAL(18,2), IN IsDelMT BOOLEAN, IN HalfID VARCHAR(3), IN iWork TINYINT, IN Remark VARCHAR(250), IN IsSet BOOLEAN)
BEGIN
    INSERT INTO HT_tblTimeDetail (SessionID, EmpRowID, ShiftID, WorkDate, WorkHour1, WorkHour2, WorkHourT1, WorkHourT2, WorkHourN1, WorkHourN2, IsDelMT, HalfID, iWork, Remark)
    VALUES (SessionID, EmpRowID, IFNULL(ShiftID, ''), WorkDate, IFNULL(WorkHour1, 0), IFNULL(WorkHour2, 0), IFNULL(WorkHourT1, 0), IFNULL(WorkHourT2, 0),
            IFNULL(WorkHourN1, 0), IFNULL(WorkHourN2, 0), IFNULL(IsDelMT, 0), IFNULL(HalfID, ''), IFNULL(iWork, 1), IFNULL(Remark, ''));
END //

-- The department's staff working in the range: for a time sheet (HTV) a line a day on the default shift with its hours booked by the salary
-- kind (LN, TG: time column; SP: product column); for bonus days and days off a blank line each on the first day.
CREATE PROCEDURE HT_spTimeVertDetail_Get(IN MenuID VARCHAR(10), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN Date1 DATE, IN Date2 DATE)
BEGIN
    CALL HT_spTimeDetail_Fill(MenuID, BranchID, DepartID, Date1, Date2);
    CALL HT_spTimeDetail_Out();
END //

CREATE PROCEDURE HT_spTimeDetail_Fill(IN MenuID VARCHAR(10), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN Date1 DATE, IN Date2 DATE)
BEGIN
    CALL HR_spEmpList_OnDate(IFNULL(Date2, CURDATE()));
    DROP TEMPORARY TABLE IF EXISTS HT_tmpDays;
    CREATE TEMPORARY TABLE HT_tmpDays (WorkDate DATE);
    SET @HT_d = Date1;
    WHILE @HT_d <= IF(MenuID = 'HTV', Date2, Date1) DO
        INSERT INTO HT_tmpDays VALUES (@HT_d);
        SET @HT_d = @HT_d + INTERVAL 1 DAY;
    END WHILE;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpDetail;
    CREATE TEMPORARY TABLE HT_tmpDetail AS
    SELECT 0 AS KeyID, t.EmpRowID, IF(MenuID = 'HTV', IFNULL(f.ShiftID, ''), '') AS ShiftID, y.WorkDate,
           CAST(IF(MenuID = 'HTV' AND HT_fnSalaryID(t.EmpRowID, y.WorkDate) IN ('LN', 'TG', ''), IFNULL(s.ShiftHour, 0), 0) AS DECIMAL(18,2)) AS WorkHour1,
           CAST(IF(MenuID = 'HTV' AND HT_fnSalaryID(t.EmpRowID, y.WorkDate) = 'SP', IFNULL(s.ShiftHour, 0), 0) AS DECIMAL(18,2)) AS WorkHour2,
           CAST(0 AS DECIMAL(18,2)) AS WorkHourT1, CAST(0 AS DECIMAL(18,2)) AS WorkHourT2, CAST(0 AS DECIMAL(18,2)) AS WorkHourN1,
           CAST(0 AS DECIMAL(18,2)) AS WorkHourN2, FALSE AS IsDelMT, '' AS HalfID, 1 AS iWork, '' AS Remark
      FROM HR_tmpEmp t JOIN HT_tmpDays y LEFT JOIN HT_tblShiftDefault f ON f.EmpRowID = t.EmpRowID LEFT JOIN HT_tblShiftList s ON s.ShiftID = f.ShiftID
     WHERE t.IsQuited = 0 AND t.DepartID3 = IFNULL(DepartID, '') AND (IFNULL(BranchID, '') = '' OR t.BranchID3 = BranchID);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpDays;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

-- The lines that the machine's scans gave (HT39: HT_tblMachineWork) for the sheet's department in the range, and the grid's lines staged under
-- SessionID for the employee's days that the machine has none of.
CREATE PROCEDURE HT_spTimeVertDetail_Set(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN Date1 DATE, IN Date2 DATE)
BEGIN
    DECLARE vDepart VARCHAR(50) DEFAULT IFNULL((SELECT t.DepartID FROM HT_tblTime t WHERE t.MRowID = MRowID), '');
    CALL HR_spEmpList_OnDate(IFNULL(Date2, CURDATE()));
    DROP TEMPORARY TABLE IF EXISTS HT_tmpDetail;
    CREATE TEMPORARY TABLE HT_tmpDetail AS
    SELECT 0 AS KeyID, w.EmpRowID, w.ShiftID, w.WorkDate,
           CAST(IF(HT_fnSalaryID(w.EmpRowID, w.WorkDate) = 'SP', 0, w.WorkHour) AS DECIMAL(18,2)) AS WorkHour1,
           CAST(IF(HT_fnSalaryID(w.EmpRowID, w.WorkDate) = 'SP', w.WorkHour, 0) AS DECIMAL(18,2)) AS WorkHour2,
           CAST(IF(HT_fnSalaryID(w.EmpRowID, w.WorkDate) = 'SP', 0, w.WorkHourT) AS DECIMAL(18,2)) AS WorkHourT1,
           CAST(IF(HT_fnSalaryID(w.EmpRowID, w.WorkDate) = 'SP', w.WorkHourT, 0) AS DECIMAL(18,2)) AS WorkHourT2,
           CAST(IF(HT_fnSalaryID(w.EmpRowID, w.WorkDate) = 'SP', 0, w.WorkHourN) AS DECIMAL(18,2)) AS WorkHourN1,
           CAST(IF(HT_fnSalaryID(w.EmpRowID, w.WorkDate) = 'SP', w.WorkHourN, 0) AS DECIMAL(18,2)) AS WorkHourN2,
           FALSE AS IsDelMT, '' AS HalfID, 1 AS iWork, '' AS Remark
      FROM HT_tblMachineWork w JOIN HR_tmpEmp t ON t.EmpRowID = w.EmpRowID
     WHERE w.WorkDate BETWEEN Date1 AND Date2 AND (vDepart = '' OR t.DepartID3 = vDepart);
    INSERT INTO HT_tmpDetail
    SELECT 0, d.EmpRowID, d.ShiftID, d.WorkDate, d.WorkHour1, d.WorkHour2, d.WorkHourT1, d.WorkHourT2, d.WorkHourN1, d.WorkHourN2, d.IsDelMT, d.HalfID, d.iWork, d.Remark
      FROM HT_tblTimeDetail d WHERE d.SessionID = SessionID AND d.MRowID = ''
       AND NOT EXISTS (SELECT 1 FROM HT_tblMachineWork w JOIN HR_tmpEmp t ON t.EmpRowID = w.EmpRowID
                        WHERE w.EmpRowID = d.EmpRowID AND w.WorkDate = d.WorkDate AND (vDepart = '' OR t.DepartID3 = vDepart));
    DELETE d FROM HT_tblTimeDetail d WHERE d.SessionID = SessionID AND d.MRowID = '';
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HT_spTimeDetail_Out();
END //

-- The lines of the sheet that AP_ImportExcel saved as z<OutputName>_HT_tmpTimeVert (EmpID, WorkDate, ShiftID, WorkHour1, WorkHour2, ...).
CREATE PROCEDURE HT_spTimeVertDetail_Imp(IN Date1 DATE, IN Date2 DATE, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpDetail;
    SET @HT_sql = CONCAT('CREATE TEMPORARY TABLE HT_tmpDetail AS SELECT 0 AS KeyID, e.EmpRowID, IFNULL(s.ShiftID, '''') AS ShiftID, s.WorkDate, ',
                         'IFNULL(s.WorkHour1, 0) AS WorkHour1, IFNULL(s.WorkHour2, 0) AS WorkHour2, 0 AS WorkHourT1, 0 AS WorkHourT2, 0 AS WorkHourN1, ',
                         '0 AS WorkHourN2, FALSE AS IsDelMT, '''' AS HalfID, 1 AS iWork, '''' AS Remark FROM `z', REPLACE(OutputName, '`', ''),
                         '_HT_tmpTimeVert` s JOIN HR_tblEmpList e ON e.EmpID = s.EmpID WHERE s.WorkDate BETWEEN ? AND ?');
    PREPARE HT_stmt FROM @HT_sql;
    SET @HT_d1 = Date1, @HT_d2 = Date2;
    EXECUTE HT_stmt USING @HT_d1, @HT_d2;
    DEALLOCATE PREPARE HT_stmt;
    CALL HT_spTimeDetail_Out();
END //

-- The staged lines whose employee, day and shift stand twice: in the lines themselves or on another sheet of the same screen.
CREATE PROCEDURE HT_spTimeSheet_Err(IN SessionID VARCHAR(20), IN MenuID VARCHAR(10), IN MRowID VARCHAR(20), IN Date1 DATE, IN Date2 DATE)
BEGIN
    SELECT d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.WorkDate, d.ShiftID, IFNULL(o.MRowID, '') AS MRowID
      FROM HT_tblTimeDetail d LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
      LEFT JOIN (SELECT x.MRowID, x.EmpRowID, x.WorkDate, x.ShiftID FROM HT_tblTimeDetail x JOIN HT_tblTime h ON h.MRowID = x.MRowID
                  WHERE h.MenuID = MenuID AND h.MRowID <> IFNULL(MRowID, '')) o
             ON o.EmpRowID = d.EmpRowID AND o.WorkDate = d.WorkDate AND o.ShiftID = d.ShiftID
     WHERE d.SessionID = SessionID AND d.MRowID = ''
       AND (o.MRowID IS NOT NULL OR (SELECT COUNT(*) FROM HT_tblTimeDetail y WHERE y.SessionID = SessionID AND y.MRowID = ''
                                        AND y.EmpRowID = d.EmpRowID AND y.WorkDate = d.WorkDate AND y.ShiftID = d.ShiftID) > 1)
     ORDER BY e.EmpID, d.WorkDate;
    IF FOUND_ROWS() > 0 THEN DELETE d FROM HT_tblTimeDetail d WHERE d.SessionID = SessionID AND d.MRowID = ''; END IF;
END //

CREATE PROCEDURE HT_prtTimeVert(IN MRowID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT t.MRowID, t.BranchID, t.DepartID, t.PeriodID, t.Date1, t.Date2, t.Memo1, t.Memo2, e.EmpID, e.EmpName, d.WorkDate, d.ShiftID,
           d.WorkHour1, d.WorkHour2, d.WorkHourT1, d.WorkHourT2, d.WorkHourN1, d.WorkHourN2, d.HalfID, d.Remark
      FROM HT_tblTime t JOIN HT_tblTimeDetail d ON d.MRowID = t.MRowID LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE t.MRowID = MRowID ORDER BY e.EmpID, d.WorkDate;
    CALL HT_spOutput(OutputName, 'HT_prtTimeVert', FALSE);
END //

-- Writes the rows of the temporary table HT_tmpOut to z<OutputName>_<Name> (for the report and pivot) and returns them when IsReturn.
CREATE PROCEDURE HT_spOutput(IN OutputName VARCHAR(100), IN Name VARCHAR(64), IN IsReturn BOOLEAN)
BEGIN
    SET @HT_sql = CONCAT('CREATE OR REPLACE TABLE `z', REPLACE(OutputName, '`', ''), '_', Name, '` AS SELECT t.* FROM HT_tmpOut t');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
    IF IFNULL(IsReturn, 1) THEN SELECT t.* FROM HT_tmpOut t; END IF;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
END //

-- Default shifts: every employee of the branch now, with the shift set for them; the find bar's Where may name A, the user's right
-- on the menu in the employee's branch.
CREATE PROCEDURE HT_spShiftDefault_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    CALL HR_spEmpList_OnDate(CURDATE());
    SET @HT_sql = CONCAT('SELECT Q.* FROM (SELECT E.*, E.BranchID3 AS BranchID, E.DepartID3 AS DepartID, IFNULL(F.ShiftID, '''') AS ShiftID, ',
                         'IFNULL(S.ShiftName1, '''') AS ShiftName1, IFNULL(F.IsVip, 0) AS IsVip FROM HR_tmpEmp E ',
                         'LEFT JOIN HT_tblShiftDefault F ON F.EmpRowID = E.EmpRowID LEFT JOIN HT_tblShiftList S ON S.ShiftID = F.ShiftID) Q ',
                         'LEFT JOIN (SELECT a.BranchID AS aBranchID, a.IsRun, a.iSPC FROM AD_tblMenuAllow a WHERE a.UserID = ? AND a.MenuID = ?) A ',
                         'ON A.aBranchID = Q.BranchID ', CL_fnWhere(`Where`), ' ORDER BY Q.EmpID');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt USING UserID, MenuID;
    DEALLOCATE PREPARE HT_stmt;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

CREATE PROCEDURE HT_spShiftDefault_Save(IN EmpRowID VARCHAR(20), IN ShiftID VARCHAR(20), IN IsVip BOOLEAN)
BEGIN
    DELETE f FROM HT_tblShiftDefault f WHERE f.EmpRowID = EmpRowID;
    IF IFNULL(ShiftID, '') <> '' OR IFNULL(IsVip, 0) THEN
        INSERT INTO HT_tblShiftDefault (EmpRowID, ShiftID, IsVip) VALUES (EmpRowID, IFNULL(ShiftID, ''), IFNULL(IsVip, 0));
    END IF;
END //

CREATE PROCEDURE HT_spSeniorDay_Get(IN JobTitleID VARCHAR(50))
BEGIN
    SELECT s.RowID, s.JobTitleID, s.Month1, s.Month2, s.DayOff FROM HT_tblSeniorDay s WHERE s.JobTitleID = JobTitleID ORDER BY s.Month1;
END //

-- The default rules (those kept under the job title ZZZ), offered to the job JobTitleID.
CREATE PROCEDURE HT_spSeniorDay_ZZZ(IN JobTitleID VARCHAR(50))
BEGIN
    SELECT 0 AS RowID, JobTitleID AS JobTitleID, s.Month1, s.Month2, s.DayOff FROM HT_tblSeniorDay s WHERE s.JobTitleID = 'ZZZ' ORDER BY s.Month1;
END //

CREATE PROCEDURE HT_spSeniorDay_Save(IN JobTitleID VARCHAR(50), IN Month1 INT, IN Month2 INT, IN DayOff DECIMAL(18,2))
BEGIN
    INSERT INTO HT_tblSeniorDay (JobTitleID, Month1, Month2, DayOff) VALUES (JobTitleID, IFNULL(Month1, 0), IFNULL(Month2, 0), IFNULL(DayOff, 0));
END //

CREATE PROCEDURE HT_spSeniorDay_Del(IN JobTitleID VARCHAR(50))
BEGIN
    DELETE s FROM HT_tblSeniorDay s WHERE s.JobTitleID = JobTitleID;
END //

-- ---------------------------------------------------------------- sheets read from Excel (HT_frmImport)
-- HT_tmpImp's lines (EmpID, WorkDate, ShiftID and the six kinds of hours) as a sheet of the screen MenuID a department (the employee's on Date2).
-- Lines that can't stand (an employee or a shift not on the lists, a day outside Date1..Date2, a line that another sheet of the screen holds)
-- come back and nothing is saved; else nothing comes back.
CREATE PROCEDURE HT_spTime_ImpSave(IN MenuID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(20))
BEGIN
    CALL HR_spEmpList_OnDate(Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpImpLine;
    CREATE TEMPORARY TABLE HT_tmpImpLine AS
    SELECT i.*, e.EmpRowID, IFNULL(e.BranchID3, '') AS BranchID, IFNULL(e.DepartID3, '') AS DepartID, IFNULL(e.EmpName, '') AS EmpName,
           CASE WHEN e.EmpRowID IS NULL THEN N'Mã nhân viên chưa có'
                WHEN i.ShiftID <> '' AND NOT EXISTS (SELECT 1 FROM HT_tblShiftList s WHERE s.ShiftID = i.ShiftID) THEN N'Mã ca chưa có'
                WHEN i.WorkDate IS NULL OR i.WorkDate NOT BETWEEN Date1 AND Date2 THEN N'Ngày ngoài khoảng nhập'
                WHEN EXISTS (SELECT 1 FROM HT_tblTimeDetail d JOIN HT_tblTime h ON h.MRowID = d.MRowID
                              WHERE h.MenuID = MenuID AND d.EmpRowID = e.EmpRowID AND d.WorkDate = i.WorkDate AND d.ShiftID = i.ShiftID) THEN N'Đã có trong phiếu khác'
                ELSE '' END AS Error
      FROM HT_tmpImp i LEFT JOIN HR_tmpEmp e ON e.EmpID = i.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpImp;
    IF NOT EXISTS (SELECT 1 FROM HT_tmpImpLine l WHERE l.Error <> '') THEN
        DROP TEMPORARY TABLE IF EXISTS HT_tmpImpSheet;
        CREATE TEMPORARY TABLE HT_tmpImpSheet AS SELECT DISTINCT l.BranchID, l.DepartID, CAST('' AS CHAR(20)) AS MRowID FROM HT_tmpImpLine l;
        UPDATE HT_tmpImpSheet h SET h.MRowID = LEFT(REPLACE(UUID(), '-', ''), 20);
        INSERT INTO HT_tblTime (MRowID, MenuID, BranchID, DepartID, PeriodID, Date1, Date2, Memo1, CreatorID)
        SELECT h.MRowID, MenuID, h.BranchID, h.DepartID, HT_fnPeriodID(Date1), Date1, Date2, N'Nhập từ Excel', IFNULL(CreatorID, '') FROM HT_tmpImpSheet h;
        INSERT INTO HT_tblTimeDetail (MRowID, EmpRowID, ShiftID, WorkDate, WorkHour1, WorkHour2, WorkHourT1, WorkHourT2, WorkHourN1, WorkHourN2)
        SELECT h.MRowID, l.EmpRowID, l.ShiftID, l.WorkDate, l.WorkHour1, l.WorkHour2, l.WorkHourT1, l.WorkHourT2, l.WorkHourN1, l.WorkHourN2
          FROM HT_tmpImpLine l JOIN HT_tmpImpSheet h ON h.BranchID = l.BranchID AND h.DepartID = l.DepartID;
        DROP TEMPORARY TABLE IF EXISTS HT_tmpImpSheet;
    END IF;
    SELECT l.EmpID, l.EmpName, l.WorkDate, l.ShiftID, l.Error FROM HT_tmpImpLine l WHERE l.Error <> '' ORDER BY l.EmpID, l.WorkDate;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpImpLine;
END //

-- The sheet's lines a day (z<OutputName>_HT_tmpTimeVert: EmpID, WorkDate, ShiftID, WorkHour1 time, WorkHour2 product hours).
CREATE PROCEDURE HT_spTimeVert_Imp(IN MenuID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpImp;
    SET @HT_sql = CONCAT('CREATE TEMPORARY TABLE HT_tmpImp AS SELECT CAST(s.EmpID AS CHAR(20)) AS EmpID, CAST(s.WorkDate AS DATE) AS WorkDate, ',
                         'CAST(IFNULL(s.ShiftID, '''') AS CHAR(20)) AS ShiftID, CAST(IFNULL(s.WorkHour1, 0) AS DECIMAL(18,2)) AS WorkHour1, ',
                         'CAST(IFNULL(s.WorkHour2, 0) AS DECIMAL(18,2)) AS WorkHour2, CAST(0 AS DECIMAL(18,2)) AS WorkHourT1, CAST(0 AS DECIMAL(18,2)) AS WorkHourT2, ',
                         'CAST(0 AS DECIMAL(18,2)) AS WorkHourN1, CAST(0 AS DECIMAL(18,2)) AS WorkHourN2 FROM `z', REPLACE(OutputName, '`', ''), '_HT_tmpTimeVert` s');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
    CALL HT_spTime_ImpSave(MenuID, Date1, Date2, CreatorID);
END //

-- The sheet's lines an employee, shift and kind of hours (TG, SP, T1, T2, N1, N2) with a column a day of the month
-- (z<OutputName>_HT_tmpTimeHori: EmpID, ShiftID, TimeID, Day01..Day31), spread over the days Date1..Date2.
CREATE PROCEDURE HT_spTimeHori_Imp(IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE d DATE DEFAULT Date1;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpImp;
    CREATE TEMPORARY TABLE HT_tmpImp (EmpID VARCHAR(20), WorkDate DATE, ShiftID VARCHAR(20), WorkHour1 DECIMAL(18,2), WorkHour2 DECIMAL(18,2),
                                      WorkHourT1 DECIMAL(18,2), WorkHourT2 DECIMAL(18,2), WorkHourN1 DECIMAL(18,2), WorkHourN2 DECIMAL(18,2));
    WHILE d <= Date2 DO
        SET @HT_day = CONCAT('IFNULL(s.`Day', LPAD(DAY(d), 2, '0'), '`, 0)'), @HT_d = d;
        SET @HT_sql = CONCAT('INSERT INTO HT_tmpImp SELECT s.EmpID, ?, IFNULL(s.ShiftID, ''''), ',
                             'SUM(IF(s.TimeID = ''TG'', ', @HT_day, ', 0)), SUM(IF(s.TimeID = ''SP'', ', @HT_day, ', 0)), SUM(IF(s.TimeID = ''T1'', ', @HT_day, ', 0)), ',
                             'SUM(IF(s.TimeID = ''T2'', ', @HT_day, ', 0)), SUM(IF(s.TimeID = ''N1'', ', @HT_day, ', 0)), SUM(IF(s.TimeID = ''N2'', ', @HT_day, ', 0)) ',
                             'FROM `z', REPLACE(OutputName, '`', ''), '_HT_tmpTimeHori` s GROUP BY s.EmpID, s.ShiftID HAVING SUM(', @HT_day, ') <> 0');
        PREPARE HT_stmt FROM @HT_sql;
        EXECUTE HT_stmt USING @HT_d;
        DEALLOCATE PREPARE HT_stmt;
        SET d = d + INTERVAL 1 DAY;
    END WHILE;
    CALL HT_spTime_ImpSave('HTH', Date1, Date2, CreatorID);
END //

-- ---------------------------------------------------------------- time lines of a period a kind of hours with a column a day (HT_frmItemEdit)
-- A line a sheet, employee, shift and kind of hours (TG time, SP product, T1/T2 overtime, N1/N2 night) of the sheets of the period; iRowID is
-- the first of its day lines, which the save writes back through.
CREATE PROCEDURE HT_spTimeEdit_Get(IN PeriodID VARCHAR(10), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN EmpID VARCHAR(20))
BEGIN
    DECLARE i INT DEFAULT 1;
    SET @HT_cols = '';
    WHILE i <= 31 DO
        SET @HT_cols = CONCAT(@HT_cols, ', CAST(SUM(IF(DAY(Q.WorkDate) = ', i, ', Q.V, 0)) AS DECIMAL(18,2)) AS Day', LPAD(i, 2, '0'));
        SET i = i + 1;
    END WHILE;
    SET @HT_line = 'SELECT d.KeyID, d.MRowID, d.EmpRowID, d.ShiftID, d.WorkDate, ';
    SET @HT_from = ' FROM HT_tblTimeDetail d JOIN HT_tblTime h ON h.MRowID = d.MRowID JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID WHERE h.PeriodID = ? AND (? = '''' OR h.BranchID = ?) AND (? = '''' OR h.DepartID = ?) AND (? = '''' OR e.EmpID = ?)';
    SET @HT_sql = CONCAT('SELECT MIN(Q.KeyID) AS iRowID, H.MenuID, Q.MRowID, Q.EmpRowID, E.EmpID, E.EmpName, Q.ShiftID, Q.TimeID', @HT_cols, ' FROM (',
                         @HT_line, '''TG'' AS TimeID, d.WorkHour1 AS V', @HT_from, ' UNION ALL ', @HT_line, '''SP'', d.WorkHour2', @HT_from, ' UNION ALL ',
                         @HT_line, '''T1'', d.WorkHourT1', @HT_from, ' UNION ALL ', @HT_line, '''T2'', d.WorkHourT2', @HT_from, ' UNION ALL ',
                         @HT_line, '''N1'', d.WorkHourN1', @HT_from, ' UNION ALL ', @HT_line, '''N2'', d.WorkHourN2', @HT_from, ') Q ',
                         'JOIN HT_tblTime H ON H.MRowID = Q.MRowID JOIN HR_tblEmpList E ON E.EmpRowID = Q.EmpRowID ',
                         'GROUP BY H.MenuID, Q.MRowID, Q.EmpRowID, E.EmpID, E.EmpName, Q.ShiftID, Q.TimeID HAVING SUM(Q.V) <> 0 OR Q.TimeID = ''TG'' ',
                         'ORDER BY E.EmpID, H.MenuID, Q.ShiftID, Q.TimeID');
    SET @HT_p = IFNULL(PeriodID, ''), @HT_b = IFNULL(BranchID, ''), @HT_o = IFNULL(DepartID, ''), @HT_e = IFNULL(EmpID, '');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt USING @HT_p, @HT_b, @HT_b, @HT_o, @HT_o, @HT_e, @HT_e, @HT_p, @HT_b, @HT_b, @HT_o, @HT_o, @HT_e, @HT_e, @HT_p, @HT_b, @HT_b, @HT_o, @HT_o, @HT_e, @HT_e,
                          @HT_p, @HT_b, @HT_b, @HT_o, @HT_o, @HT_e, @HT_e, @HT_p, @HT_b, @HT_b, @HT_o, @HT_o, @HT_e, @HT_e, @HT_p, @HT_b, @HT_b, @HT_o, @HT_o, @HT_e, @HT_e;
    DEALLOCATE PREPARE HT_stmt;
END //

-- Writes a line's days into the kind of hours TimeID on the day lines of its sheet, employee and shift (a day of the sheet's range with no line gets one).
CREATE PROCEDURE HT_spTimeEdit_Save(IN iRowID BIGINT, IN TimeID VARCHAR(2),
    IN Day01 DECIMAL(18,2), IN Day02 DECIMAL(18,2), IN Day03 DECIMAL(18,2), IN Day04 DECIMAL(18,2), IN Day05 DECIMAL(18,2), IN Day06 DECIMAL(18,2),
    IN Day07 DECIMAL(18,2), IN Day08 DECIMAL(18,2), IN Day09 DECIMAL(18,2), IN Day10 DECIMAL(18,2), IN Day11 DECIMAL(18,2), IN Day12 DECIMAL(18,2),
    IN Day13 DECIMAL(18,2), IN Day14 DECIMAL(18,2), IN Day15 DECIMAL(18,2), IN Day16 DECIMAL(18,2), IN Day17 DECIMAL(18,2), IN Day18 DECIMAL(18,2),
    IN Day19 DECIMAL(18,2), IN Day20 DECIMAL(18,2), IN Day21 DECIMAL(18,2), IN Day22 DECIMAL(18,2), IN Day23 DECIMAL(18,2), IN Day24 DECIMAL(18,2),
    IN Day25 DECIMAL(18,2), IN Day26 DECIMAL(18,2), IN Day27 DECIMAL(18,2), IN Day28 DECIMAL(18,2), IN Day29 DECIMAL(18,2), IN Day30 DECIMAL(18,2),
    IN Day31 DECIMAL(18,2))
BEGIN
    DECLARE vM VARCHAR(20); DECLARE vE VARCHAR(20); DECLARE vS VARCHAR(20); DECLARE d DATE; DECLARE d2 DATE; DECLARE v DECIMAL(18,2);
    SELECT x.MRowID, x.EmpRowID, x.ShiftID, h.Date1, h.Date2 INTO vM, vE, vS, d, d2 FROM HT_tblTimeDetail x JOIN HT_tblTime h ON h.MRowID = x.MRowID WHERE x.KeyID = iRowID;
    SET @HT_days = JSON_ARRAY(Day01, Day02, Day03, Day04, Day05, Day06, Day07, Day08, Day09, Day10, Day11, Day12, Day13, Day14, Day15, Day16,
                              Day17, Day18, Day19, Day20, Day21, Day22, Day23, Day24, Day25, Day26, Day27, Day28, Day29, Day30, Day31);
    WHILE d <= d2 DO
        SET v = IFNULL(CAST(JSON_VALUE(@HT_days, CONCAT('$[', DAY(d) - 1, ']')) AS DECIMAL(18,2)), 0);
        IF v <> 0 AND NOT EXISTS (SELECT 1 FROM HT_tblTimeDetail x WHERE x.MRowID = vM AND x.EmpRowID = vE AND x.ShiftID = vS AND x.WorkDate = d) THEN
            INSERT INTO HT_tblTimeDetail (MRowID, EmpRowID, ShiftID, WorkDate) VALUES (vM, vE, vS, d);
        END IF;
        UPDATE HT_tblTimeDetail x
           SET x.WorkHour1 = IF(TimeID = 'TG', v, x.WorkHour1), x.WorkHour2 = IF(TimeID = 'SP', v, x.WorkHour2), x.WorkHourT1 = IF(TimeID = 'T1', v, x.WorkHourT1),
               x.WorkHourT2 = IF(TimeID = 'T2', v, x.WorkHourT2), x.WorkHourN1 = IF(TimeID = 'N1', v, x.WorkHourN1), x.WorkHourN2 = IF(TimeID = 'N2', v, x.WorkHourN2)
         WHERE x.MRowID = vM AND x.EmpRowID = vE AND x.ShiftID = vS AND x.WorkDate = d;
        SET d = d + INTERVAL 1 DAY;
    END WHILE;
END //

DELIMITER ;

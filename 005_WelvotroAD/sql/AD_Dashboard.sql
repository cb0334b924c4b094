-- The dashboard's panels (AD_frmDashboard): what each user did from Date1 to Date2 (AD_ucUser), the delivery schedule
-- (AD_ucCarry), the open documents (AD_ucOpening), the staff charts and calendar (AD_ucHRM1-3), the support threads
-- (AD_ucSupports, AD_frmSupports) and the logins that AD_clsOnline reads from the list server (SVR1: this machine).

CREATE TABLE AD_tblSupports (
    RowID       VARCHAR(20)  NOT NULL PRIMARY KEY,
    MRowID      VARCHAR(20)  NOT NULL,
    CustomerID  VARCHAR(50)  NOT NULL DEFAULT '',
    Subjects    VARCHAR(250) NOT NULL DEFAULT '',
    Remark      TEXT         NOT NULL,
    Email       VARCHAR(100) NOT NULL DEFAULT '',
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME(6)  NOT NULL DEFAULT CURRENT_TIMESTAMP(6),
    KEY (MRowID)
);

DELIMITER //

CREATE PROCEDURE AD_spDBA_User(IN Date1 DATE, IN Date2 DATE)
BEGIN
    SELECT u.UserID, u.UserName,
           SUM(a.`Action` = 'Added') AS iAdded, SUM(a.`Action` = 'Modified') AS iModified, SUM(a.`Action` = 'Deleted') AS iDeleted,
           COUNT(a.iRowID) AS iCount, MAX(a.CreatedDate) AS LastDate
      FROM AD_tblUserList u
      JOIN YY_tblAction a ON a.LoginID = u.UserID AND DATE(a.CreatedDate) BETWEEN Date1 AND Date2
     GROUP BY u.UserID, u.UserName
     ORDER BY COUNT(a.iRowID) DESC, u.UserID;
END //

-- The delivery dates of the documents with a delivery (PM_tblRequest's lines) from Date1 to Date2.
CREATE PROCEDURE AD_spDBA_Carry(IN Date1 DATE, IN Date2 DATE)
BEGIN
    SELECT r.TransID, r.RequestID AS DocumentID, r.RequestDate AS DocumentDate, IFNULL(i.DevDate, r.RequestDate) AS DevDate,
           r.BranchID, r.DevRequirer, r.DevShipper, r.DevReceiver, r.DevDriver, r.DevAddr, r.DevTel, r.DevMobile, r.Memo1,
           SUM(i.QtyUM1) AS QtyUM1
      FROM PM_tblRequest r
      JOIN PM_tblRequestItem i ON i.MRowID = r.MRowID
     WHERE r.iClosed = 0 AND IFNULL(i.DevDate, r.RequestDate) BETWEEN Date1 AND Date2
     GROUP BY r.MRowID, IFNULL(i.DevDate, r.RequestDate)
     ORDER BY DevDate, r.RequestID;
END //

-- The count of documents not closed (iClosed 0) a TransID, over the document tables of AP_tblEntryMap.
CREATE PROCEDURE AD_spDBA_Open()
BEGIN
    SET @AD_sql = NULL;
    SELECT GROUP_CONCAT(CONCAT('SELECT ', QUOTE(m.TransID), ' AS TransID, COUNT(*) AS iCount FROM `', m.TblName,
                               '` d WHERE d.TransID = ', QUOTE(m.TransID), ' AND d.iClosed = 0') SEPARATOR ' UNION ALL ')
      INTO @AD_sql
      FROM AP_tblEntryMap m
      JOIN information_schema.TABLES t ON t.TABLE_SCHEMA = DATABASE() AND t.TABLE_NAME = m.TblName;
    SET @AD_sql = CONCAT('SELECT c.TransID, IFNULL(t.TransName1, c.TransID) AS TransName1, c.iCount FROM (',
                         IFNULL(@AD_sql, 'SELECT '''' AS TransID, 0 AS iCount'), ') c ',
                         'LEFT JOIN AD_tblTransList t ON t.TransID = c.TransID WHERE c.iCount > 0 ORDER BY c.TransID');
    PREPARE AD_stmt FROM @AD_sql;
    EXECUTE AD_stmt;
    DEALLOCATE PREPARE AD_stmt;
END //

-- The staff at work today (not quit) counted by ArgID: S sex, A age, TN seniority, ACA academic level, D department, B branch.
CREATE PROCEDURE AD_spDBA_HRM1(IN ArgID VARCHAR(10))
BEGIN
    SELECT q.ArgName, COUNT(*) AS ArgValue
      FROM (SELECT CASE IFNULL(ArgID, 'S')
                   WHEN 'A' THEN CASE WHEN e.BirthDay IS NULL THEN N'Không rõ'
                                      WHEN TIMESTAMPDIFF(YEAR, e.BirthDay, CURDATE()) < 25 THEN N'Dưới 25'
                                      WHEN TIMESTAMPDIFF(YEAR, e.BirthDay, CURDATE()) < 35 THEN N'25 - 34'
                                      WHEN TIMESTAMPDIFF(YEAR, e.BirthDay, CURDATE()) < 45 THEN N'35 - 44'
                                      WHEN TIMESTAMPDIFF(YEAR, e.BirthDay, CURDATE()) < 55 THEN N'45 - 54'
                                      ELSE N'Từ 55' END
                   WHEN 'TN' THEN CASE WHEN IFNULL(e.JoinDate, e.EnterDate) IS NULL THEN N'Không rõ'
                                       WHEN TIMESTAMPDIFF(YEAR, IFNULL(e.JoinDate, e.EnterDate), CURDATE()) < 1 THEN N'Dưới 1 năm'
                                       WHEN TIMESTAMPDIFF(YEAR, IFNULL(e.JoinDate, e.EnterDate), CURDATE()) < 3 THEN N'1 - 3 năm'
                                       WHEN TIMESTAMPDIFF(YEAR, IFNULL(e.JoinDate, e.EnterDate), CURDATE()) < 5 THEN N'3 - 5 năm'
                                       WHEN TIMESTAMPDIFF(YEAR, IFNULL(e.JoinDate, e.EnterDate), CURDATE()) < 10 THEN N'5 - 10 năm'
                                       ELSE N'Từ 10 năm' END
                   WHEN 'ACA' THEN IF(e.AcademicID = '', N'Không rõ', e.AcademicID)
                   WHEN 'D' THEN IFNULL(NULLIF(d.ObjectName1, ''), IF(IFNULL(j.DepartID, '') = '', N'Không rõ', j.DepartID))
                   WHEN 'B' THEN IFNULL(NULLIF(b.BranchName1, ''), IF(IFNULL(j.BranchID, '') = '', N'Không rõ', j.BranchID))
                   ELSE IF(e.SexID = '', N'Không rõ', e.SexID) END AS ArgName
              FROM HR_tblEmpList e
              LEFT JOIN HR_tblEmpJob j ON j.RowID = (SELECT j2.RowID FROM HR_tblEmpJob j2
                                                      WHERE j2.EmpRowID = e.EmpRowID AND j2.Date1 <= CURDATE()
                                                      ORDER BY j2.Date1 DESC, j2.CreatedDate DESC LIMIT 1)
              LEFT JOIN CL_tblObjectList d ON d.ObjectID = j.DepartID
              LEFT JOIN AD_tblBranchList b ON b.BranchID = j.BranchID
             WHERE NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit x WHERE x.EmpRowID = e.EmpRowID AND x.iPause = 0 AND x.Date1 <= CURDATE())) q
     GROUP BY q.ArgName
     ORDER BY q.ArgName;
END //

-- A monthly period from PeriodID1 to PeriodID2: staff joined (CountB), quit (CountC) in it and at work at its end (CountD).
CREATE PROCEDURE AD_spDBA_HRM2(IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10))
BEGIN
    SELECT p.PeriodID,
           (SELECT COUNT(*) FROM HR_tblEmpList e WHERE IFNULL(e.JoinDate, e.EnterDate) BETWEEN p.Date1 AND p.Date2) AS CountB,
           (SELECT COUNT(*) FROM HR_tblEmpQuit x WHERE x.iPause = 0 AND x.Date1 BETWEEN p.Date1 AND p.Date2) AS CountC,
           (SELECT COUNT(*) FROM HR_tblEmpList e
             WHERE IFNULL(e.JoinDate, e.EnterDate) <= p.Date2
               AND NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit x WHERE x.EmpRowID = e.EmpRowID AND x.iPause = 0 AND x.Date1 <= p.Date2)) AS CountD
      FROM AD_tblPeriodList p
     WHERE p.iPeriodic = 1
       AND p.Date1 >= IFNULL((SELECT p1.Date1 FROM AD_tblPeriodList p1 WHERE p1.PeriodID = PeriodID1), '1900-01-01')
       AND p.Date1 <= IFNULL((SELECT p2.Date1 FROM AD_tblPeriodList p2 WHERE p2.PeriodID = PeriodID2), '9999-12-31')
     ORDER BY p.Date1;
END //

-- The staff calendar from the day before Date1 to Date2 in z<OutputName>_AD_DBA3: a row an event of a staff member at work
-- (TransID SN: birthday), a column yyyyMMdd a day holding the TransID on the event's day.
CREATE PROCEDURE AD_spDBA_HRM3(IN Date1 DATE, IN Date2 DATE, IN OutputName VARCHAR(100))
BEGIN
    DECLARE d DATE DEFAULT Date1 - INTERVAL 1 DAY;
    DECLARE vCols TEXT DEFAULT '';
    DECLARE vDays TEXT DEFAULT '''''';
    WHILE d <= Date2 DO
        SET vCols = CONCAT(vCols, ', IF(DATE_FORMAT(e.BirthDay, ''%m%d'') = ''', DATE_FORMAT(d, '%m%d'), ''', ''SN'', '''') AS `',
                           DATE_FORMAT(d, '%Y%m%d'), '`');
        SET vDays = CONCAT(vDays, ', ''', DATE_FORMAT(d, '%m%d'), '''');
        SET d = d + INTERVAL 1 DAY;
    END WHILE;
    SET @AD_tbl = CONCAT('`', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_AD_DBA3'), '`', '``'), '`');
    SET @AD_sql = CONCAT('DROP TABLE IF EXISTS ', @AD_tbl);
    PREPARE AD_stmt FROM @AD_sql; EXECUTE AD_stmt; DEALLOCATE PREPARE AD_stmt;
    SET @AD_sql = CONCAT('CREATE TABLE ', @AD_tbl, ' AS SELECT e.EmpRowID, e.EmpID, e.EmpName, ''SN'' AS TransID, ',
                         'N''Sinh nhật'' AS TransName, e.BirthDay AS EventDate', vCols, ' FROM HR_tblEmpList e ',
                         'WHERE DATE_FORMAT(e.BirthDay, ''%m%d'') IN (', vDays, ') AND NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit x ',
                         'WHERE x.EmpRowID = e.EmpRowID AND x.iPause = 0 AND x.Date1 <= CURDATE())');
    PREPARE AD_stmt FROM @AD_sql; EXECUTE AD_stmt; DEALLOCATE PREPARE AD_stmt;
    SET @AD_sql = CONCAT('SELECT * FROM ', @AD_tbl, ' ORDER BY DATE_FORMAT(EventDate, ''%m%d''), EmpID');
    PREPARE AD_stmt FROM @AD_sql; EXECUTE AD_stmt; DEALLOCATE PREPARE AD_stmt;
END //

-- The logins of this customer's users (LoginDate, AppDate, LineID) as the list server keeps them: here this machine's AD_tblUserOnline.
CREATE PROCEDURE MRP_User_Get(IN CustomerID VARCHAR(50))
BEGIN
    SELECT o.UserID, o.Connect_time AS LoginDate, CAST(NULL AS DATETIME) AS AppDate, CAST(o.LineID AS CHAR(20)) AS LineID
      FROM AD_tblUserOnline o
     ORDER BY o.UserID, o.LineID;
END //

-- Support threads: the post whose RowID is its MRowID opens the thread (Subjects, iClosed); replies share its MRowID.
CREATE PROCEDURE Supports_Load(IN CustomerID VARCHAR(50), IN IsWelvotro BOOLEAN)
BEGIN
    SELECT s.MRowID, s.CustomerID, s.Subjects, s.Email, s.iClosed, s.CreatorID, s.CreatedDate,
           (SELECT COUNT(*) FROM AD_tblSupports r WHERE r.MRowID = s.MRowID) AS iPost,
           (SELECT MAX(r.CreatedDate) FROM AD_tblSupports r WHERE r.MRowID = s.MRowID) AS LastDate
      FROM AD_tblSupports s
     WHERE s.RowID = s.MRowID AND (IFNULL(IsWelvotro, 0) = 1 OR s.CustomerID = IFNULL(CustomerID, ''))
     ORDER BY s.iClosed, s.CreatedDate DESC;
END //

CREATE PROCEDURE Supports_Get(IN MRowID VARCHAR(20))
BEGIN
    SELECT s.RowID, s.MRowID, s.Remark, s.Email, s.CreatorID, s.CreatedDate
      FROM AD_tblSupports s
     WHERE s.MRowID = MRowID
     ORDER BY s.CreatedDate, s.RowID;
END //

CREATE PROCEDURE Supports_Save(IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN CustomerID VARCHAR(50), IN Subjects VARCHAR(250),
    IN Remark TEXT, IN Email VARCHAR(100), IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO AD_tblSupports (RowID, MRowID, CustomerID, Subjects, Remark, Email, CreatorID)
    VALUES (RowID, MRowID, IFNULL(CustomerID, ''), IFNULL(Subjects, ''), IFNULL(Remark, ''), IFNULL(Email, ''), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE Subjects = VALUES(Subjects), Remark = VALUES(Remark), Email = VALUES(Email);
END //

CREATE PROCEDURE Supports_Closed(IN MRowID VARCHAR(20))
BEGIN
    UPDATE AD_tblSupports s SET s.iClosed = 1 WHERE s.MRowID = MRowID;
END //

-- Deleting the opening post deletes the thread.
CREATE PROCEDURE Supports_Del(IN RowID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    DELETE s FROM AD_tblSupports s WHERE s.MRowID = MRowID AND (RowID = MRowID OR s.RowID = RowID);
END //

-- The addresses of the thread's posts, who get the new post by mail.
CREATE PROCEDURE Supports_Email(IN MRowID VARCHAR(20))
BEGIN
    SELECT DISTINCT s.Email FROM AD_tblSupports s WHERE s.MRowID = MRowID AND s.Email <> '';
END //

DELIMITER ;

-- Maternity cases (HR_clsMaternity): the employee, her expected birth date and the reminder dates made from the maternity kinds (CL_tblMaternity.FromDay).

CREATE TABLE HR_tblMaternity (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    DepartID    VARCHAR(50)  NOT NULL DEFAULT '',
    EmpRowID    VARCHAR(20)  NOT NULL DEFAULT '',
    FetusDate   DATE         NULL,
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EmpRowID)
);

CREATE TABLE HR_tblMaternityDetail (
    RowID       VARCHAR(20)  NOT NULL PRIMARY KEY,
    MRowID      VARCHAR(20)  NOT NULL,
    MaternityID VARCHAR(50)  NOT NULL DEFAULT '',
    AlertDate   DATE         NULL,
    IsFixed     BOOLEAN      NOT NULL DEFAULT 0,
    Remark      VARCHAR(200) NOT NULL DEFAULT '',
    KEY (MRowID)
);

-- The reminders a save sends first (HR_spMaternityTmp_Save), taken in by HR_spMaternity_Save under the same SessionID.
CREATE TABLE HR_tblMaternityTmp (
    SessionID   VARCHAR(20)  NOT NULL,
    iRow        INT UNSIGNED NOT NULL AUTO_INCREMENT PRIMARY KEY,
    RowID       VARCHAR(20)  NOT NULL DEFAULT '',
    MaternityID VARCHAR(50)  NOT NULL DEFAULT '',
    AlertDate   DATE         NULL,
    IsFixed     BOOLEAN      NOT NULL DEFAULT 0,
    Remark      VARCHAR(200) NOT NULL DEFAULT '',
    KEY (SessionID)
);

DELIMITER //

CREATE PROCEDURE HR_spMaternity_Find(IN `Where` TEXT)
BEGIN
    SET @HR_sql = CONCAT('SELECT M.* FROM (SELECT m.MRowID, m.MRowID AS RowID, m.BranchID, m.DepartID, IFNULL(o.ObjectName1, '''') AS DepartName, ',
        'm.EmpRowID, IFNULL(e.EmpID, '''') AS EmpID, IFNULL(e.EmpName, '''') AS EmpName, m.FetusDate, m.Memo1, m.Memo2, m.CreatorID, m.CreatedDate ',
        'FROM HR_tblMaternity m LEFT JOIN HR_tblEmpList e ON e.EmpRowID = m.EmpRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = m.DepartID) M ',
        IFNULL(`Where`, ''), ' ORDER BY M.FetusDate DESC');
    PREPARE HR_stmt FROM @HR_sql; EXECUTE HR_stmt; DEALLOCATE PREPARE HR_stmt;
END //

-- iSave 2 (add or copy) always makes a new case; its reminders come from HR_tblMaternityTmp under SessionID.
CREATE PROCEDURE HR_spMaternity_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN EmpRowID VARCHAR(20),
    IN FetusDate DATE, IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10),
    IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF iSave = 2 OR vID = '' OR NOT EXISTS (SELECT 1 FROM HR_tblMaternity x WHERE x.MRowID = vID) THEN
        SET vID = LEFT(REPLACE(UUID(), '-', ''), 20);
        INSERT INTO HR_tblMaternity (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HR_tblMaternity m
       SET m.BranchID = IFNULL(BranchID, ''), m.DepartID = IFNULL(DepartID, ''), m.EmpRowID = IFNULL(EmpRowID, ''), m.FetusDate = FetusDate,
           m.Memo1 = IFNULL(Memo1, ''), m.Memo2 = IFNULL(Memo2, '')
     WHERE m.MRowID = vID;
    DELETE d FROM HR_tblMaternityDetail d WHERE d.MRowID = vID;
    INSERT INTO HR_tblMaternityDetail (RowID, MRowID, MaternityID, AlertDate, IsFixed, Remark)
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20), vID, t.MaternityID, t.AlertDate, t.IsFixed, t.Remark
      FROM HR_tblMaternityTmp t WHERE t.SessionID = SessionID ORDER BY t.iRow;
    DELETE t FROM HR_tblMaternityTmp t WHERE t.SessionID = SessionID;
    SELECT vID AS MRowID, 1 AS IsReturn;
END //

CREATE PROCEDURE HR_spMaternity_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    DELETE d FROM HR_tblMaternityDetail d WHERE d.MRowID = MRowID;
    DELETE m FROM HR_tblMaternity m WHERE m.MRowID = MRowID;
END //

CREATE PROCEDURE HR_spMaternityDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.MaternityID, IFNULL(k.MaternityName1, '') AS MaternityName1, d.AlertDate, d.IsFixed, d.Remark
      FROM HR_tblMaternityDetail d
      LEFT JOIN CL_tblMaternity k ON k.MaternityID = d.MaternityID
     WHERE d.MRowID = MRowID
     ORDER BY d.AlertDate;
END //

-- One reminder for each maternity kind in use: FromDay days from the expected birth date.
CREATE PROCEDURE HR_spMaternityDetail_Get(IN EmpRowID VARCHAR(20), IN FetusDate DATE)
BEGIN
    SELECT '' AS RowID, k.MaternityID, k.MaternityName1, DATE_ADD(FetusDate, INTERVAL CAST(k.FromDay AS SIGNED) DAY) AS AlertDate,
           FALSE AS IsFixed, '' AS Remark
      FROM CL_tblMaternity k
     WHERE k.IsLocked = 0
     ORDER BY k.FromDay, k.MaternityID;
END //

CREATE PROCEDURE HR_spMaternityTmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MaternityID VARCHAR(50), IN AlertDate DATE,
    IN IsFixed BOOLEAN, IN Remark VARCHAR(200))
BEGIN
    INSERT INTO HR_tblMaternityTmp (SessionID, RowID, MaternityID, AlertDate, IsFixed, Remark)
    VALUES (SessionID, IFNULL(RowID, ''), IFNULL(MaternityID, ''), AlertDate, IFNULL(IsFixed, 0), IFNULL(Remark, ''));
END //

-- The case and its reminders for the printed form (SessionID is the case's MRowID).
CREATE PROCEDURE HR_prtMaternity(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT m.MRowID, m.BranchID, m.DepartID, e.EmpID, e.EmpName, m.FetusDate, m.Memo1, m.Memo2,
           d.MaternityID, IFNULL(k.MaternityName1, '') AS MaternityName1, d.AlertDate, d.IsFixed, d.Remark
      FROM HR_tblMaternity m
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = m.EmpRowID
      LEFT JOIN HR_tblMaternityDetail d ON d.MRowID = m.MRowID
      LEFT JOIN CL_tblMaternity k ON k.MaternityID = d.MaternityID
     WHERE m.MRowID = SessionID
     ORDER BY d.AlertDate;
    CALL HR_spOutput(OutputName, 'HR_prtMaternity', 0);
END //

-- HR35: the reminders that fall between the dates, with the employee's current place.
CREATE PROCEDURE HR_rptMaternity(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN JobTitleID VARCHAR(50),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spEmpList_OnDate(Date2);
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT e.EmpID, e.EmpName, e.DepartID3 AS DepartID, e.DepartName, e.JobTitleID3 AS JobTitleID, e.JobTitleName1, m.FetusDate,
           d.MaternityID, IFNULL(k.MaternityName1, '') AS MaternityName1, d.AlertDate, d.IsFixed, d.Remark, m.Memo1
      FROM HR_tblMaternity m
      JOIN HR_tmpEmp e ON e.EmpRowID = m.EmpRowID
      JOIN HR_tblMaternityDetail d ON d.MRowID = m.MRowID
      LEFT JOIN CL_tblMaternity k ON k.MaternityID = d.MaternityID
     WHERE d.AlertDate BETWEEN Date1 AND Date2
       AND WM_fnIn(SessionID, 'ADD', e.DepartID3, DepartID) AND WM_fnIn(SessionID, 'CLHJ', e.JobTitleID3, JobTitleID)
       AND CZ_fnBranch(SessionID, 'ADB', e.BranchID3)
     ORDER BY d.AlertDate, e.EmpID;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CALL HR_spOutput(OutputName, 'HR_tmpMaternity1', IsReturn);
END //

DELIMITER ;

-- Employees (HR_clsEmpList) with their job history (HR_clsEmpJob) and leaves (HR_clsEmpQuit); the current job gives BranchID3/DepartID3/JobTitleID3.

CREATE TABLE HR_tblEmpList (
    EmpRowID      VARCHAR(20)   NOT NULL PRIMARY KEY,
    EmpID         VARCHAR(20)   NOT NULL,
    EmpName       VARCHAR(100)  NOT NULL DEFAULT '',
    EnterDate     DATE          NULL,
    JoinDate      DATE          NULL,
    InsurDate     DATE          NULL,
    BirthDay      DATE          NULL,
    BirthPlaceID  VARCHAR(50)   NOT NULL DEFAULT '',
    PermanentAddr VARCHAR(250)  NOT NULL DEFAULT '',
    TaxCode       VARCHAR(50)   NOT NULL DEFAULT '',
    InsurCode     VARCHAR(50)   NOT NULL DEFAULT '',
    IDCard        VARCHAR(50)   NOT NULL DEFAULT '',
    IDDate        DATE          NULL,
    IDPlace       VARCHAR(100)  NOT NULL DEFAULT '',
    SexID         VARCHAR(50)   NOT NULL DEFAULT '',
    AcademicID    VARCHAR(50)   NOT NULL DEFAULT '',
    MaritalID     VARCHAR(50)   NOT NULL DEFAULT '',
    ReligionID    VARCHAR(50)   NOT NULL DEFAULT '',
    EthnicID      VARCHAR(50)   NOT NULL DEFAULT '',
    NationID      VARCHAR(50)   NOT NULL DEFAULT '',
    P_Mobile      VARCHAR(50)   NOT NULL DEFAULT '',
    P_Email       VARCHAR(100)  NOT NULL DEFAULT '',
    P_Facebook    VARCHAR(100)  NOT NULL DEFAULT '',
    O_Tel         VARCHAR(50)   NOT NULL DEFAULT '',
    O_Email       VARCHAR(100)  NOT NULL DEFAULT '',
    Health        VARCHAR(100)  NOT NULL DEFAULT '',
    Height        DECIMAL(18,2) NOT NULL DEFAULT 0,
    Weight        DECIMAL(18,2) NOT NULL DEFAULT 0,
    SizeShirt     VARCHAR(20)   NOT NULL DEFAULT '',
    SizeTrousers  VARCHAR(20)   NOT NULL DEFAULT '',
    SizeShoes     VARCHAR(20)   NOT NULL DEFAULT '',
    Introducedby  VARCHAR(100)  NOT NULL DEFAULT '',
    Remark        VARCHAR(250)  NOT NULL DEFAULT '',
    IsLocked      BOOLEAN       NOT NULL DEFAULT 0,
    Avatar        LONGBLOB      NULL,
    CreatorID     VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate   DATETIME(6)   NOT NULL DEFAULT CURRENT_TIMESTAMP(6),
    UNIQUE KEY (EmpID)
);

CREATE TABLE HR_tblEmpJob (
    RowID       VARCHAR(20)  NOT NULL PRIMARY KEY,
    EmpRowID    VARCHAR(20)  NOT NULL,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    DepartID    VARCHAR(50)  NOT NULL DEFAULT '',
    JobTitleID  VARCHAR(50)  NOT NULL DEFAULT '',
    JobLevel    VARCHAR(50)  NOT NULL DEFAULT '',
    DecisionNo  VARCHAR(50)  NOT NULL DEFAULT '',
    Date1       DATE         NOT NULL,
    Remark1     VARCHAR(250) NOT NULL DEFAULT '',
    Remark2     VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EmpRowID, Date1)
);

-- iPause 0 is a leave for good (quit); 1-9 are the kinds of a pause between Date1 and Date2.
CREATE TABLE HR_tblEmpQuit (
    RowID        VARCHAR(20)  NOT NULL PRIMARY KEY,
    EmpRowID     VARCHAR(20)  NOT NULL,
    QuitID       VARCHAR(50)  NOT NULL DEFAULT '',
    DecisionNo   VARCHAR(50)  NOT NULL DEFAULT '',
    DecisionDate DATE         NULL,
    iPause       TINYINT UNSIGNED NOT NULL DEFAULT 0,
    Date1        DATE         NOT NULL,
    Date2        DATE         NULL,
    Remark1      VARCHAR(250) NOT NULL DEFAULT '',
    Remark2      VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID    VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate  DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EmpRowID, Date1)
);

-- The employees as the pickers (CL_tblIDMap 'HRE') list them today: the department of the job in force, whether a leave for good has begun
-- (IsQuited), and the employee's lock (IsLocked), which the lock button (CL_spIDLock_Set) writes through this view.
CREATE VIEW HR_vwEmpPrint AS
SELECT e.EmpRowID, e.EmpID, e.EmpName, IFNULL(j.DepartID, '') AS DepartID3,
       EXISTS (SELECT 1 FROM HR_tblEmpQuit q WHERE q.EmpRowID = e.EmpRowID AND q.iPause = 0 AND q.Date1 <= CURDATE()) AS IsQuited, e.IsLocked
  FROM HR_tblEmpList e
  LEFT JOIN HR_tblEmpJob j ON j.RowID = (SELECT j2.RowID FROM HR_tblEmpJob j2 WHERE j2.EmpRowID = e.EmpRowID AND j2.Date1 <= CURDATE()
                                          ORDER BY j2.Date1 DESC LIMIT 1);

DELIMITER //

-- Whether an employee passes a screen's pickers, as WM_fnIn reads them under SessionID: the branch (ADB rows, CZ_fnBranch: with
-- none every branch is in), the departments (ADD) and the employees (HRE).
CREATE FUNCTION HR_fnEmpIn(SessionID VARCHAR(50), BranchID3 VARCHAR(10), DepartID3 VARCHAR(50), EmpID3 VARCHAR(50), DepartID VARCHAR(250),
    EmpID VARCHAR(250)) RETURNS BOOLEAN READS SQL DATA
BEGIN
    RETURN CZ_fnBranch(SessionID, 'ADB', BranchID3) AND WM_fnIn(SessionID, 'ADD', DepartID3, DepartID) AND WM_fnIn(SessionID, 'HRE', EmpID3, EmpID);
END //

-- The employees as on a day: the job in force (last Date1 up to the day) and whether a leave for good has begun.
CREATE PROCEDURE HR_spEmpList_OnDate(IN OnDate DATE)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
    CREATE TEMPORARY TABLE HR_tmpEmp AS
    SELECT e.EmpRowID, e.EmpID, e.EmpName, e.EnterDate, e.JoinDate, e.InsurDate, e.BirthDay, e.BirthPlaceID, e.PermanentAddr, e.TaxCode,
           e.InsurCode, e.IDCard, e.IDDate, e.IDPlace, e.SexID, e.AcademicID, e.MaritalID, e.ReligionID, e.EthnicID, e.NationID,
           e.P_Mobile, e.P_Email, e.P_Facebook, e.O_Tel, e.O_Email, e.Health, e.Height, e.Weight, e.SizeShirt, e.SizeTrousers, e.SizeShoes,
           e.Introducedby, e.Remark, e.IsLocked, e.CreatorID, e.CreatedDate,
           IFNULL(j.BranchID, '') AS BranchID3, IFNULL(j.DepartID, '') AS DepartID3, IFNULL(o.ObjectName1, '') AS DepartName,
           IFNULL(j.JobTitleID, '') AS JobTitleID3, IFNULL(t.JobTitleName1, '') AS JobTitleName1,
           EXISTS (SELECT 1 FROM HR_tblEmpQuit q WHERE q.EmpRowID = e.EmpRowID AND q.iPause = 0 AND q.Date1 <= OnDate) AS IsQuited
      FROM HR_tblEmpList e
      LEFT JOIN HR_tblEmpJob j ON j.RowID = (SELECT j2.RowID FROM HR_tblEmpJob j2 WHERE j2.EmpRowID = e.EmpRowID AND j2.Date1 <= OnDate
                                              ORDER BY j2.Date1 DESC LIMIT 1)
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = j.DepartID
      LEFT JOIN CL_tblJobTitle t ON t.JobTitleID = j.JobTitleID;
END //

CREATE PROCEDURE HR_spEmpList_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN IsAllow BOOLEAN, IN `Where` TEXT)
BEGIN
    CALL HR_spEmpList_OnDate(CURDATE());
    SET @HR_sql = CONCAT('SELECT E.* FROM (SELECT T.*, T.BranchID3 AS BranchID, T.DepartID3 AS DepartID FROM HR_tmpEmp T) E ',
                         IFNULL(`Where`, ''), ' ORDER BY E.EmpID');
    PREPARE HR_stmt FROM @HR_sql;
    EXECUTE HR_stmt;
    DEALLOCATE PREPARE HR_stmt;
    DROP TEMPORARY TABLE IF EXISTS HR_tmpEmp;
END //

-- iSave 2 adds (a new EmpRowID), 3 changes; returns the row's EmpRowID and IsReturn (0 when the code is another employee's).
CREATE PROCEDURE HR_spEmpList_Save(IN EmpRowID VARCHAR(20), IN EmpID VARCHAR(20), IN EmpName VARCHAR(100), IN EnterDate DATE, IN JoinDate DATE,
    IN InsurDate DATE, IN BirthDay DATE, IN BirthPlaceID VARCHAR(50), IN PermanentAddr VARCHAR(250), IN TaxCode VARCHAR(50), IN InsurCode VARCHAR(50),
    IN IDCard VARCHAR(50), IN IDDate DATE, IN IDPlace VARCHAR(100), IN SexID VARCHAR(50), IN AcademicID VARCHAR(50), IN MaritalID VARCHAR(50),
    IN ReligionID VARCHAR(50), IN EthnicID VARCHAR(50), IN NationID VARCHAR(50), IN P_Mobile VARCHAR(50), IN P_Email VARCHAR(100),
    IN P_Facebook VARCHAR(100), IN O_Tel VARCHAR(50), IN O_Email VARCHAR(100), IN Health VARCHAR(100), IN Height DECIMAL(18,2),
    IN Weight DECIMAL(18,2), IN SizeShirt VARCHAR(20), IN SizeTrousers VARCHAR(20), IN SizeShoes VARCHAR(20), IN Introducedby VARCHAR(100),
    IN Remark VARCHAR(250), IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(EmpRowID, '');
    IF EXISTS (SELECT 1 FROM HR_tblEmpList x WHERE x.EmpID = EmpID AND x.EmpRowID <> vID) THEN
        SELECT vID AS EmpRowID, 0 AS IsReturn;
    ELSE
        IF iSave = 2 OR vID = '' OR NOT EXISTS (SELECT 1 FROM HR_tblEmpList x WHERE x.EmpRowID = vID) THEN
            IF vID = '' OR EXISTS (SELECT 1 FROM HR_tblEmpList x WHERE x.EmpRowID = vID) THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
            INSERT INTO HR_tblEmpList (EmpRowID, EmpID, CreatorID) VALUES (vID, EmpID, IFNULL(CreatorID, ''));
        END IF;
        UPDATE HR_tblEmpList e
           SET e.EmpID = EmpID, e.EmpName = IFNULL(EmpName, ''), e.EnterDate = EnterDate, e.JoinDate = JoinDate, e.InsurDate = InsurDate,
               e.BirthDay = BirthDay, e.BirthPlaceID = IFNULL(BirthPlaceID, ''), e.PermanentAddr = IFNULL(PermanentAddr, ''),
               e.TaxCode = IFNULL(TaxCode, ''), e.InsurCode = IFNULL(InsurCode, ''), e.IDCard = IFNULL(IDCard, ''), e.IDDate = IDDate,
               e.IDPlace = IFNULL(IDPlace, ''), e.SexID = IFNULL(SexID, ''), e.AcademicID = IFNULL(AcademicID, ''), e.MaritalID = IFNULL(MaritalID, ''),
               e.ReligionID = IFNULL(ReligionID, ''), e.EthnicID = IFNULL(EthnicID, ''), e.NationID = IFNULL(NationID, ''),
               e.P_Mobile = IFNULL(P_Mobile, ''), e.P_Email = IFNULL(P_Email, ''), e.P_Facebook = IFNULL(P_Facebook, ''), e.O_Tel = IFNULL(O_Tel, ''),
               e.O_Email = IFNULL(O_Email, ''), e.Health = IFNULL(Health, ''), e.Height = IFNULL(Height, 0), e.Weight = IFNULL(Weight, 0),
               e.SizeShirt = IFNULL(SizeShirt, ''), e.SizeTrousers = IFNULL(SizeTrousers, ''), e.SizeShoes = IFNULL(SizeShoes, ''),
               e.Introducedby = IFNULL(Introducedby, ''), e.Remark = IFNULL(Remark, '')
         WHERE e.EmpRowID = vID;
        SELECT vID AS EmpRowID, 1 AS IsReturn;
    END IF;
END //

CREATE PROCEDURE HR_spEmpList_Del(IN EmpRowID VARCHAR(20))
BEGIN
    DELETE j FROM HR_tblEmpJob j WHERE j.EmpRowID = EmpRowID;
    DELETE q FROM HR_tblEmpQuit q WHERE q.EmpRowID = EmpRowID;
    DELETE e FROM HR_tblEmpList e WHERE e.EmpRowID = EmpRowID;
END //

-- The rows that use the employee outside its own history: meals and maternity cases.
CREATE PROCEDURE HR_spEmpList_Ref(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT (SELECT COUNT(*) FROM HR_tblFoodsEmp f WHERE f.EmpRowID = EmpRowID)
         + (SELECT COUNT(*) FROM HR_tblMaternity m WHERE m.EmpRowID = EmpRowID) AS RefCounted;
END //

CREATE PROCEDURE HR_spEmpPic_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT e.EmpRowID, e.Avatar FROM HR_tblEmpList e WHERE e.EmpRowID = EmpRowID;
END //

CREATE PROCEDURE HR_spEmpPic_Save(IN EmpRowID VARCHAR(20), IN Avatar LONGBLOB, IN IsDel BOOLEAN)
BEGIN
    UPDATE HR_tblEmpList e SET e.Avatar = IF(IsDel, NULL, Avatar) WHERE e.EmpRowID = EmpRowID;
END //

CREATE PROCEDURE HR_spEmpJob_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT j.RowID, j.EmpRowID, j.BranchID, j.DepartID, IFNULL(o.ObjectName1, '') AS DepartName, j.JobTitleID,
           IFNULL(t.JobTitleName1, '') AS JobTitleName1, j.JobLevel, j.DecisionNo, j.Date1, j.Remark1, j.Remark2, j.CreatorID, j.CreatedDate
      FROM HR_tblEmpJob j
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = j.DepartID
      LEFT JOIN CL_tblJobTitle t ON t.JobTitleID = j.JobTitleID
     WHERE j.EmpRowID = EmpRowID
     ORDER BY j.Date1;
END //

CREATE PROCEDURE HR_spEmpJob_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50),
    IN JobTitleID VARCHAR(50), IN JobLevel VARCHAR(50), IN DecisionNo VARCHAR(50), IN Date1 DATE, IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HR_tblEmpJob x WHERE x.RowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HR_tblEmpJob (RowID, EmpRowID, Date1, CreatorID) VALUES (vID, EmpRowID, Date1, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HR_tblEmpJob j
       SET j.BranchID = IFNULL(BranchID, ''), j.DepartID = IFNULL(DepartID, ''), j.JobTitleID = IFNULL(JobTitleID, ''),
           j.JobLevel = IFNULL(JobLevel, ''), j.DecisionNo = IFNULL(DecisionNo, ''), j.Date1 = Date1,
           j.Remark1 = IFNULL(Remark1, ''), j.Remark2 = IFNULL(Remark2, '')
     WHERE j.RowID = vID;
END //

CREATE PROCEDURE HR_spEmpJob_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE j FROM HR_tblEmpJob j WHERE j.RowID = RowID;
END //

CREATE PROCEDURE HR_spEmpQuit_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT q.RowID, q.EmpRowID, q.QuitID, IFNULL(l.QuitName1, '') AS QuitName1, q.DecisionNo, q.DecisionDate, q.iPause, q.Date1, q.Date2,
           q.Remark1, q.Remark2, q.CreatorID, q.CreatedDate
      FROM HR_tblEmpQuit q
      LEFT JOIN CL_tblQuitList l ON l.QuitID = q.QuitID
     WHERE q.EmpRowID = EmpRowID
     ORDER BY q.Date1;
END //

CREATE PROCEDURE HR_spEmpQuit_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN QuitID VARCHAR(50), IN DecisionNo VARCHAR(50),
    IN DecisionDate DATE, IN iPause TINYINT, IN Date1 DATE, IN Date2 DATE, IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HR_tblEmpQuit x WHERE x.RowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HR_tblEmpQuit (RowID, EmpRowID, Date1, CreatorID) VALUES (vID, EmpRowID, Date1, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HR_tblEmpQuit q
       SET q.QuitID = IFNULL(QuitID, ''), q.DecisionNo = IFNULL(DecisionNo, ''), q.DecisionDate = DecisionDate, q.iPause = IFNULL(iPause, 0),
           q.Date1 = Date1, q.Date2 = Date2, q.Remark1 = IFNULL(Remark1, ''), q.Remark2 = IFNULL(Remark2, '')
     WHERE q.RowID = vID;
END //

CREATE PROCEDURE HR_spEmpQuit_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE q FROM HR_tblEmpQuit q WHERE q.RowID = RowID;
END //

DELIMITER ;

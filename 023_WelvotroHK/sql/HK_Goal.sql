-- HK goal sheets (HK_clsGoal: indicators, registered staff, target groups) and goal results (HK_clsResult, HK_frmResultGet).

CREATE TABLE HK_tblGoal (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    ClassID     VARCHAR(10)  NOT NULL DEFAULT '',
    Periodic    VARCHAR(10)  NOT NULL DEFAULT 'M',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    iApp        TINYINT      NOT NULL DEFAULT 3,
    iClosed     TINYINT      NOT NULL DEFAULT 0,
    MenuID      VARCHAR(10)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- Detail lines are staged under SessionID with MRowID '' until their sheet's save takes them over.
CREATE TABLE HK_tblGoalIndex4 (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    Index4ID  VARCHAR(20)   NOT NULL,
    ValueG4   DECIMAL(18,4) NOT NULL DEFAULT 0,
    ScoreG4   DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE HK_tblGoalEmp (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(20)   NOT NULL,
    Ratio     DECIMAL(18,4) NOT NULL DEFAULT 1,
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE HK_tblGoalObj (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    ObjectID  VARCHAR(50)   NOT NULL,
    KEY (MRowID), KEY (SessionID)
);

-- A result sheet: one object (a staff member's EmpRowID for class CL1, else a target group) of one goal in one period.
CREATE TABLE HK_tblResult (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    GMRowID     VARCHAR(20)  NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    ClassID     VARCHAR(10)  NOT NULL DEFAULT '',
    Periodic    VARCHAR(10)  NOT NULL DEFAULT 'M',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    ObjectID    VARCHAR(50)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    iApp        TINYINT      NOT NULL DEFAULT 3,
    MenuID      VARCHAR(10)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HK_tblResultIndex4 (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    Index4ID  VARCHAR(20)   NOT NULL,
    ValueID   VARCHAR(10)   NOT NULL DEFAULT '',
    ValueR4   DECIMAL(18,4) NOT NULL DEFAULT 0,
    ScoreR4   DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsFixed   BOOLEAN       NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID)
);

DELIMITER //

CREATE PROCEDURE HK_spGoal_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HK_sql = CONCAT('SELECT H.*, IFNULL(C.ClassName1, '''') AS ClassName1, ',
                         '(SELECT COUNT(*) FROM HK_tblGoalEmp E WHERE E.MRowID = H.MRowID) AS EmpCount FROM HK_tblGoal H ',
                         'LEFT JOIN HK_tblClassList C ON C.ClassID = H.ClassID ', CL_fnWhere(`Where`), ' ORDER BY H.PeriodID DESC, H.CreatedDate');
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt;
    DEALLOCATE PREPARE HK_stmt;
END //

-- Saves the header (a new one gets its key here) and puts the lines staged under SessionID in place of its old ones.
CREATE PROCEDURE HK_spGoal_Save(IN MRowID VARCHAR(20), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN Periodic VARCHAR(10), IN PeriodID VARCHAR(10),
    IN BranchID VARCHAR(10), IN ClassID VARCHAR(10), IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HK_tblGoal g WHERE g.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HK_tblGoal (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HK_tblGoal g
       SET g.BranchID = IFNULL(BranchID, ''), g.ClassID = IFNULL(ClassID, ''), g.Periodic = IFNULL(Periodic, 'M'), g.PeriodID = IFNULL(PeriodID, ''),
           g.Memo1 = IFNULL(Memo1, ''), g.Memo2 = IFNULL(Memo2, ''), g.iApp = IFNULL(iApp, 3), g.MenuID = IFNULL(MenuID, '')
     WHERE g.MRowID = vID;
    DELETE d FROM HK_tblGoalIndex4 d WHERE d.MRowID = vID;
    UPDATE HK_tblGoalIndex4 d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    DELETE d FROM HK_tblGoalEmp d WHERE d.MRowID = vID;
    UPDATE HK_tblGoalEmp d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    IF EXISTS (SELECT 1 FROM HK_tblGoalObj d WHERE d.SessionID = SessionID AND d.MRowID = '') OR IFNULL(ClassID, '') = 'CL1' THEN
        DELETE d FROM HK_tblGoalObj d WHERE d.MRowID = vID;
        UPDATE HK_tblGoalObj d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    END IF;
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HK_spGoal_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HK_tblGoalIndex4 d WHERE d.MRowID = MRowID AND MRowID <> '';
    DELETE d FROM HK_tblGoalEmp d WHERE d.MRowID = MRowID AND MRowID <> '';
    DELETE d FROM HK_tblGoalObj d WHERE d.MRowID = MRowID AND MRowID <> '';
    DELETE g FROM HK_tblGoal g WHERE g.MRowID = MRowID;
END //

CREATE PROCEDURE HK_spGoalIndex4_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.Index4ID, IFNULL(i.Index4Name1, '') AS Index4Name1, IFNULL(i.UMName, '') AS UMName, d.ValueG4, d.ScoreG4, d.Remark
      FROM HK_tblGoalIndex4 d LEFT JOIN HK_tblIndex4 i ON i.Index4ID = d.Index4ID
     WHERE d.MRowID = IFNULL(MRowID, '') AND IFNULL(MRowID, '') <> ''
     ORDER BY d.RowID;
END //

CREATE PROCEDURE HK_spGoalIndex4_Save(IN SessionID VARCHAR(20), IN Index4ID VARCHAR(20), IN ValueG4 DECIMAL(18,4), IN ScoreG4 DECIMAL(18,4), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO HK_tblGoalIndex4 (SessionID, Index4ID, ValueG4, ScoreG4, Remark)
    VALUES (SessionID, Index4ID, IFNULL(ValueG4, 0), IFNULL(ScoreG4, 0), IFNULL(Remark, ''));
END //

-- The indicators of the sheet that AP_ImportExcel saved as z<OutputName>_HK_tmpGoalIndex4 (Index4ID, ValueG4, ScoreG4, Remark).
CREATE PROCEDURE HK_spGoalIndex4_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HK_sql = CONCAT('SELECT 0 AS RowID, i.Index4ID, i.Index4Name1, i.UMName, IFNULL(s.ValueG4, 0) AS ValueG4, IFNULL(s.ScoreG4, 0) AS ScoreG4, ',
                         'IFNULL(s.Remark, '''') AS Remark FROM `z', REPLACE(OutputName, '`', ''), '_HK_tmpGoalIndex4` s ',
                         'JOIN HK_tblIndex4 i ON i.Index4ID = s.Index4ID');
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt;
    DEALLOCATE PREPARE HK_stmt;
END //

CREATE PROCEDURE HK_spGoalEmp_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.Ratio
      FROM HK_tblGoalEmp d LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE d.MRowID = IFNULL(MRowID, '') AND IFNULL(MRowID, '') <> ''
     ORDER BY e.EmpID;
END //

CREATE PROCEDURE HK_spGoalEmp_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN Ratio DECIMAL(18,4))
BEGIN
    INSERT INTO HK_tblGoalEmp (SessionID, EmpRowID, Ratio) VALUES (SessionID, EmpRowID, IFNULL(Ratio, 1));
END //

-- Staff staged under SessionID who already stand on another goal of the same class and period.
CREATE PROCEDURE HK_spGoalEmp_Exs(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ClassID VARCHAR(10), IN Periodic VARCHAR(10), IN PeriodID VARCHAR(10))
BEGIN
    SELECT DISTINCT s.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, g.MRowID AS GMRowID, g.Memo1
      FROM HK_tblGoalEmp s JOIN HK_tblGoalEmp o ON o.EmpRowID = s.EmpRowID AND o.MRowID <> ''
      JOIN HK_tblGoal g ON g.MRowID = o.MRowID
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = s.EmpRowID
     WHERE s.SessionID = SessionID AND s.MRowID = '' AND g.MRowID <> IFNULL(MRowID, '')
       AND g.ClassID = IFNULL(ClassID, '') AND g.Periodic = IFNULL(Periodic, '') AND g.PeriodID = IFNULL(PeriodID, '');
END //

CREATE PROCEDURE HK_spGoalObj_Load(IN MRowID VARCHAR(20), IN ClassID VARCHAR(10), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1
      FROM HK_tblGoalObj d LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.ObjectID
     WHERE d.MRowID = IFNULL(MRowID, '') AND IFNULL(MRowID, '') <> ''
     ORDER BY d.ObjectID;
END //

CREATE PROCEDURE HK_spGoalObj_Save(IN SessionID VARCHAR(20), IN ObjectID VARCHAR(50))
BEGIN
    INSERT INTO HK_tblGoalObj (SessionID, ObjectID) VALUES (SessionID, ObjectID);
END //

-- Target groups staged under SessionID that already have another goal of the same class and period.
CREATE PROCEDURE HK_spGoalObj_Exs(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ClassID VARCHAR(10), IN Periodic VARCHAR(10), IN PeriodID VARCHAR(10))
BEGIN
    SELECT DISTINCT s.ObjectID, IFNULL(ol.ObjectName1, '') AS ObjectName1, g.MRowID AS GMRowID, g.Memo1
      FROM HK_tblGoalObj s JOIN HK_tblGoalObj o ON o.ObjectID = s.ObjectID AND o.MRowID <> ''
      JOIN HK_tblGoal g ON g.MRowID = o.MRowID
      LEFT JOIN CL_tblObjectList ol ON ol.ObjectID = s.ObjectID
     WHERE s.SessionID = SessionID AND s.MRowID = '' AND g.MRowID <> IFNULL(MRowID, '')
       AND g.ClassID = IFNULL(ClassID, '') AND g.Periodic = IFNULL(Periodic, '') AND g.PeriodID = IFNULL(PeriodID, '');
END //

-- The object of a result: a staff member for class CL1, else a target group.
CREATE PROCEDURE HK_spResult_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HK_sql = CONCAT('SELECT H.*, IFNULL(E.EmpID, IFNULL(O.ObjectID, H.ObjectID)) AS ObjID, IFNULL(E.EmpName, IFNULL(O.ObjectName1, '''')) AS ObjName, ',
                         'IFNULL(G.Memo1, '''') AS GoalMemo, ',
                         '(SELECT IFNULL(SUM(R.ScoreR4), 0) FROM HK_tblResultIndex4 R WHERE R.MRowID = H.MRowID) AS ScoreR4 FROM HK_tblResult H ',
                         'LEFT JOIN HK_tblGoal G ON G.MRowID = H.GMRowID ',
                         'LEFT JOIN HR_tblEmpList E ON H.ClassID = ''CL1'' AND E.EmpRowID = H.ObjectID ',
                         'LEFT JOIN CL_tblObjectList O ON H.ClassID <> ''CL1'' AND O.ObjectID = H.ObjectID ',
                         CL_fnWhere(`Where`), ' ORDER BY H.PeriodID DESC, H.CreatedDate');
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt;
    DEALLOCATE PREPARE HK_stmt;
END //

CREATE PROCEDURE HK_spResult_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN ClassID VARCHAR(10), IN Periodic VARCHAR(10), IN PeriodID VARCHAR(10),
    IN ObjectID VARCHAR(50), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN iApp TINYINT, IN GMRowID VARCHAR(20), IN CreatorID VARCHAR(20),
    IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HK_tblResult r WHERE r.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HK_tblResult (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HK_tblResult r
       SET r.BranchID = IFNULL(BranchID, ''), r.ClassID = IFNULL(ClassID, ''), r.Periodic = IFNULL(Periodic, 'M'), r.PeriodID = IFNULL(PeriodID, ''),
           r.ObjectID = IFNULL(ObjectID, ''), r.Memo1 = IFNULL(Memo1, ''), r.Memo2 = IFNULL(Memo2, ''), r.iApp = IFNULL(iApp, 3),
           r.GMRowID = IFNULL(GMRowID, ''), r.MenuID = IFNULL(MenuID, '')
     WHERE r.MRowID = vID;
    DELETE d FROM HK_tblResultIndex4 d WHERE d.MRowID = vID;
    UPDATE HK_tblResultIndex4 d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HK_spResult_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HK_tblResultIndex4 d WHERE d.MRowID = MRowID AND MRowID <> '';
    DELETE r FROM HK_tblResult r WHERE r.MRowID = MRowID;
END //

-- Other result sheets of the same goal, period and object.
CREATE PROCEDURE HK_spResult_Exs(IN MRowID VARCHAR(20), IN GMRowID VARCHAR(20), IN PeriodID VARCHAR(10), IN ObjectID VARCHAR(50))
BEGIN
    SELECT r.MRowID, r.GMRowID, r.PeriodID, r.ObjectID, r.Memo1
      FROM HK_tblResult r
     WHERE r.MRowID <> IFNULL(MRowID, '') AND r.GMRowID = IFNULL(GMRowID, '') AND r.PeriodID = IFNULL(PeriodID, '') AND r.ObjectID = IFNULL(ObjectID, '');
END //

-- The objects registered on the goals of a branch, class and period, for a new result sheet to pick.
CREATE PROCEDURE HK_spResult_Get(IN BranchID VARCHAR(10), IN Periodic VARCHAR(10), IN PeriodID VARCHAR(10), IN ClassID VARCHAR(10))
BEGIN
    SELECT g.MRowID AS GMRowID, g.Memo1, d.EmpRowID AS ObjectID, IFNULL(e.EmpID, '') AS ObjID, IFNULL(e.EmpName, '') AS ObjName
      FROM HK_tblGoal g JOIN HK_tblGoalEmp d ON d.MRowID = g.MRowID LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE g.ClassID = 'CL1' AND g.ClassID = IFNULL(ClassID, '') AND g.BranchID = IFNULL(BranchID, '')
       AND g.Periodic = IFNULL(Periodic, '') AND g.PeriodID = IFNULL(PeriodID, '')
    UNION ALL
    SELECT g.MRowID, g.Memo1, d.ObjectID, d.ObjectID, IFNULL(o.ObjectName1, '')
      FROM HK_tblGoal g JOIN HK_tblGoalObj d ON d.MRowID = g.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.ObjectID
     WHERE g.ClassID <> 'CL1' AND g.ClassID = IFNULL(ClassID, '') AND g.BranchID = IFNULL(BranchID, '')
       AND g.Periodic = IFNULL(Periodic, '') AND g.PeriodID = IFNULL(PeriodID, '');
END //

CREATE PROCEDURE HK_spResultIndex4_Load(IN MRowID VARCHAR(20), IN GMRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.Index4ID, IFNULL(i.Index4Name1, '') AS Index4Name1, IFNULL(i.UMName, '') AS UMName, IFNULL(i.ValueRule, '') AS ValueRule,
           IFNULL(g.ValueG4, 0) AS ValueG4, IFNULL(g.ScoreG4, 0) AS ScoreG4,
           d.ValueID, IFNULL(v.ValueName1, '') AS ValueName1, d.ValueR4, d.ScoreR4, d.IsFixed, d.Remark
      FROM HK_tblResultIndex4 d LEFT JOIN HK_tblIndex4 i ON i.Index4ID = d.Index4ID
      LEFT JOIN HK_tblIndex4Val v ON v.ValueID = d.ValueID
      LEFT JOIN HK_tblGoalIndex4 g ON g.MRowID = IFNULL(GMRowID, '') AND g.Index4ID = d.Index4ID
     WHERE d.MRowID = IFNULL(MRowID, '') AND IFNULL(MRowID, '') <> ''
     ORDER BY d.RowID;
END //

CREATE PROCEDURE HK_spResultIndex4_Save(IN SessionID VARCHAR(20), IN Index4ID VARCHAR(20), IN ValueID VARCHAR(10), IN ValueR4 DECIMAL(18,4),
    IN ScoreR4 DECIMAL(18,4), IN IsFixed BOOLEAN, IN Remark VARCHAR(250))
BEGIN
    INSERT INTO HK_tblResultIndex4 (SessionID, Index4ID, ValueID, ValueR4, ScoreR4, IsFixed, Remark)
    VALUES (SessionID, Index4ID, IFNULL(ValueID, ''), IFNULL(ValueR4, 0), IFNULL(ScoreR4, 0), IFNULL(IsFixed, 0), IFNULL(Remark, ''));
END //

-- The goal's indicators with blank results, for a new result sheet.
CREATE PROCEDURE HK_spResultIndex4_Get(IN GMRowID VARCHAR(20), IN PeriodID VARCHAR(10), IN ObjectID VARCHAR(50))
BEGIN
    SELECT 0 AS RowID, g.Index4ID, IFNULL(i.Index4Name1, '') AS Index4Name1, IFNULL(i.UMName, '') AS UMName, IFNULL(i.ValueRule, '') AS ValueRule,
           g.ValueG4, g.ScoreG4,
           '' AS ValueID, '' AS ValueName1, CAST(0 AS DECIMAL(18,4)) AS ValueR4, CAST(0 AS DECIMAL(18,4)) AS ScoreR4, FALSE AS IsFixed, '' AS Remark
      FROM HK_tblGoalIndex4 g LEFT JOIN HK_tblIndex4 i ON i.Index4ID = g.Index4ID
     WHERE g.MRowID = IFNULL(GMRowID, '') AND IFNULL(GMRowID, '') <> ''
     ORDER BY g.RowID;
END //

-- The print rows of the goal sheets picked under SessionID (CZ_tblSelectedList, Func.ListPrt): z<OutputName>_HK_prtGoal, one row an indicator.
CREATE PROCEDURE HK_prtGoal(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HK_tmpOut;
    CREATE TEMPORARY TABLE HK_tmpOut AS
    SELECT g.MRowID, g.BranchID, g.ClassID, IFNULL(c.ClassName1, '') AS ClassName1, g.Periodic, g.PeriodID, g.Memo1, g.Memo2,
           (SELECT COUNT(*) FROM HK_tblGoalEmp e WHERE e.MRowID = g.MRowID) AS EmpCount,
           d.Index4ID, IFNULL(i.Index4Name1, '') AS Index4Name1, IFNULL(i.UMName, '') AS UMName, d.ValueG4, d.ScoreG4, d.Remark
      FROM HK_tblGoal g JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = g.MRowID
      JOIN HK_tblGoalIndex4 d ON d.MRowID = g.MRowID LEFT JOIN HK_tblIndex4 i ON i.Index4ID = d.Index4ID
      LEFT JOIN HK_tblClassList c ON c.ClassID = g.ClassID
     ORDER BY g.PeriodID, g.MRowID, d.RowID;
    CALL HK_spOutput(OutputName, 'HK_prtGoal', 0);
END //

-- The print rows of the result sheets picked under SessionID: z<OutputName>_HK_prtResult, one row an indicator with its goal and result.
CREATE PROCEDURE HK_prtResult(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HK_tmpOut;
    CREATE TEMPORARY TABLE HK_tmpOut AS
    SELECT h.MRowID, h.GMRowID, h.BranchID, h.ClassID, h.Periodic, h.PeriodID, h.ObjectID,
           IFNULL(e.EmpID, IFNULL(o.ObjectID, h.ObjectID)) AS ObjID, IFNULL(e.EmpName, IFNULL(o.ObjectName1, '')) AS ObjName, h.Memo1, h.Memo2,
           d.Index4ID, IFNULL(i.Index4Name1, '') AS Index4Name1, IFNULL(i.UMName, '') AS UMName, IFNULL(gi.ValueG4, 0) AS ValueG4,
           IFNULL(gi.ScoreG4, 0) AS ScoreG4, d.ValueID, d.ValueR4, d.ScoreR4, d.Remark
      FROM HK_tblResult h JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = h.MRowID
      JOIN HK_tblResultIndex4 d ON d.MRowID = h.MRowID LEFT JOIN HK_tblIndex4 i ON i.Index4ID = d.Index4ID
      LEFT JOIN HK_tblGoalIndex4 gi ON gi.MRowID = h.GMRowID AND gi.Index4ID = d.Index4ID
      LEFT JOIN HR_tblEmpList e ON h.ClassID = 'CL1' AND e.EmpRowID = h.ObjectID
      LEFT JOIN CL_tblObjectList o ON h.ClassID <> 'CL1' AND o.ObjectID = h.ObjectID
     ORDER BY h.PeriodID, h.MRowID, d.RowID;
    CALL HK_spOutput(OutputName, 'HK_prtResult', 0);
END //

DELIMITER ;

-- Collected values (HK_clsCollect, HKX1): one sheet a branch, period, class, indicator and date, with a value for each object of the goals that hold the indicator.
CREATE TABLE HK_tblCollect (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    Periodic    VARCHAR(10)  NOT NULL DEFAULT 'M',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    ClassID     VARCHAR(10)  NOT NULL DEFAULT '',
    Index4ID    VARCHAR(20)  NOT NULL DEFAULT '',
    ValueDate   DATE         NULL,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HK_tblCollectObj (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    GMRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    ObjectID  VARCHAR(50)   NOT NULL DEFAULT '',
    ValueID   VARCHAR(10)   NOT NULL DEFAULT '',
    ValueX    DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID)
);

DELIMITER //

-- The objects (staff for class CL1, else target groups) of the goals of the branch, class and period that hold the indicator, with the values collected on ValueDate.
CREATE PROCEDURE HK_spCollect_Load(IN BranchID VARCHAR(10), IN Periodic VARCHAR(10), IN PeriodID VARCHAR(10), IN Index4ID VARCHAR(20),
    IN ClassID VARCHAR(10), IN ValueDate DATE, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT '';
    SELECT c.MRowID INTO vID FROM HK_tblCollect c
     WHERE c.BranchID = IFNULL(BranchID, '') AND c.Periodic = IFNULL(Periodic, '') AND c.PeriodID = IFNULL(PeriodID, '')
       AND c.ClassID = IFNULL(ClassID, '') AND c.Index4ID = IFNULL(Index4ID, '') AND c.ValueDate <=> ValueDate LIMIT 1;
    SELECT vID AS MRowID, o.GMRowID, o.ObjectID, o.ObjID, o.ObjName, IFNULL(x.ValueID, '') AS ValueID, IFNULL(v.ValueName1, '') AS ValueName1,
           IFNULL(x.ValueX, 0) AS ValueX, IFNULL(x.Remark, '') AS Remark
      FROM (SELECT g.MRowID AS GMRowID, d.EmpRowID AS ObjectID, IFNULL(e.EmpID, '') AS ObjID, IFNULL(e.EmpName, '') AS ObjName
              FROM HK_tblGoal g JOIN HK_tblGoalEmp d ON d.MRowID = g.MRowID LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
             WHERE g.ClassID = 'CL1' AND g.ClassID = IFNULL(ClassID, '') AND g.BranchID = IFNULL(BranchID, '') AND g.Periodic = IFNULL(Periodic, '')
               AND g.PeriodID = IFNULL(PeriodID, '') AND EXISTS (SELECT 1 FROM HK_tblGoalIndex4 i WHERE i.MRowID = g.MRowID AND i.Index4ID = IFNULL(Index4ID, ''))
            UNION ALL
            SELECT g.MRowID, d.ObjectID, d.ObjectID, IFNULL(ol.ObjectName1, '')
              FROM HK_tblGoal g JOIN HK_tblGoalObj d ON d.MRowID = g.MRowID LEFT JOIN CL_tblObjectList ol ON ol.ObjectID = d.ObjectID
             WHERE g.ClassID <> 'CL1' AND g.ClassID = IFNULL(ClassID, '') AND g.BranchID = IFNULL(BranchID, '') AND g.Periodic = IFNULL(Periodic, '')
               AND g.PeriodID = IFNULL(PeriodID, '') AND EXISTS (SELECT 1 FROM HK_tblGoalIndex4 i WHERE i.MRowID = g.MRowID AND i.Index4ID = IFNULL(Index4ID, ''))) o
      LEFT JOIN HK_tblCollectObj x ON x.MRowID = vID AND vID <> '' AND x.GMRowID = o.GMRowID AND x.ObjectID = o.ObjectID
      LEFT JOIN HK_tblIndex4Val v ON v.ValueID = x.ValueID
     ORDER BY o.ObjID;
END //

CREATE PROCEDURE HK_spCollectObj_Save(IN SessionID VARCHAR(20), IN GMRowID VARCHAR(20), IN ObjectID VARCHAR(50), IN ValueID VARCHAR(10),
    IN ValueX DECIMAL(18,4), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO HK_tblCollectObj (SessionID, GMRowID, ObjectID, ValueID, ValueX, Remark)
    VALUES (SessionID, IFNULL(GMRowID, ''), IFNULL(ObjectID, ''), IFNULL(ValueID, ''), IFNULL(ValueX, 0), IFNULL(Remark, ''));
END //

-- Puts the values staged under SessionID in place of the sheet's old ones (a new sheet gets its key here).
CREATE PROCEDURE HK_spCollect_Save(IN BranchID VARCHAR(10), IN Periodic VARCHAR(10), IN PeriodID VARCHAR(10), IN Index4ID VARCHAR(20),
    IN ClassID VARCHAR(10), IN ValueDate DATE, IN CreatorID VARCHAR(20), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT '';
    SELECT c.MRowID INTO vID FROM HK_tblCollect c
     WHERE c.BranchID = IFNULL(BranchID, '') AND c.Periodic = IFNULL(Periodic, '') AND c.PeriodID = IFNULL(PeriodID, '')
       AND c.ClassID = IFNULL(ClassID, '') AND c.Index4ID = IFNULL(Index4ID, '') AND c.ValueDate <=> ValueDate LIMIT 1;
    IF vID = '' THEN
        SET vID = LEFT(REPLACE(UUID(), '-', ''), 20);
        INSERT INTO HK_tblCollect (MRowID, BranchID, Periodic, PeriodID, ClassID, Index4ID, ValueDate, CreatorID)
        VALUES (vID, IFNULL(BranchID, ''), IFNULL(Periodic, 'M'), IFNULL(PeriodID, ''), IFNULL(ClassID, ''), IFNULL(Index4ID, ''), ValueDate, IFNULL(CreatorID, ''));
    END IF;
    DELETE d FROM HK_tblCollectObj d WHERE d.MRowID = vID;
    UPDATE HK_tblCollectObj d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HK_spCollect_Del(IN BranchID VARCHAR(10), IN Periodic VARCHAR(10), IN PeriodID VARCHAR(10), IN Index4ID VARCHAR(20),
    IN ClassID VARCHAR(10), IN ValueDate DATE)
BEGIN
    DELETE d FROM HK_tblCollectObj d JOIN HK_tblCollect c ON c.MRowID = d.MRowID
     WHERE c.BranchID = IFNULL(BranchID, '') AND c.Periodic = IFNULL(Periodic, '') AND c.PeriodID = IFNULL(PeriodID, '')
       AND c.ClassID = IFNULL(ClassID, '') AND c.Index4ID = IFNULL(Index4ID, '') AND c.ValueDate <=> ValueDate;
    DELETE c FROM HK_tblCollect c
     WHERE c.BranchID = IFNULL(BranchID, '') AND c.Periodic = IFNULL(Periodic, '') AND c.PeriodID = IFNULL(PeriodID, '')
       AND c.ClassID = IFNULL(ClassID, '') AND c.Index4ID = IFNULL(Index4ID, '') AND c.ValueDate <=> ValueDate;
END //

-- The values of the sheet that AP_ImportExcel saved as z<OutputName>_HK_tmpCollectObj (ObjID, ValueX, Remark), matched on the objects that the load lists.
CREATE PROCEDURE HK_spCollectObj_Imp(IN BranchID VARCHAR(10), IN Periodic VARCHAR(10), IN PeriodID VARCHAR(10), IN Index4ID VARCHAR(20),
    IN ClassID VARCHAR(10), IN ValueDate DATE, IN OutputName VARCHAR(100))
BEGIN
    SET @HK_sql = CONCAT('SELECT '''' AS MRowID, g.MRowID AS GMRowID, IF(g.ClassID = ''CL1'', e.EmpRowID, s.ObjID) AS ObjectID, s.ObjID, ',
                         'IFNULL(e.EmpName, IFNULL(ol.ObjectName1, '''')) AS ObjName, '''' AS ValueID, '''' AS ValueName1, IFNULL(s.ValueX, 0) AS ValueX, ',
                         'IFNULL(s.Remark, '''') AS Remark FROM `z', REPLACE(OutputName, '`', ''), '_HK_tmpCollectObj` s ',
                         'JOIN HK_tblGoal g ON g.ClassID = ? AND g.BranchID = ? AND g.Periodic = ? AND g.PeriodID = ? ',
                         'LEFT JOIN HR_tblEmpList e ON g.ClassID = ''CL1'' AND e.EmpID = s.ObjID ',
                         'LEFT JOIN CL_tblObjectList ol ON g.ClassID <> ''CL1'' AND ol.ObjectID = s.ObjID ',
                         'WHERE EXISTS (SELECT 1 FROM HK_tblGoalEmp d WHERE d.MRowID = g.MRowID AND d.EmpRowID = e.EmpRowID) ',
                         'OR EXISTS (SELECT 1 FROM HK_tblGoalObj d WHERE d.MRowID = g.MRowID AND d.ObjectID = ol.ObjectID)');
    SET @HK_c = IFNULL(ClassID, ''), @HK_b = IFNULL(BranchID, ''), @HK_p = IFNULL(Periodic, ''), @HK_i = IFNULL(PeriodID, '');
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt USING @HK_c, @HK_b, @HK_p, @HK_i;
    DEALLOCATE PREPARE HK_stmt;
END //

DELIMITER ;

DELIMITER //

-- Brings the goal results of the period into its rating sheets: ScoreG1 the staff member's own result, ScoreG2 the result of the sheet's department
-- (sums of ScoreR4). A department or staff code of '' or '...' takes all.
CREATE PROCEDURE HK_spRating_Calc(IN SessionID VARCHAR(20), IN DepartID VARCHAR(50), IN Periodic VARCHAR(10), IN PeriodID VARCHAR(10),
    IN EmpID VARCHAR(50), IN UserID VARCHAR(20))
BEGIN
    UPDATE HK_tblRatingDetail d JOIN HK_tblRating r ON r.MRowID = d.MRowID LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
       SET d.ScoreG1 = IFNULL((SELECT SUM(x.ScoreR4) FROM HK_tblResult h JOIN HK_tblResultIndex4 x ON x.MRowID = h.MRowID
                                WHERE h.ClassID = 'CL1' AND h.ObjectID = d.EmpRowID AND h.Periodic = r.Periodic AND h.PeriodID = r.PeriodID), 0),
           d.ScoreG2 = IFNULL((SELECT SUM(x.ScoreR4) FROM HK_tblResult h JOIN HK_tblResultIndex4 x ON x.MRowID = h.MRowID
                                WHERE h.ClassID <> 'CL1' AND h.ObjectID = r.DepartID AND h.Periodic = r.Periodic AND h.PeriodID = r.PeriodID), 0)
     WHERE r.Periodic = IFNULL(Periodic, r.Periodic) AND r.PeriodID = IFNULL(PeriodID, '')
       AND (IFNULL(DepartID, '') = '...' OR WM_fnIn(SessionID, 'ADD', r.DepartID, DepartID))
       AND (IFNULL(EmpID, '') = '...' OR WM_fnIn(SessionID, 'HRE', IFNULL(e.EmpID, ''), EmpID)) AND CZ_fnBranch(SessionID, 'ADB', r.BranchID);
END //

DELIMITER ;

-- The score scale of an indicator for a class (HK_frmIndex4Scr): rows staged with IsTemp=1 under SessionID replace the scale when IsTemp=0.
CREATE TABLE HK_tblIndex4Scr (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    IsTemp    BOOLEAN       NOT NULL DEFAULT 0,
    Index4ID  VARCHAR(20)   NOT NULL,
    ClassID   VARCHAR(10)   NOT NULL DEFAULT '',
    Value1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    Score     DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (Index4ID, ClassID), KEY (SessionID)
);

DELIMITER //

CREATE PROCEDURE HK_spIndex4Scr_Get(IN Index4ID VARCHAR(20), IN ClassID VARCHAR(10))
BEGIN
    SELECT s.RowID, s.Index4ID, s.ClassID, s.Value1, s.Score, s.Remark FROM HK_tblIndex4Scr s
     WHERE s.IsTemp = 0 AND s.Index4ID = IFNULL(Index4ID, '') AND s.ClassID = IFNULL(ClassID, '') ORDER BY s.Value1;
END //

CREATE PROCEDURE HK_spIndex4Scr_Save(IN SessionID VARCHAR(20), IN Index4ID VARCHAR(20), IN ClassID VARCHAR(10), IN Value1 DECIMAL(18,4),
    IN Score DECIMAL(18,4), IN Remark VARCHAR(250), IN IsTemp BOOLEAN)
BEGIN
    IF IsTemp THEN
        INSERT INTO HK_tblIndex4Scr (SessionID, IsTemp, Index4ID, ClassID, Value1, Score, Remark)
        VALUES (SessionID, 1, IFNULL(Index4ID, ''), IFNULL(ClassID, ''), IFNULL(Value1, 0), IFNULL(Score, 0), IFNULL(Remark, ''));
    ELSE
        DELETE s FROM HK_tblIndex4Scr s WHERE s.IsTemp = 0 AND s.Index4ID = IFNULL(Index4ID, '') AND s.ClassID = IFNULL(ClassID, '');
        UPDATE HK_tblIndex4Scr s SET s.IsTemp = 0, s.SessionID = ''
         WHERE s.IsTemp = 1 AND s.SessionID = SessionID AND s.Index4ID = IFNULL(Index4ID, '') AND s.ClassID = IFNULL(ClassID, '');
    END IF;
END //

-- Stages the scale of the sheet that AP_ImportExcel saved as z<OutputName>_HK_tmpIndex4Scr (Index4ID, ClassID, Value1, Score, Remark) as saved rows.
CREATE PROCEDURE HK_spIndex4Scr_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HK_sql = CONCAT('INSERT INTO HK_tblIndex4Scr (Index4ID, ClassID, Value1, Score, Remark) SELECT s.Index4ID, IFNULL(s.ClassID, ''''), ',
                         'IFNULL(s.Value1, 0), IFNULL(s.Score, 0), IFNULL(s.Remark, '''') FROM `z', REPLACE(OutputName, '`', ''), '_HK_tmpIndex4Scr` s');
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt;
    DEALLOCATE PREPARE HK_stmt;
END //

DELIMITER ;

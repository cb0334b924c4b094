-- HK rating sheets, work-completion bonus sheets, the bonus moved to salary, and the HK reports (HK_clsRating, HK_clsBonus, HK_clsSalaryEdit, HK_rpt*).

CREATE TABLE HK_tblRating (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    DepartID    VARCHAR(50)  NOT NULL DEFAULT '',
    Periodic    VARCHAR(10)  NOT NULL DEFAULT 'M',
    PeriodID    VARCHAR(10)  NOT NULL DEFAULT '',
    Date1       DATE         NULL,
    Date2       DATE         NULL,
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    MenuID      VARCHAR(10)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- Lines saved under SessionID with MRowID '' until their sheet's save takes them over.
CREATE TABLE HK_tblRatingDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(20)   NOT NULL,
    ScoreG1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    ScoreG2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID)
);

CREATE TABLE HK_tblBonus (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    DepartID    VARCHAR(50)  NOT NULL DEFAULT '',
    Periodic    VARCHAR(10)  NOT NULL DEFAULT 'M',
    PeriodID1   VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID2   VARCHAR(10)  NOT NULL DEFAULT '',
    IsAdv       BOOLEAN      NOT NULL DEFAULT 0,
    IsPIT       BOOLEAN      NOT NULL DEFAULT 1,
    IsOut       BOOLEAN      NOT NULL DEFAULT 0,
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    MenuID      VARCHAR(10)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE HK_tblBonusDetail (
    RowID        INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID       VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID    VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID     VARCHAR(20)   NOT NULL,
    SalaryBonus  DECIMAL(18,4) NOT NULL DEFAULT 0,
    BonusScr     DECIMAL(18,4) NOT NULL DEFAULT 0,
    BonusInc     DECIMAL(18,4) NOT NULL DEFAULT 0,
    BonusAmt     DECIMAL(18,4) NOT NULL DEFAULT 0,
    AdvanceBonus DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark       VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID), KEY (SessionID)
);

DELIMITER //

-- Writes the rows of the temporary table HK_tmpOut to z<OutputName>_<Name> (for the report and pivot) and returns them when IsReturn.
CREATE PROCEDURE HK_spOutput(IN OutputName VARCHAR(100), IN Name VARCHAR(64), IN IsReturn BOOLEAN)
BEGIN
    SET @HK_sql = CONCAT('CREATE OR REPLACE TABLE `z', REPLACE(OutputName, '`', ''), '_', Name, '` AS SELECT t.* FROM HK_tmpOut t');
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt;
    DEALLOCATE PREPARE HK_stmt;
    IF IFNULL(IsReturn, 1) THEN SELECT t.* FROM HK_tmpOut t; END IF;
    DROP TEMPORARY TABLE IF EXISTS HK_tmpOut;
END //

CREATE PROCEDURE HK_spRating_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HK_sql = CONCAT('SELECT K.*, IFNULL(O.ObjectName1, '''') AS DepartName FROM HK_tblRating K ',
                         'LEFT JOIN CL_tblObjectList O ON O.ObjectID = K.DepartID ', CL_fnWhere(`Where`), ' ORDER BY K.PeriodID DESC, K.DepartID');
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt;
    DEALLOCATE PREPARE HK_stmt;
END //

-- Saves the header (a new one gets its key here) and puts the lines staged under SessionID in place of its old ones.
CREATE PROCEDURE HK_spRating_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250),
    IN Periodic VARCHAR(10), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(20), IN iSave TINYINT,
    IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HK_tblRating r WHERE r.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HK_tblRating (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HK_tblRating r
       SET r.BranchID = IFNULL(BranchID, ''), r.DepartID = IFNULL(DepartID, ''), r.Memo1 = IFNULL(Memo1, ''), r.Memo2 = IFNULL(Memo2, ''),
           r.Periodic = IFNULL(Periodic, 'M'), r.PeriodID = IFNULL(PeriodID, ''), r.Date1 = Date1, r.Date2 = Date2, r.MenuID = IFNULL(MenuID, '')
     WHERE r.MRowID = vID;
    DELETE d FROM HK_tblRatingDetail d WHERE d.MRowID = vID;
    UPDATE HK_tblRatingDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HK_spRating_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HK_tblRatingDetail d WHERE d.MRowID = MRowID AND MRowID <> '';
    DELETE r FROM HK_tblRating r WHERE r.MRowID = MRowID;
END //

CREATE PROCEDURE HK_spRatingDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.ScoreG1, d.ScoreG2, d.Remark
      FROM HK_tblRatingDetail d LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE d.MRowID = IFNULL(MRowID, '') AND IFNULL(MRowID, '') <> ''
     ORDER BY e.EmpID;
END //

CREATE PROCEDURE HK_spRatingDetail_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN ScoreG1 DECIMAL(18,4), IN ScoreG2 DECIMAL(18,4), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO HK_tblRatingDetail (SessionID, EmpRowID, ScoreG1, ScoreG2, Remark)
    VALUES (SessionID, EmpRowID, IFNULL(ScoreG1, 0), IFNULL(ScoreG2, 0), IFNULL(Remark, ''));
END //

-- The department's staff working on Date2 (not left for good), each with blank scores.
CREATE PROCEDURE HK_spRatingDetail_Get(IN DepartID VARCHAR(50), IN Date1 DATE, IN Date2 DATE)
BEGIN
    CALL HR_spEmpList_OnDate(IFNULL(Date2, CURDATE()));
    SELECT 0 AS RowID, t.EmpRowID, t.EmpID, t.EmpName, CAST(0 AS DECIMAL(18,4)) AS ScoreG1, CAST(0 AS DECIMAL(18,4)) AS ScoreG2, '' AS Remark
      FROM HR_tmpEmp t WHERE t.DepartID3 = DepartID AND t.IsQuited = 0 ORDER BY t.EmpID;
END //

-- The lines of the sheet that AP_ImportExcel saved as z<OutputName>_HK_tmpRatingDetail (EmpID, ScoreG1, ScoreG2, Remark).
CREATE PROCEDURE HK_spRatingDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HK_sql = CONCAT('SELECT 0 AS RowID, e.EmpRowID, e.EmpID, e.EmpName, IFNULL(s.ScoreG1, 0) AS ScoreG1, IFNULL(s.ScoreG2, 0) AS ScoreG2, ',
                         'IFNULL(s.Remark, '''') AS Remark FROM `z', REPLACE(OutputName, '`', ''), '_HK_tmpRatingDetail` s ',
                         'JOIN HR_tblEmpList e ON e.EmpID = s.EmpID ORDER BY e.EmpID');
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt;
    DEALLOCATE PREPARE HK_stmt;
END //

-- The sheets picked for printing (CZ_tblSelectedList under SessionID) with their lines.
CREATE PROCEDURE HK_prtRating(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HK_tmpOut;
    CREATE TEMPORARY TABLE HK_tmpOut AS
    SELECT r.MRowID, r.BranchID, r.DepartID, IFNULL(o.ObjectName1, '') AS DepartName, r.Periodic, r.PeriodID, r.Date1, r.Date2, r.Memo1, r.Memo2,
           d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.ScoreG1, d.ScoreG2, d.Remark
      FROM HK_tblRating r JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = r.MRowID
      JOIN HK_tblRatingDetail d ON d.MRowID = r.MRowID
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.DepartID;
    CALL HK_spOutput(OutputName, 'HK_prtRating', 0);
END //

CREATE PROCEDURE HK_spBonus_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HK_sql = CONCAT('SELECT K.*, IFNULL(O.ObjectName1, '''') AS DepartName FROM HK_tblBonus K ',
                         'LEFT JOIN CL_tblObjectList O ON O.ObjectID = K.DepartID ', CL_fnWhere(`Where`), ' ORDER BY K.PeriodID2 DESC, K.DepartID');
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt;
    DEALLOCATE PREPARE HK_stmt;
END //

CREATE PROCEDURE HK_spBonus_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN DepartID VARCHAR(50), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250),
    IN Periodic VARCHAR(10), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN IsAdv BOOLEAN, IN IsPIT BOOLEAN, IN IsOut BOOLEAN,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HK_tblBonus b WHERE b.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HK_tblBonus (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HK_tblBonus b
       SET b.BranchID = IFNULL(BranchID, ''), b.DepartID = IFNULL(DepartID, ''), b.Memo1 = IFNULL(Memo1, ''), b.Memo2 = IFNULL(Memo2, ''),
           b.Periodic = IFNULL(Periodic, 'M'), b.PeriodID1 = IFNULL(PeriodID1, ''), b.PeriodID2 = IFNULL(PeriodID2, ''),
           b.IsAdv = IFNULL(IsAdv, 0), b.IsPIT = IFNULL(IsPIT, 1), b.IsOut = IFNULL(IsOut, 0), b.MenuID = IFNULL(MenuID, '')
     WHERE b.MRowID = vID;
    DELETE d FROM HK_tblBonusDetail d WHERE d.MRowID = vID;
    UPDATE HK_tblBonusDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HK_spBonus_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HK_tblBonusDetail d WHERE d.MRowID = MRowID AND MRowID <> '';
    DELETE b FROM HK_tblBonus b WHERE b.MRowID = MRowID;
END //

CREATE PROCEDURE HK_spBonusDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.SalaryBonus, d.BonusScr, d.BonusInc, d.BonusAmt, d.Remark
      FROM HK_tblBonusDetail d LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE d.MRowID = IFNULL(MRowID, '') AND IFNULL(MRowID, '') <> ''
     ORDER BY e.EmpID;
END //

CREATE PROCEDURE HK_spBonusDetail_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN SalaryBonus DECIMAL(18,4), IN BonusScr DECIMAL(18,4),
                                       IN BonusInc DECIMAL(18,4), IN BonusAmt DECIMAL(18,4), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO HK_tblBonusDetail (SessionID, EmpRowID, SalaryBonus, BonusScr, BonusInc, BonusAmt, Remark)
    VALUES (SessionID, EmpRowID, IFNULL(SalaryBonus, 0), IFNULL(BonusScr, 0), IFNULL(BonusInc, 0), IFNULL(BonusAmt, 0), IFNULL(Remark, ''));
END //

-- The department's staff working on Date2, each with the average of the rating scores of Date1..Date2 (BonusScr)
-- and the bonus rate of the highest rank that score reaches (BonusInc).
CREATE PROCEDURE HK_spBonusDetail_Get(IN DepartID VARCHAR(50), IN Date1 DATE, IN Date2 DATE)
BEGIN
    CALL HR_spEmpList_OnDate(IFNULL(Date2, CURDATE()));
    SELECT 0 AS RowID, t.EmpRowID, t.EmpID, t.EmpName, CAST(0 AS DECIMAL(18,4)) AS SalaryBonus,
           IFNULL(s.Score, 0) AS BonusScr,
           IFNULL((SELECT k.BonusRate FROM HK_tblRankList k WHERE k.IsLocked = 0 AND k.Score1 <= IFNULL(s.Score, 0)
                    ORDER BY k.Score1 DESC LIMIT 1), 0) AS BonusInc,
           CAST(0 AS DECIMAL(18,4)) AS BonusAmt, '' AS Remark
      FROM HR_tmpEmp t
      LEFT JOIN (SELECT d.EmpRowID, AVG(d.ScoreG1 + d.ScoreG2) AS Score
                   FROM HK_tblRatingDetail d JOIN HK_tblRating r ON r.MRowID = d.MRowID
                  WHERE r.Date1 >= Date1 AND r.Date2 <= Date2 GROUP BY d.EmpRowID) s ON s.EmpRowID = t.EmpRowID
     WHERE t.DepartID3 = DepartID AND t.IsQuited = 0 ORDER BY t.EmpID;
END //

-- The lines of the sheet that AP_ImportExcel saved as z<OutputName>_HK_tmpBonusDetail (EmpID and the amounts).
CREATE PROCEDURE HK_spBonusDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HK_sql = CONCAT('SELECT 0 AS RowID, e.EmpRowID, e.EmpID, e.EmpName, IFNULL(s.SalaryBonus, 0) AS SalaryBonus, IFNULL(s.BonusScr, 0) AS BonusScr, ',
                         'IFNULL(s.BonusInc, 0) AS BonusInc, IFNULL(s.BonusAmt, 0) AS BonusAmt, IFNULL(s.Remark, '''') AS Remark ',
                         'FROM `z', REPLACE(OutputName, '`', ''), '_HK_tmpBonusDetail` s JOIN HR_tblEmpList e ON e.EmpID = s.EmpID ORDER BY e.EmpID');
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt;
    DEALLOCATE PREPARE HK_stmt;
END //

CREATE PROCEDURE HK_prtBonus(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HK_tmpOut;
    CREATE TEMPORARY TABLE HK_tmpOut AS
    SELECT b.MRowID, b.BranchID, b.DepartID, IFNULL(o.ObjectName1, '') AS DepartName, b.Periodic, b.PeriodID1, b.PeriodID2, b.IsAdv, b.IsPIT, b.IsOut,
           b.Memo1, b.Memo2, d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName,
           d.SalaryBonus, d.BonusScr, d.BonusInc, d.BonusAmt, d.AdvanceBonus, d.Remark
      FROM HK_tblBonus b JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = b.MRowID
      JOIN HK_tblBonusDetail d ON d.MRowID = b.MRowID
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = b.DepartID;
    CALL HK_spOutput(OutputName, 'HK_prtBonus', 0);
END //

-- The bonus lines of the sheets whose periods cover Date2, with the part moved to salary and to advances.
CREATE PROCEDURE HK_spSalaryEdit_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN Date2 DATE, IN `Where` TEXT)
BEGIN
    SET @HK_date = IFNULL(Date2, CURDATE());
    SET @HK_sql = CONCAT('SELECT Q.* FROM (SELECT CAST(d.RowID AS CHAR) AS RowID, b.MRowID, b.BranchID, b.DepartID, IFNULL(o.ObjectName1, '''') AS DepartName, ',
                         'b.PeriodID1, b.PeriodID2, d.EmpRowID, IFNULL(e.EmpID, '''') AS EmpID, IFNULL(e.EmpName, '''') AS EmpName, ',
                         'd.BonusAmt, d.SalaryBonus, d.AdvanceBonus FROM HK_tblBonusDetail d JOIN HK_tblBonus b ON b.MRowID = d.MRowID ',
                         'JOIN AD_tblPeriodList p1 ON p1.PeriodID = b.PeriodID1 JOIN AD_tblPeriodList p2 ON p2.PeriodID = b.PeriodID2 ',
                         'LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = b.DepartID ',
                         'WHERE ? BETWEEN p1.Date1 AND p2.Date2) Q ', CL_fnWhere(`Where`), ' ORDER BY Q.DepartID, Q.EmpID');
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt USING @HK_date;
    DEALLOCATE PREPARE HK_stmt;
END //

CREATE PROCEDURE HK_spSalaryEdit_Save(IN RowID VARCHAR(20), IN SalaryBonus DECIMAL(18,4), IN AdvanceBonus DECIMAL(18,4))
BEGIN
    UPDATE HK_tblBonusDetail d SET d.SalaryBonus = IFNULL(SalaryBonus, 0), d.AdvanceBonus = IFNULL(AdvanceBonus, 0)
     WHERE d.RowID = CAST(RowID AS INT);
END //

-- Applies the amounts of the sheet that AP_ImportExcel saved as z<OutputName>_HK_tmpSalaryEdit (RowID, SalaryBonus, AdvanceBonus).
CREATE PROCEDURE HK_spSalaryEdit_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HK_sql = CONCAT('UPDATE HK_tblBonusDetail d JOIN `z', REPLACE(OutputName, '`', ''), '_HK_tmpSalaryEdit` s ON CAST(s.RowID AS INT) = d.RowID ',
                         'SET d.SalaryBonus = IFNULL(s.SalaryBonus, 0), d.AdvanceBonus = IFNULL(s.AdvanceBonus, 0)');
    PREPARE HK_stmt FROM @HK_sql;
    EXECUTE HK_stmt;
    DEALLOCATE PREPARE HK_stmt;
END //

-- Reports: the rows of the sheets whose branch, department and employee pass the screen's pickers (HR_fnEmpIn under SessionID).
CREATE PROCEDURE HK_rptRating(IN SessionID VARCHAR(20), IN Periodic VARCHAR(10), IN PeriodID VARCHAR(10), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100), IN DepartID VARCHAR(250), IN EmpID VARCHAR(250))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HK_tmpOut;
    CREATE TEMPORARY TABLE HK_tmpOut AS
    SELECT r.BranchID, r.DepartID, IFNULL(o.ObjectName1, '') AS DepartName, r.Periodic, r.PeriodID, r.Date1, r.Date2,
           IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.ScoreG1, d.ScoreG2, d.ScoreG1 + d.ScoreG2 AS Score,
           IFNULL((SELECT k.RankName FROM HK_tblRankList k WHERE k.IsLocked = 0 AND k.Score1 <= d.ScoreG1 + d.ScoreG2 ORDER BY k.Score1 DESC LIMIT 1), '') AS RankName,
           d.Remark, r.MRowID
      FROM HK_tblRating r JOIN HK_tblRatingDetail d ON d.MRowID = r.MRowID
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.DepartID
     WHERE r.Periodic = IFNULL(Periodic, r.Periodic) AND r.PeriodID = PeriodID
       AND HR_fnEmpIn(SessionID, r.BranchID, r.DepartID, IFNULL(e.EmpID, ''), DepartID, EmpID)
     ORDER BY r.DepartID, e.EmpID;
    CALL HK_spOutput(OutputName, 'HK_rptRating', IsReturn);
END //

CREATE PROCEDURE HK_spBonusRows(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN OnlyAdv BOOLEAN, IN DepartID VARCHAR(250))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HK_tmpOut;
    CREATE TEMPORARY TABLE HK_tmpOut AS
    SELECT b.BranchID, b.DepartID, IFNULL(o.ObjectName1, '') AS DepartName, b.PeriodID1, b.PeriodID2, b.IsAdv, b.IsPIT, b.IsOut,
           IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.BonusScr, d.BonusInc, d.BonusAmt, d.SalaryBonus, d.AdvanceBonus,
           d.Remark, b.MRowID
      FROM HK_tblBonus b JOIN HK_tblBonusDetail d ON d.MRowID = b.MRowID
      JOIN AD_tblPeriodList p1 ON p1.PeriodID = b.PeriodID1 JOIN AD_tblPeriodList p2 ON p2.PeriodID = b.PeriodID2
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = b.DepartID
     WHERE p1.Date1 <= Date2 AND p2.Date2 >= Date1 AND (NOT OnlyAdv OR b.IsAdv = 1 OR d.AdvanceBonus <> 0)
       AND HR_fnEmpIn(SessionID, b.BranchID, b.DepartID, '', DepartID, '')
     ORDER BY b.DepartID, e.EmpID;
END //

CREATE PROCEDURE HK_rptAdvance(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100),
    IN DepartID VARCHAR(250))
BEGIN
    CALL HK_spBonusRows(SessionID, Date1, Date2, 1, DepartID);
    CALL HK_spOutput(OutputName, 'HK_rptAdvance', IsReturn);
END //

CREATE PROCEDURE HK_rptBonus(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100),
    IN DepartID VARCHAR(250))
BEGIN
    CALL HK_spBonusRows(SessionID, Date1, Date2, 0, DepartID);
    CALL HK_spOutput(OutputName, 'HK_rptBonus', IsReturn);
END //

-- One row an employee: the bonus moved to salary and to advances over the periods.
CREATE PROCEDURE HK_rptSalary(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100),
    IN DepartID VARCHAR(250))
BEGIN
    CALL HK_spBonusRows(SessionID, Date1, Date2, 0, DepartID);
    CREATE TEMPORARY TABLE HK_tmpSum AS
    SELECT t.BranchID, t.DepartID, t.DepartName, t.EmpID, t.EmpName, SUM(t.BonusAmt) AS BonusAmt, SUM(t.SalaryBonus) AS SalaryBonus,
           SUM(t.AdvanceBonus) AS AdvanceBonus
      FROM HK_tmpOut t GROUP BY t.BranchID, t.DepartID, t.DepartName, t.EmpID, t.EmpName;
    DROP TEMPORARY TABLE HK_tmpOut;
    CREATE TEMPORARY TABLE HK_tmpOut AS SELECT s.* FROM HK_tmpSum s ORDER BY s.DepartID, s.EmpID;
    DROP TEMPORARY TABLE HK_tmpSum;
    CALL HK_spOutput(OutputName, 'HK_rptSalary', IsReturn);
END //

-- Each employee's card: the rating scores and the bonus of every period in the range.
CREATE PROCEDURE HK_rptCard(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100),
    IN DepartID VARCHAR(250), IN EmpID VARCHAR(250))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HK_tmpOut;
    CREATE TEMPORARY TABLE HK_tmpOut AS
    SELECT IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, r.DepartID, r.PeriodID, 'HKP' AS TransID,
           d.ScoreG1, d.ScoreG2, CAST(0 AS DECIMAL(18,4)) AS BonusAmt, d.Remark
      FROM HK_tblRating r JOIN HK_tblRatingDetail d ON d.MRowID = r.MRowID LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE r.Date1 <= Date2 AND r.Date2 >= Date1 AND HR_fnEmpIn(SessionID, r.BranchID, r.DepartID, IFNULL(e.EmpID, ''), DepartID, EmpID)
    UNION ALL
    SELECT IFNULL(e.EmpID, ''), IFNULL(e.EmpName, ''), b.DepartID, b.PeriodID2, 'HKB', 0, 0, d.BonusAmt, d.Remark
      FROM HK_tblBonus b JOIN HK_tblBonusDetail d ON d.MRowID = b.MRowID LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
      JOIN AD_tblPeriodList p1 ON p1.PeriodID = b.PeriodID1 JOIN AD_tblPeriodList p2 ON p2.PeriodID = b.PeriodID2
     WHERE p1.Date1 <= Date2 AND p2.Date2 >= Date1 AND HR_fnEmpIn(SessionID, b.BranchID, b.DepartID, IFNULL(e.EmpID, ''), DepartID, EmpID);
    CALL HK_spOutput(OutputName, 'HK_rptCard', IsReturn);
END //

DELIMITER ;

DELIMITER //

-- The advance of the work-completion bonus (HKZ1): on the advance sheets (IsAdv) whose last period falls in PeriodID1..PeriodID2, each line's
-- bonus is advanced whole. A department of '...' takes all; else the sheets that pass the department and branch pickers (WM_fnIn,
-- CZ_fnBranch under SessionID).
CREATE PROCEDURE HK_spBonus_Adv(IN SessionID VARCHAR(20), IN DepartID VARCHAR(50), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10),
    IN IsPit BOOLEAN, IN IsOut BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    UPDATE HK_tblBonusDetail d JOIN HK_tblBonus b ON b.MRowID = d.MRowID
       SET d.AdvanceBonus = d.BonusAmt, b.IsPIT = IFNULL(IsPit, b.IsPIT), b.IsOut = IFNULL(IsOut, b.IsOut)
     WHERE b.IsAdv = 1 AND b.PeriodID2 BETWEEN IFNULL(PeriodID1, '') AND IFNULL(PeriodID2, '')
       AND (IFNULL(DepartID, '') = '...' OR WM_fnIn(SessionID, 'ADD', b.DepartID, DepartID)) AND CZ_fnBranch(SessionID, 'ADB', b.BranchID);
END //

-- The bonus moved to salary (HKZ2): on the sheets whose last period falls in PeriodID1..PeriodID2, each line's bonus less what was advanced.
CREATE PROCEDURE HK_spBonus_Calc(IN SessionID VARCHAR(20), IN DepartID VARCHAR(50), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10),
    IN IsPit BOOLEAN, IN IsOut BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    UPDATE HK_tblBonusDetail d JOIN HK_tblBonus b ON b.MRowID = d.MRowID
       SET d.SalaryBonus = d.BonusAmt - d.AdvanceBonus, b.IsPIT = IFNULL(IsPit, b.IsPIT), b.IsOut = IFNULL(IsOut, b.IsOut)
     WHERE b.PeriodID2 BETWEEN IFNULL(PeriodID1, '') AND IFNULL(PeriodID2, '')
       AND (IFNULL(DepartID, '') = '...' OR WM_fnIn(SessionID, 'ADD', b.DepartID, DepartID)) AND CZ_fnBranch(SessionID, 'ADB', b.BranchID);
END //

DELIMITER ;

-- HIPT income tax tables (HI_clsPITTable): the deductions of a table and its brackets; HI_fnPIT works the tax out of them.

CREATE TABLE HI_tblPITTable (
    PITID       VARCHAR(10)   NOT NULL PRIMARY KEY,
    PITName1    VARCHAR(100)  NOT NULL DEFAULT '',
    PITName2    VARCHAR(100)  NOT NULL DEFAULT '',
    AmtDed1     DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtDed2     DECIMAL(18,2) NOT NULL DEFAULT 0,
    IsLocked    BOOLEAN       NOT NULL DEFAULT FALSE,
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- Brackets of a table (SessionID '') and brackets staged by DetailSave under a session until the header is saved.
CREATE TABLE HI_tblPITTableDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    PITID     VARCHAR(10)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    Income1   DECIMAL(18,2) NOT NULL DEFAULT 0,
    Income2   DECIMAL(18,2) NOT NULL DEFAULT 0,
    LevelPer  DECIMAL(18,4) NOT NULL DEFAULT 0,
    PITAmtMin DECIMAL(18,2) NOT NULL DEFAULT 0,
    KEY (PITID, SessionID)
);

DELIMITER //

-- Progressive tax of an income on a table: each bracket taxes the part of the income between Income1 and Income2 (0: no top).
CREATE FUNCTION HI_fnPIT(vPITID VARCHAR(10), vIncome DECIMAL(18,2)) RETURNS DECIMAL(18,2) READS SQL DATA
BEGIN
    DECLARE vTax DECIMAL(18,2) DEFAULT 0;
    SELECT IFNULL(SUM((IF(d.Income2 > 0, LEAST(vIncome, d.Income2), vIncome) - d.Income1) * d.LevelPer / 100), 0) INTO vTax
      FROM HI_tblPITTableDetail d
     WHERE d.PITID = IFNULL(vPITID, '') AND d.SessionID = '' AND vIncome > d.Income1;
    RETURN ROUND(vTax, 0);
END //

-- MRowID is the code too: the screen's ListEdit and the finder's Where may name either.
CREATE PROCEDURE HI_spPITTable_Find(IN `Where` TEXT)
BEGIN
    SET @HI_sql = CONCAT('SELECT * FROM (SELECT t.PITID AS MRowID, t.PITID, t.PITName1, t.PITName2, t.AmtDed1, t.AmtDed2, t.IsLocked, ',
        't.CreatorID, t.CreatedDate FROM HI_tblPITTable t) H ', IFNULL(`Where`, ''), ' ORDER BY H.PITID');
    PREPARE HI_stmt FROM @HI_sql;
    EXECUTE HI_stmt;
    DEALLOCATE PREPARE HI_stmt;
END //

CREATE PROCEDURE HI_spPITTable_Save(IN PITID VARCHAR(10), IN PITName1 VARCHAR(100), IN PITName2 VARCHAR(100), IN AmtDed1 DECIMAL(18,2),
    IN AmtDed2 DECIMAL(18,2), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    INSERT INTO HI_tblPITTable (PITID, CreatorID) VALUES (PITID, IFNULL(CreatorID, '')) ON DUPLICATE KEY UPDATE PITID = VALUES(PITID);
    UPDATE HI_tblPITTable t
       SET t.PITName1 = IFNULL(PITName1, ''), t.PITName2 = IFNULL(PITName2, ''), t.AmtDed1 = IFNULL(AmtDed1, 0),
           t.AmtDed2 = IFNULL(AmtDed2, 0), t.IsLocked = IFNULL(IsLocked, FALSE)
     WHERE t.PITID = PITID;
    DELETE d FROM HI_tblPITTableDetail d WHERE d.PITID = PITID AND d.SessionID = '';
    UPDATE HI_tblPITTableDetail d SET d.PITID = PITID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.PITID = '';
END //

CREATE PROCEDURE HI_spPITTable_Del(IN PITID VARCHAR(10), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HI_tblPITTableDetail d WHERE d.PITID = PITID;
    DELETE t FROM HI_tblPITTable t WHERE t.PITID = PITID;
END //

CREATE PROCEDURE HI_spPITTableDetail_Load(IN PITID VARCHAR(10), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.Income1, d.Income2, d.LevelPer, d.PITAmtMin
      FROM HI_tblPITTableDetail d
     WHERE d.PITID = IFNULL(PITID, '') AND d.SessionID = ''
     ORDER BY d.Income1;
END //

CREATE PROCEDURE HI_spPITTableDetail_Save(IN SessionID VARCHAR(20), IN Income1 DECIMAL(18,2), IN Income2 DECIMAL(18,2), IN LevelPer DECIMAL(18,4),
    IN PITAmtMin DECIMAL(18,2))
BEGIN
    INSERT INTO HI_tblPITTableDetail (PITID, SessionID, Income1, Income2, LevelPer, PITAmtMin)
    VALUES ('', IFNULL(SessionID, ''), IFNULL(Income1, 0), IFNULL(Income2, 0), IFNULL(LevelPer, 0), IFNULL(PITAmtMin, 0));
END //

-- The printed table (SessionID is the table's code), written as z<OutputName>_HI_prtPITTable.
CREATE PROCEDURE HI_prtPITTable(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT t.PITID, t.PITName1, t.PITName2, t.AmtDed1, t.AmtDed2, d.Income1, d.Income2, d.LevelPer, d.PITAmtMin
      FROM HI_tblPITTable t JOIN HI_tblPITTableDetail d ON d.PITID = t.PITID AND d.SessionID = ''
     WHERE t.PITID = SessionID
     ORDER BY d.Income1;
    CALL HR_spOutput(OutputName, 'HI_prtPITTable', 0);
END //

DELIMITER ;

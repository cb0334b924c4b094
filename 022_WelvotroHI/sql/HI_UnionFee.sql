-- HIUF union fee sheets (HI_clsUnionFee): per branch over a range of periods, each employee's union fee base and shares.

CREATE TABLE HI_tblUnionFee (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID1   VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID2   VARCHAR(10)  NOT NULL DEFAULT '',
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- Lines of a sheet (SessionID '') and lines staged by DetailSave under a session until the header is saved.
CREATE TABLE HI_tblUnionFeeDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    AmtCalcUF DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtEmpUF  DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmtComUF  DECIMAL(18,2) NOT NULL DEFAULT 0,
    KEY (MRowID, SessionID)
);

DELIMITER //

CREATE PROCEDURE HI_spUnionFee_Find(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @HI_sql = CONCAT('SELECT H.MRowID, H.BranchID, H.PeriodID1, H.PeriodID2, H.Memo1, H.Memo2, H.CreatorID, H.CreatedDate, ',
        '(SELECT COUNT(*) FROM HI_tblUnionFeeDetail d WHERE d.MRowID = H.MRowID AND d.SessionID = '''') AS EmpCount, ',
        '(SELECT IFNULL(SUM(d.AmtEmpUF + d.AmtComUF), 0) FROM HI_tblUnionFeeDetail d WHERE d.MRowID = H.MRowID AND d.SessionID = '''') AS AmtUF ',
        'FROM HI_tblUnionFee H LEFT JOIN AD_tblMenuAllow A ON A.UserID = ? AND A.MenuID = ? AND A.BranchID = H.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY H.PeriodID1, H.BranchID');
    PREPARE HI_stmt FROM @HI_sql;
    EXECUTE HI_stmt USING UserID, MenuID;
    DEALLOCATE PREPARE HI_stmt;
END //

CREATE PROCEDURE HI_spUnionFee_Save(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10),
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN CreatorID VARCHAR(20), IN iSave TINYINT, IN MenuID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM HI_tblUnionFee u WHERE u.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO HI_tblUnionFee (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE HI_tblUnionFee u
       SET u.BranchID = IFNULL(BranchID, ''), u.PeriodID1 = IFNULL(PeriodID1, ''), u.PeriodID2 = IFNULL(PeriodID2, ''),
           u.Memo1 = IFNULL(Memo1, ''), u.Memo2 = IFNULL(Memo2, '')
     WHERE u.MRowID = vID;
    DELETE d FROM HI_tblUnionFeeDetail d WHERE d.MRowID = vID AND d.SessionID = '';
    UPDATE HI_tblUnionFeeDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, TRUE AS IsReturn;
END //

CREATE PROCEDURE HI_spUnionFee_Del(IN MRowID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE d FROM HI_tblUnionFeeDetail d WHERE d.MRowID = MRowID;
    DELETE u FROM HI_tblUnionFee u WHERE u.MRowID = MRowID;
END //

-- AmtExpUF (the grid's new lines set it) is the fee the lines' shares add up to.
CREATE PROCEDURE HI_spUnionFeeDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID, IFNULL(e.EmpName, '') AS EmpName, d.AmtCalcUF, d.AmtEmpUF, d.AmtComUF,
           d.AmtEmpUF + d.AmtComUF AS AmtExpUF
      FROM HI_tblUnionFeeDetail d LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE d.MRowID = IFNULL(MRowID, '') AND d.SessionID = ''
     ORDER BY e.EmpID;
END //

CREATE PROCEDURE HI_spUnionFeeDetail_Save(IN SessionID VARCHAR(20), IN EmpRowID VARCHAR(20), IN AmtCalcUF DECIMAL(18,2), IN AmtEmpUF DECIMAL(18,2),
    IN AmtComUF DECIMAL(18,2))
BEGIN
    INSERT INTO HI_tblUnionFeeDetail (MRowID, SessionID, EmpRowID, AmtCalcUF, AmtEmpUF, AmtComUF)
    VALUES ('', IFNULL(SessionID, ''), IFNULL(EmpRowID, ''), IFNULL(AmtCalcUF, 0), IFNULL(AmtEmpUF, 0), IFNULL(AmtComUF, 0));
END //

-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_HI_tmpUnionFee (EmpID, AmtCalcUF, AmtEmpUF, AmtComUF).
CREATE PROCEDURE HI_spUnionFeeDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @HI_sql = CONCAT('SELECT IFNULL(e.EmpRowID, '''') AS EmpRowID, s.EmpID, IFNULL(e.EmpName, '''') AS EmpName, s.AmtCalcUF, s.AmtEmpUF, s.AmtComUF, ',
        's.AmtEmpUF + s.AmtComUF AS AmtExpUF FROM `', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_HI_tmpUnionFee'), '`', '``'), '` s ',
        'LEFT JOIN HR_tblEmpList e ON e.EmpID = s.EmpID');
    PREPARE HI_stmt FROM @HI_sql;
    EXECUTE HI_stmt;
    DEALLOCATE PREPARE HI_stmt;
END //

CREATE PROCEDURE HI_prtUnionFee(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HR_tmpOut;
    CREATE TEMPORARY TABLE HR_tmpOut AS
    SELECT u.MRowID, u.BranchID, u.PeriodID1, u.PeriodID2, u.Memo1, u.Memo2, e.EmpID, e.EmpName, d.AmtCalcUF, d.AmtEmpUF, d.AmtComUF
      FROM HI_tblUnionFee u JOIN HI_tblUnionFeeDetail d ON d.MRowID = u.MRowID AND d.SessionID = ''
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     WHERE u.MRowID = SessionID
     ORDER BY e.EmpID;
    CALL HR_spOutput(OutputName, 'HI_prtUnionFee', 0);
END //

DELIMITER ;

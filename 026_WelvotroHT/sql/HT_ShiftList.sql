-- HT shift list (HT_clsShiftList): each shift's hours, times, factors and the day kinds it counts for; HA's shift list (HAS) reads and edits it too.

CREATE TABLE HT_tblShiftList (
    ShiftID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    ShiftName1  VARCHAR(100)  NOT NULL DEFAULT '',
    ShiftName2  VARCHAR(100)  NOT NULL DEFAULT '',
    ShiftWork   DECIMAL(18,2) NOT NULL DEFAULT 0,
    ShiftHour   DECIMAL(18,2) NOT NULL DEFAULT 0,
    Time1       DATETIME      NULL,
    Time2       DATETIME      NULL,
    Time3       DATETIME      NULL,
    Time4       DATETIME      NULL,
    ONHour      DECIMAL(18,2) NOT NULL DEFAULT 0,
    ONTime1     DATETIME      NULL,
    ONTime2     DATETIME      NULL,
    Factor1     DECIMAL(18,2) NOT NULL DEFAULT 0,
    Factor2     DECIMAL(18,2) NOT NULL DEFAULT 0,
    Factor3     DECIMAL(18,2) NOT NULL DEFAULT 0,
    Factor4     DECIMAL(18,2) NOT NULL DEFAULT 0,
    PIT1        DECIMAL(18,2) NOT NULL DEFAULT 0,
    PIT2        DECIMAL(18,2) NOT NULL DEFAULT 0,
    PIT3        DECIMAL(18,2) NOT NULL DEFAULT 0,
    PIT4        DECIMAL(18,2) NOT NULL DEFAULT 0,
    iSalary1    TINYINT       NOT NULL DEFAULT 0,
    iSalary2    TINYINT       NOT NULL DEFAULT 0,
    iSalary3    TINYINT       NOT NULL DEFAULT 0,
    iShift      TINYINT       NOT NULL DEFAULT 1,
    iOT         TINYINT       NOT NULL DEFAULT 1,
    iRelax      TINYINT       NOT NULL DEFAULT 0,
    CheckIn1    DECIMAL(18,2) NOT NULL DEFAULT 0,
    CheckIn2    DECIMAL(18,2) NOT NULL DEFAULT 0,
    CheckOut1   DECIMAL(18,2) NOT NULL DEFAULT 0,
    CheckOut2   DECIMAL(18,2) NOT NULL DEFAULT 0,
    IsDayStd    BOOLEAN       NOT NULL DEFAULT 1,
    IsDayInsur  BOOLEAN       NOT NULL DEFAULT 1,
    IsDayOff    BOOLEAN       NOT NULL DEFAULT 1,
    IsDayAvg    BOOLEAN       NOT NULL DEFAULT 1,
    IsBonus     BOOLEAN       NOT NULL DEFAULT 1,
    IsBsc       BOOLEAN       NOT NULL DEFAULT 1,
    IsLocked    BOOLEAN       NOT NULL DEFAULT 0,
    Symbol      VARCHAR(20)   NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE PROCEDURE HT_spShiftList_Find(IN `Where` TEXT)
BEGIN
    SET @HT_sql = CONCAT('SELECT *, ONHour <> 0 AS IsOverNight FROM HT_tblShiftList ', IFNULL(`Where`, ''), ' ORDER BY ShiftID');
    PREPARE HT_stmt FROM @HT_sql;
    EXECUTE HT_stmt;
    DEALLOCATE PREPARE HT_stmt;
END //

CREATE PROCEDURE HT_spShiftList_Save(IN ShiftID VARCHAR(20), IN ShiftName1 VARCHAR(100), IN ShiftName2 VARCHAR(100), IN ShiftWork DECIMAL(18,2),
    IN ShiftHour DECIMAL(18,2), IN Time1 DATETIME, IN Time2 DATETIME, IN Time3 DATETIME, IN Time4 DATETIME, IN ONHour DECIMAL(18,2),
    IN ONTime1 DATETIME, IN ONTime2 DATETIME, IN Factor1 DECIMAL(18,2), IN Factor2 DECIMAL(18,2), IN Factor3 DECIMAL(18,2), IN Factor4 DECIMAL(18,2),
    IN PIT1 DECIMAL(18,2), IN PIT2 DECIMAL(18,2), IN PIT3 DECIMAL(18,2), IN PIT4 DECIMAL(18,2), IN iSalary1 TINYINT, IN iSalary2 TINYINT,
    IN iSalary3 TINYINT, IN iShift TINYINT, IN iOT TINYINT, IN iRelax TINYINT, IN CheckIn1 DECIMAL(18,2), IN CheckIn2 DECIMAL(18,2),
    IN CheckOut1 DECIMAL(18,2), IN CheckOut2 DECIMAL(18,2), IN IsDayStd BOOLEAN, IN IsDayInsur BOOLEAN, IN IsDayOff BOOLEAN, IN IsDayAvg BOOLEAN,
    IN IsBonus BOOLEAN, IN IsBsc BOOLEAN, IN IsLocked BOOLEAN, IN Symbol VARCHAR(20), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10), IN iSave TINYINT)
BEGIN
    INSERT INTO HT_tblShiftList (ShiftID, CreatorID) VALUES (ShiftID, IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE ShiftID = VALUES(ShiftID);
    UPDATE HT_tblShiftList s
       SET s.ShiftName1 = IFNULL(ShiftName1, ''), s.ShiftName2 = IFNULL(ShiftName2, ''), s.ShiftWork = IFNULL(ShiftWork, 0),
           s.ShiftHour = IFNULL(ShiftHour, 0), s.Time1 = Time1, s.Time2 = Time2, s.Time3 = Time3, s.Time4 = Time4,
           s.ONHour = IFNULL(ONHour, 0), s.ONTime1 = ONTime1, s.ONTime2 = ONTime2,
           s.Factor1 = IFNULL(Factor1, 0), s.Factor2 = IFNULL(Factor2, 0), s.Factor3 = IFNULL(Factor3, 0), s.Factor4 = IFNULL(Factor4, 0),
           s.PIT1 = IFNULL(PIT1, 0), s.PIT2 = IFNULL(PIT2, 0), s.PIT3 = IFNULL(PIT3, 0), s.PIT4 = IFNULL(PIT4, 0),
           s.iSalary1 = IFNULL(iSalary1, 0), s.iSalary2 = IFNULL(iSalary2, 0), s.iSalary3 = IFNULL(iSalary3, 0),
           s.iShift = IFNULL(iShift, 1), s.iOT = IFNULL(iOT, 1), s.iRelax = IFNULL(iRelax, 0),
           s.CheckIn1 = IFNULL(CheckIn1, 0), s.CheckIn2 = IFNULL(CheckIn2, 0), s.CheckOut1 = IFNULL(CheckOut1, 0), s.CheckOut2 = IFNULL(CheckOut2, 0),
           s.IsDayStd = IFNULL(IsDayStd, 1), s.IsDayInsur = IFNULL(IsDayInsur, 1), s.IsDayOff = IFNULL(IsDayOff, 1), s.IsDayAvg = IFNULL(IsDayAvg, 1),
           s.IsBonus = IFNULL(IsBonus, 1), s.IsBsc = IFNULL(IsBsc, 1), s.IsLocked = IFNULL(IsLocked, 0), s.Symbol = IFNULL(Symbol, '')
     WHERE s.ShiftID = ShiftID;
END //

CREATE PROCEDURE HT_spShiftList_Del(IN ShiftID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE s FROM HT_tblShiftList s WHERE s.ShiftID = ShiftID;
END //

-- How many time lines, default shifts and shift plans use the shift (a shift in use is not deleted).
CREATE PROCEDURE HT_spShiftList_Ref(IN ShiftID VARCHAR(20))
BEGIN
    SELECT (SELECT COUNT(*) FROM HT_tblTimeDetail d WHERE d.ShiftID = ShiftID) + (SELECT COUNT(*) FROM HT_tblShiftDefault f WHERE f.ShiftID = ShiftID)
         + (SELECT COUNT(*) FROM HT_tblShiftVertDetail v WHERE v.ShiftID = ShiftID) AS RefCounted;
END //

-- Adds the shifts of the sheet that AP_ImportExcel saved as z<OutputName>_HT_tmpShiftList (the columns it shares with HT_tblShiftList); returns the list.
CREATE PROCEDURE HT_spShiftList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SET @HT_sql = CONCAT('INSERT IGNORE INTO HT_tblShiftList (ShiftID, ShiftName1, ShiftHour, ShiftWork, iShift, CreatorID) SELECT s.ShiftID, IFNULL(s.ShiftName1, ''''), ',
                         'IFNULL(s.ShiftHour, 0), IFNULL(s.ShiftWork, 0), IFNULL(s.iShift, 1), ? FROM `z', REPLACE(OutputName, '`', ''), '_HT_tmpShiftList` s');
    PREPARE HT_stmt FROM @HT_sql;
    SET @HT_c = IFNULL(CreatorID, '');
    EXECUTE HT_stmt USING @HT_c;
    DEALLOCATE PREPARE HT_stmt;
    CALL HT_spShiftList_Find('');
END //

DELIMITER ;

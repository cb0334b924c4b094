-- HAS shift list (HA_clsShiftList): HT's shifts (HT_tblShiftList) with their hours and times, plus the HA audit code and overtime ban.

CREATE TABLE HA_tblShiftList (
    ShiftID     VARCHAR(20) NOT NULL PRIMARY KEY,
    AuditID     VARCHAR(20) NOT NULL DEFAULT '',
    IsDenyOT    BOOLEAN     NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20) NOT NULL DEFAULT '',
    CreatedDate DATETIME    NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The find bar's Where uses S (the shift with its HA settings).
CREATE PROCEDURE HA_spShiftList_Find(IN `Where` TEXT)
BEGIN
    SET @HA_sql = CONCAT('SELECT S.* FROM (SELECT s.ShiftID, s.ShiftName1, s.ShiftName2, s.iShift, s.ShiftHour, s.Time1, s.Time2, s.Time3, s.Time4, ',
        'IFNULL(a.AuditID, '''') AS AuditID, IFNULL(a.IsDenyOT, 0) AS IsDenyOT FROM HT_tblShiftList s ',
        'LEFT JOIN HA_tblShiftList a ON a.ShiftID = s.ShiftID) S ', IFNULL(`Where`, ''), ' ORDER BY S.ShiftID');
    PREPARE HA_stmt FROM @HA_sql;
    EXECUTE HA_stmt;
    DEALLOCATE PREPARE HA_stmt;
END //

-- Writes the hours and times back to the HT shift and keeps the audit code and overtime ban in HA_tblShiftList.
CREATE PROCEDURE HA_spShiftList_Save(IN ShiftID VARCHAR(20), IN AuditID VARCHAR(20), IN ShiftHour DECIMAL(18,2), IN Time1 DATETIME,
    IN Time2 DATETIME, IN Time3 DATETIME, IN Time4 DATETIME, IN IsDenyOT BOOLEAN, IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    UPDATE HT_tblShiftList s
       SET s.ShiftHour = IFNULL(ShiftHour, 0), s.Time1 = Time1, s.Time2 = Time2, s.Time3 = Time3, s.Time4 = Time4
     WHERE s.ShiftID = ShiftID;
    INSERT INTO HA_tblShiftList (ShiftID, AuditID, IsDenyOT, CreatorID)
    VALUES (ShiftID, IFNULL(AuditID, ''), IFNULL(IsDenyOT, 0), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE AuditID = VALUES(AuditID), IsDenyOT = VALUES(IsDenyOT);
END //

DELIMITER ;

-- The number of a saved document (SM_clsOrder.ListEntrySet, after a new order is saved): while the document MRowID of TblName
-- has no number in EntryName and IsAutoID is set, it gets the next one on FixedID (AD_spTransCode_Get) and keeps it;
-- EntryID returns the number the document has.
DELIMITER //

CREATE PROCEDURE AD_spTransCode_Set(IN TransID VARCHAR(10), IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN,
    IN Status TINYINT, IN TblName VARCHAR(64), IN EntryName VARCHAR(64), IN MRowID VARCHAR(20), OUT EntryID VARCHAR(100))
BEGIN
    DECLARE vNo VARCHAR(100);
    SET @AD_row = MRowID, @AD_no = NULL;
    SET @AD_sql = CONCAT('SELECT e.`', REPLACE(EntryName, '`', '``'), '` INTO @AD_no FROM `', REPLACE(TblName, '`', '``'), '` e WHERE e.MRowID = ?');
    PREPARE AD_stmt FROM @AD_sql; EXECUTE AD_stmt USING @AD_row; DEALLOCATE PREPARE AD_stmt;
    IF IFNULL(@AD_no, '') = '' AND IFNULL(IsAutoID, 0) AND @AD_no IS NOT NULL THEN
        CALL AD_spTransCode_Get(TblName, EntryName, TransID, FixedID, IF(IFNULL(LenNo, 0) = 0, 4, LenNo), IsFront, vNo);
        SET @AD_no = vNo;
        SET @AD_sql = CONCAT('UPDATE `', REPLACE(TblName, '`', '``'), '` e SET e.`', REPLACE(EntryName, '`', '``'), '` = ? WHERE e.MRowID = ?');
        PREPARE AD_stmt FROM @AD_sql; EXECUTE AD_stmt USING @AD_no, @AD_row; DEALLOCATE PREPARE AD_stmt;
    END IF;
    SET EntryID = IFNULL(@AD_no, '');
END //

DELIMITER ;

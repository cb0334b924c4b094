-- Helpers of CL's procedures: the filter that the code passes, and the import of an Excel sheet.


DELIMITER //

-- A filter from the code: empty, 'WHERE ...', or a bare condition.
CREATE FUNCTION CL_fnWhere(w TEXT) RETURNS TEXT DETERMINISTIC
BEGIN
    IF TRIM(IFNULL(w, '')) = '' THEN RETURN ''; END IF;
    IF UPPER(LEFT(TRIM(w), 6)) = 'WHERE ' OR UPPER(LEFT(TRIM(w), 6)) = 'WHERE(' THEN RETURN w; END IF;
    RETURN CONCAT(' WHERE ', w);
END //

-- Adds the rows of the sheet that AP_ImportExcel saved as z<OutputName>_CL_tmp<X> (the columns that the
-- sheet and CL_tbl<X> share) to CL_tbl<X>, keeping the rows already there; returns the sheet's rows.
CREATE PROCEDURE CL_spImport(IN TblName VARCHAR(64), IN KeyName VARCHAR(64), IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE tmp VARCHAR(200) DEFAULT CONCAT('z', OutputName, '_', REPLACE(TblName, 'CL_tbl', 'CL_tmp'));
    DECLARE cols TEXT;
    SELECT GROUP_CONCAT(CONCAT('`', c.COLUMN_NAME, '`')) INTO cols
      FROM information_schema.COLUMNS c
     WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = tmp AND c.COLUMN_NAME NOT IN ('CreatorID', 'CreatedDate')
       AND EXISTS (SELECT 1 FROM information_schema.COLUMNS k
                    WHERE k.TABLE_SCHEMA = DATABASE() AND k.TABLE_NAME = TblName AND k.COLUMN_NAME = c.COLUMN_NAME);
    IF cols IS NULL THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Bảng Excel không có cột nào khớp với danh mục.';
    END IF;
    SET @CL_sql = CONCAT('INSERT IGNORE INTO ', TblName, ' (', cols, ', CreatorID) SELECT ', cols, ', ? FROM `', tmp, '`');
    SET @CL_creator = IFNULL(CreatorID, '');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt USING @CL_creator;
    DEALLOCATE PREPARE CL_stmt;
    SET @CL_sql = CONCAT('SELECT t.* FROM ', TblName, ' t WHERE t.`', KeyName, '` IN (SELECT s.`', KeyName, '` FROM `', tmp, '` s) ORDER BY t.`', KeyName, '`');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

DELIMITER ;

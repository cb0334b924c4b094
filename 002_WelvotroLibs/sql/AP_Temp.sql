-- Temporary tables of the Excel import (JS_ImportExcel, JS_Excel): z<OutputName>_<sheet> is dropped before it is made again.

DELIMITER //

CREATE PROCEDURE AP_spTemp_Del(IN TempName VARCHAR(200), IN OutputName VARCHAR(100))
BEGIN
    SET @AP_sql = CONCAT('DROP TABLE IF EXISTS `', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_', IFNULL(TempName, '')), '`', '``'), '`');
    PREPARE AP_stmt FROM @AP_sql;
    EXECUTE AP_stmt;
    DEALLOCATE PREPARE AP_stmt;
END //

DELIMITER ;

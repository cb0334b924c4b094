-- Update from Excel (AP_frmExcelUpdate): the columns of a grid that may be updated, and the update of one column of a table
-- from the sheet that AP_ImportExcel saved as a template table, row by row on the primary column.

DELIMITER //

CREATE PROCEDURE AP_spExcelUpdate_Get(IN GridID VARCHAR(50))
BEGIN
    SELECT c.ColField, c.GridCaption, c.ColName
      FROM AP_tblGridColu c
     WHERE c.GridID = GridID AND c.IsExcelUpdate = 1
     ORDER BY c.ColIndex, c.iRowID;
END //

CREATE PROCEDURE AP_spExcelUpdate_Set(IN MenuID VARCHAR(50), IN ColPrimary VARCHAR(64), IN ColUpdate VARCHAR(64), IN TblUpdate VARCHAR(64),
    IN TblTempl VARCHAR(100), IN CreatorID VARCHAR(20))
BEGIN
    SET @AP_sql = CONCAT('UPDATE `', TblUpdate, '` t JOIN `', TblTempl, '` s ON s.`', ColPrimary, '` = t.`', ColPrimary, '` ',
                         'SET t.`', ColUpdate, '` = s.`', ColUpdate, '`');
    PREPARE AP_stmt FROM @AP_sql;
    EXECUTE AP_stmt;
    DEALLOCATE PREPARE AP_stmt;
END //

DELIMITER ;

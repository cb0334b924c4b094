-- The columns of an imported Excel sheet (JS_Excel): saved by name, read back with the type the program's own tables give that name.

CREATE TABLE CZ_tblExcelField (
    iRowID    INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    SessionID VARCHAR(20)  NOT NULL,
    UserID    VARCHAR(20)  NOT NULL DEFAULT '',
    SheetName VARCHAR(200) NOT NULL DEFAULT '',
    ColName   VARCHAR(200) NOT NULL DEFAULT ''
);

DELIMITER //

CREATE PROCEDURE CZ_spExcelField_Save(IN SessionID VARCHAR(20), IN UserID VARCHAR(20), IN SheetName VARCHAR(200), IN ColName VARCHAR(200))
BEGIN
    DELETE f FROM CZ_tblExcelField f WHERE f.UserID = IFNULL(UserID, '') AND f.SessionID <> SessionID;
    INSERT INTO CZ_tblExcelField (SessionID, UserID, SheetName, ColName) VALUES (SessionID, IFNULL(UserID, ''), IFNULL(SheetName, ''), ColName);
END //

CREATE PROCEDURE CZ_spExcelField_Get(IN SessionID VARCHAR(20), IN TempName VARCHAR(200))
BEGIN
    IF LEFT(IFNULL(TempName, ''), 1) = 'z' THEN
        SET @CZ_sql = CONCAT('DROP TABLE IF EXISTS `', REPLACE(TempName, '`', '``'), '`');
        PREPARE CZ_stmt FROM @CZ_sql;
        EXECUTE CZ_stmt;
        DEALLOCATE PREPARE CZ_stmt;
    END IF;
    SELECT f.ColName,
           CASE WHEN t.DATA_TYPE IS NULL OR t.DATA_TYPE IN ('char', 'varchar', 'text', 'mediumtext', 'longtext') THEN 'nvarchar'
                WHEN t.COLUMN_TYPE = 'tinyint(1)' THEN 'bit' ELSE t.DATA_TYPE END AS ColType,
           CASE WHEN t.DATA_TYPE IN ('char', 'varchar') THEN CAST(t.CHARACTER_MAXIMUM_LENGTH AS CHAR)
                WHEN t.DATA_TYPE = 'decimal' THEN CAST(t.NUMERIC_PRECISION AS CHAR) ELSE 'MAX' END AS ColLength,
           IFNULL(t.NUMERIC_SCALE, 0) AS ColScale
      FROM CZ_tblExcelField f
      LEFT JOIN (SELECT c.COLUMN_NAME, c.DATA_TYPE, c.COLUMN_TYPE, c.CHARACTER_MAXIMUM_LENGTH, c.NUMERIC_PRECISION, c.NUMERIC_SCALE,
                        ROW_NUMBER() OVER (PARTITION BY c.COLUMN_NAME ORDER BY c.TABLE_NAME) AS n
                   FROM information_schema.COLUMNS c
                  WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME NOT LIKE 'z%' AND c.TABLE_NAME <> 'CZ_tblExcelField') t
             ON t.COLUMN_NAME = f.ColName AND t.n = 1
     WHERE f.SessionID = SessionID
     ORDER BY f.iRowID;
END //

DELIMITER ;

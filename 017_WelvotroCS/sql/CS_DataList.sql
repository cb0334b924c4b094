-- The data sets a document can take its lines from (CL.CS_cmbDataList: AP_frmItemInherit, CS_frmStageList), read as SELECT * ... ORDER BY DataID.
-- A data set is another database of this program on the same server (SchemaName); CS's screens inherit its catalogs and move its documents.

CREATE TABLE CS_tblDataList (
    DataID      VARCHAR(10)  NOT NULL PRIMARY KEY,
    DataName    VARCHAR(200) NOT NULL DEFAULT '',
    SchemaName  VARCHAR(64)  NOT NULL DEFAULT '',
    IsOnlyAT    BOOLEAN      NOT NULL DEFAULT 0
);

DELIMITER //

-- The name of data set DataID's database; an unknown data set stops the caller.
CREATE FUNCTION CS_fnDataBase(DataID VARCHAR(10)) RETURNS VARCHAR(64)
BEGIN
    DECLARE db VARCHAR(64) DEFAULT (SELECT d.SchemaName FROM CS_tblDataList d WHERE d.DataID = DataID);
    IF IFNULL(db, '') = '' THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'CS: the data set has no database.';
    END IF;
    RETURN db;
END //

-- Runs @CS_sql, with Para for its one ? when it holds one.
CREATE PROCEDURE CS_spExec(IN Para VARCHAR(50))
BEGIN
    PREPARE CS_stmt FROM @CS_sql;
    IF LOCATE('?', @CS_sql) > 0 THEN EXECUTE CS_stmt USING Para; ELSE EXECUTE CS_stmt; END IF;
    DEALLOCATE PREPARE CS_stmt;
END //

-- The rows s of table TableName in data set DataID that meet Cond.
CREATE PROCEDURE CS_spDataGet(IN DataID VARCHAR(10), IN TableName VARCHAR(64), IN Cond VARCHAR(2000), IN Para VARCHAR(50))
BEGIN
    SET @CS_sql = CONCAT('SELECT s.*, CAST('''' AS CHAR(250)) AS ResultText, 0 AS IsError FROM `', CS_fnDataBase(DataID), '`.`', TableName, '` s WHERE ', Cond);
    CALL CS_spExec(Para);
END //

-- Copies into this database's TableName the rows s of data set DataID's TableName that meet Cond and whose key is not here yet,
-- with the columns both tables hold (an auto-numbered column left to this database).
CREATE PROCEDURE CS_spDataCopy(IN DataID VARCHAR(10), IN TableName VARCHAR(64), IN Cond VARCHAR(2000), IN Para VARCHAR(50))
BEGIN
    DECLARE db VARCHAR(64) DEFAULT CS_fnDataBase(DataID);
    DECLARE cols, scols TEXT;
    SET SESSION group_concat_max_len = 65535;
    SELECT GROUP_CONCAT(CONCAT('`', c.COLUMN_NAME, '`') ORDER BY c.ORDINAL_POSITION),
           GROUP_CONCAT(CONCAT('s.`', c.COLUMN_NAME, '`') ORDER BY c.ORDINAL_POSITION) INTO cols, scols
      FROM information_schema.COLUMNS c
     WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = TableName AND c.EXTRA NOT LIKE '%auto_increment%'
       AND EXISTS (SELECT 1 FROM information_schema.COLUMNS o
                    WHERE o.TABLE_SCHEMA = db AND o.TABLE_NAME = c.TABLE_NAME AND o.COLUMN_NAME = c.COLUMN_NAME);
    IF cols IS NULL THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'CS: the table is missing in the data set.';
    END IF;
    SET @CS_sql = CONCAT('INSERT IGNORE INTO `', TableName, '` (', cols, ') SELECT ', scols, ' FROM `', db, '`.`', TableName, '` s WHERE ', Cond);
    CALL CS_spExec(Para);
END //

DELIMITER ;

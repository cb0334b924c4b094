-- The customers' databases (AD_clsDataList, AD_frmDataList: the MRPCnn list) and the maintenance run on one (AD_spExecMaint, AD_spExecIndex).

CREATE TABLE MRP_tblCnn (
    CustomerID  VARCHAR(50)  NOT NULL PRIMARY KEY,
    GroupCode   VARCHAR(50)  NOT NULL DEFAULT '',
    SqlData     VARCHAR(250) NOT NULL DEFAULT '',
    ObjData     VARCHAR(250) NOT NULL DEFAULT '',
    ExpDate     DATE         NULL,
    BakFolder   VARCHAR(250) NOT NULL DEFAULT '',
    Remark      VARCHAR(250) NOT NULL DEFAULT ''
);

-- The lines each customer's users are given (AD_frmUserLine saves them here as well as in its own database).
CREATE TABLE MRP_tblUser (
    CustomerID VARCHAR(50) NOT NULL,
    UserID     VARCHAR(20) NOT NULL,
    LineID1    VARCHAR(3)  NOT NULL DEFAULT '',
    LineID2    VARCHAR(3)  NOT NULL DEFAULT '',
    LineID3    VARCHAR(3)  NOT NULL DEFAULT '',
    PRIMARY KEY (CustomerID, UserID)
);

DELIMITER //

CREATE PROCEDURE MRPCnn_Load(IN GroupCode VARCHAR(50))
BEGIN
    SELECT c.GroupCode, c.CustomerID, c.SqlData, c.ObjData, c.ExpDate, c.BakFolder, c.Remark
      FROM MRP_tblCnn c
     WHERE IFNULL(GroupCode, '') = '' OR c.GroupCode = GroupCode
     ORDER BY c.CustomerID;
END //

CREATE PROCEDURE MRPCnn_Exists(IN CustomerID VARCHAR(50))
BEGIN
    SELECT c.CustomerID FROM MRP_tblCnn c WHERE c.CustomerID = CustomerID;
END //

-- SaveCode 2 adds the customer; any other value changes it.
CREATE PROCEDURE MRPCnn_Save(IN GroupCode VARCHAR(50), IN CustomerID VARCHAR(50), IN SqlData VARCHAR(250), IN ObjData VARCHAR(250),
    IN ExpDate DATE, IN BakFolder VARCHAR(250), IN Remark VARCHAR(250), IN SaveCode TINYINT)
BEGIN
    IF SaveCode = 2 THEN
        INSERT INTO MRP_tblCnn (CustomerID) VALUES (CustomerID);
    END IF;
    UPDATE MRP_tblCnn c
       SET c.GroupCode = IFNULL(GroupCode, ''), c.SqlData = IFNULL(SqlData, ''), c.ObjData = IFNULL(ObjData, ''), c.ExpDate = ExpDate,
           c.BakFolder = IFNULL(BakFolder, ''), c.Remark = IFNULL(Remark, '')
     WHERE c.CustomerID = CustomerID;
END //

CREATE PROCEDURE MRPCnn_Del(IN CustomerID VARCHAR(50))
BEGIN
    DELETE c FROM MRP_tblCnn c WHERE c.CustomerID = CustomerID;
END //

-- Runs Verb (ANALYZE or OPTIMIZE) on every table of this database.
CREATE PROCEDURE AD_spExecTables(IN Verb VARCHAR(10))
BEGIN
    DECLARE vDone BOOLEAN DEFAULT FALSE;
    DECLARE vName VARCHAR(64);
    DECLARE cur CURSOR FOR SELECT t.TABLE_NAME FROM information_schema.TABLES t WHERE t.TABLE_SCHEMA = DATABASE() AND t.TABLE_TYPE = 'BASE TABLE';
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET vDone = TRUE;
    OPEN cur;
    tables: LOOP
        FETCH cur INTO vName;
        IF vDone THEN LEAVE tables; END IF;
        SET @AD_sql = CONCAT(Verb, ' TABLE `', REPLACE(vName, '`', '``'), '`');
        PREPARE AD_stmt FROM @AD_sql; EXECUTE AD_stmt; DEALLOCATE PREPARE AD_stmt;
    END LOOP;
    CLOSE cur;
END //

-- Maintenance: the statistics of every table are made again.
CREATE PROCEDURE AD_spExecMaint()
BEGIN
    CALL AD_spExecTables('ANALYZE');
END //

-- Re-indexing: every table and its indexes are rebuilt.
CREATE PROCEDURE AD_spExecIndex()
BEGIN
    CALL AD_spExecTables('OPTIMIZE');
END //

CREATE PROCEDURE MRP_User_Save(IN CustomerID VARCHAR(50), IN UserID VARCHAR(20), IN LineID1 VARCHAR(3), IN LineID2 VARCHAR(3),
    IN LineID3 VARCHAR(3))
BEGIN
    INSERT INTO MRP_tblUser (CustomerID, UserID, LineID1, LineID2, LineID3)
    VALUES (IFNULL(CustomerID, ''), UserID, IFNULL(LineID1, ''), IFNULL(LineID2, ''), IFNULL(LineID3, ''))
    ON DUPLICATE KEY UPDATE LineID1 = VALUES(LineID1), LineID2 = VALUES(LineID2), LineID3 = VALUES(LineID3);
END //

-- Whether FolderPath is a folder this server can write a backup in (a probe file, .welvotro, is written there; an existing
-- one answers yes too), and this database's name (AD_clsDataList.IsFolderExists). Backslashes stand for slashes.
CREATE PROCEDURE AD_spExecFolder(IN FolderPath VARCHAR(500))
BEGIN
    DECLARE vIsFolder BOOLEAN DEFAULT TRUE;
    DECLARE CONTINUE HANDLER FOR 1086 SET vIsFolder = TRUE;
    DECLARE CONTINUE HANDLER FOR SQLEXCEPTION SET vIsFolder = FALSE;
    SET @AD_sql = CONCAT('SELECT '''' INTO OUTFILE ', QUOTE(CONCAT(TRIM(TRAILING '/' FROM REPLACE(IFNULL(FolderPath, ''), CHAR(92), '/')), '/.welvotro')));
    PREPARE AD_stmt FROM @AD_sql; EXECUTE AD_stmt; DEALLOCATE PREPARE AD_stmt;
    SELECT vIsFolder AS IsFolder, DATABASE() AS DataName;
END //

-- The backup (AD_clsDataList.RunBackup): every table's rows as SQL (DELETE, then one INSERT a row; binary columns in hex)
-- written to the file FileBak on this server; a name without a folder lands in the database's data folder. An existing
-- file is not overwritten: the backup fails.
CREATE PROCEDURE AD_spExecBackup(IN FileBak VARCHAR(500))
BEGIN
    DECLARE vDone BOOLEAN DEFAULT FALSE;
    DECLARE vName VARCHAR(64);
    DECLARE vCols LONGTEXT;
    DECLARE cur CURSOR FOR SELECT t.TABLE_NAME FROM information_schema.TABLES t
                            WHERE t.TABLE_SCHEMA = DATABASE() AND t.TABLE_TYPE = 'BASE TABLE' ORDER BY t.TABLE_NAME;
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET vDone = TRUE;
    SET SESSION group_concat_max_len = 16777216;
    DROP TEMPORARY TABLE IF EXISTS AD_tmpBackup;
    CREATE TEMPORARY TABLE AD_tmpBackup (n INT AUTO_INCREMENT PRIMARY KEY, Line LONGTEXT NOT NULL);
    INSERT INTO AD_tmpBackup (Line) VALUES (CONCAT('-- ', DATABASE(), ' ', NOW()));
    OPEN cur;
    tables: LOOP
        FETCH cur INTO vName;
        IF vDone THEN LEAVE tables; END IF;
        SET vName = REPLACE(vName, '`', '``');
        SELECT GROUP_CONCAT(IF(c.DATA_TYPE LIKE '%blob' OR c.DATA_TYPE LIKE '%binary',
                               CONCAT('IF(`', REPLACE(c.COLUMN_NAME, '`', '``'), '` IS NULL, ''NULL'', CONCAT(''X'''''', HEX(`',
                                      REPLACE(c.COLUMN_NAME, '`', '``'), '`), ''''''''))'),
                               CONCAT('QUOTE(`', REPLACE(c.COLUMN_NAME, '`', '``'), '`)'))
                            ORDER BY c.ORDINAL_POSITION SEPARATOR ', '','', ')
          INTO vCols FROM information_schema.COLUMNS c WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = REPLACE(vName, '``', '`');
        INSERT INTO AD_tmpBackup (Line) VALUES (CONCAT('DELETE FROM `', vName, '`;'));
        SET @AD_sql = CONCAT('INSERT INTO AD_tmpBackup (Line) SELECT CONCAT(''INSERT INTO `', vName, '` VALUES ('', ', vCols,
                             ', '');'') FROM `', vName, '`');
        PREPARE AD_stmt FROM @AD_sql; EXECUTE AD_stmt; DEALLOCATE PREPARE AD_stmt;
    END LOOP;
    CLOSE cur;
    SET @AD_sql = CONCAT('SELECT b.Line FROM AD_tmpBackup b ORDER BY b.n INTO OUTFILE ', QUOTE(REPLACE(FileBak, CHAR(92), '/')),
                         ' FIELDS ESCAPED BY ''''');
    PREPARE AD_stmt FROM @AD_sql; EXECUTE AD_stmt; DEALLOCATE PREPARE AD_stmt;
    DROP TEMPORARY TABLE AD_tmpBackup;
END //

-- Mends repeated row keys ("ViewID trùng": CS_frmTransferFlow, GA_frmReCalc before the stock balance): in every table whose
-- RowID no unique key guards, each repeat of a RowID but the first gets a new one, made as JS_NewID makes them.
CREATE PROCEDURE AD_spExecErrorFix()
BEGIN
    DECLARE vDone BOOLEAN DEFAULT FALSE;
    DECLARE vName VARCHAR(64);
    DECLARE cur CURSOR FOR
        SELECT c.TABLE_NAME FROM information_schema.COLUMNS c
          JOIN information_schema.TABLES t ON t.TABLE_SCHEMA = c.TABLE_SCHEMA AND t.TABLE_NAME = c.TABLE_NAME AND t.TABLE_TYPE = 'BASE TABLE'
          LEFT JOIN (SELECT DISTINCT s.TABLE_NAME FROM information_schema.STATISTICS s
                      WHERE s.TABLE_SCHEMA = DATABASE() AND s.NON_UNIQUE = 0
                      GROUP BY s.TABLE_NAME, s.INDEX_NAME HAVING COUNT(*) = 1 AND MAX(s.COLUMN_NAME) = 'RowID') k ON k.TABLE_NAME = c.TABLE_NAME
         WHERE c.TABLE_SCHEMA = DATABASE() AND c.COLUMN_NAME = 'RowID' AND c.DATA_TYPE IN ('varchar', 'char') AND c.CHARACTER_MAXIMUM_LENGTH >= 20
           AND k.TABLE_NAME IS NULL;
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET vDone = TRUE;
    OPEN cur;
    tables: LOOP
        FETCH cur INTO vName;
        IF vDone THEN LEAVE tables; END IF;
        SET @AD_prev = NULL;
        SET @AD_sql = CONCAT('UPDATE `', REPLACE(vName, '`', '``'), '` SET RowID = IF(RowID = @AD_prev, ',
                             'CONCAT(DATE_FORMAT(NOW(), ''%y%m%d%H%i%s''), UPPER(LEFT(REPLACE(UUID(), ''-'', ''''), 8))), @AD_prev := RowID) ',
                             'ORDER BY RowID');
        PREPARE AD_stmt FROM @AD_sql; EXECUTE AD_stmt; DEALLOCATE PREPARE AD_stmt;
    END LOOP;
    CLOSE cur;
END //

DELIMITER ;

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

DELIMITER ;

-- Export containers (SS_clsContList, SS_frmContList, CL.SS_slkContList); labels and pallets are packed into them.

CREATE TABLE SS_tblContList (
    ContNo      VARCHAR(50)  NOT NULL PRIMARY KEY,
    ContType    VARCHAR(50)  NOT NULL DEFAULT '',
    ObjectID    VARCHAR(50)  NOT NULL DEFAULT '',
    PortID      VARCHAR(50)  NOT NULL DEFAULT '',
    ExportDate  DATE         NULL,
    IsClosed    BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE PROCEDURE SS_spContList_Find(IN `Where` TEXT)
BEGIN
    SET @SS_sql = CONCAT('SELECT * FROM (SELECT c.ContNo, c.ContType, c.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, c.PortID, ',
                         'IFNULL(p.PortName1, '''') AS PortName1, c.ExportDate, c.IsClosed, c.CreatorID, c.CreatedDate ',
                         'FROM SS_tblContList c LEFT JOIN CL_tblObjectList o ON o.ObjectID = c.ObjectID ',
                         'LEFT JOIN CL_tblPortList p ON p.PortID = c.PortID) L ', IFNULL(`Where`, ''), ' ORDER BY L.ContNo');
    PREPARE SS_stmt FROM @SS_sql;
    EXECUTE SS_stmt;
    DEALLOCATE PREPARE SS_stmt;
END //

CREATE PROCEDURE SS_spContList_Save(IN ContNo VARCHAR(50), IN ContType VARCHAR(50), IN ObjectID VARCHAR(50), IN PortID VARCHAR(50),
    IN ExportDate DATE, IN IsClosed BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    INSERT IGNORE INTO SS_tblContList (ContNo, CreatorID) VALUES (ContNo, IFNULL(CreatorID, ''));
    UPDATE SS_tblContList c
       SET c.ContType = IFNULL(ContType, ''), c.ObjectID = IFNULL(ObjectID, ''), c.PortID = IFNULL(PortID, ''),
           c.ExportDate = ExportDate, c.IsClosed = IFNULL(IsClosed, 0)
     WHERE c.ContNo = ContNo;
END //

CREATE PROCEDURE SS_spContList_Del(IN LoginID VARCHAR(20), IN ContNo VARCHAR(50))
BEGIN
    DELETE c FROM SS_tblContList c WHERE c.ContNo = ContNo;
END //

-- The sheet imported as z<OutputName>_SS_tmpContList: new containers are added, and all its rows come back.
CREATE PROCEDURE SS_spContList_Excel(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE tmp VARCHAR(200) DEFAULT REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_SS_tmpContList'), '`', '``');
    SET @SS_sql = CONCAT('INSERT IGNORE INTO SS_tblContList (ContNo, ContType, ObjectID, PortID, ExportDate, CreatorID) ',
                         'SELECT t.ContNo, IFNULL(t.ContType, ''''), IFNULL(t.ObjectID, ''''), IFNULL(t.PortID, ''''), t.ExportDate, ? ',
                         'FROM `', tmp, '` t WHERE IFNULL(t.ContNo, '''') <> ''''');
    SET @SS_creator = IFNULL(CreatorID, '');
    PREPARE SS_stmt FROM @SS_sql;
    EXECUTE SS_stmt USING @SS_creator;
    DEALLOCATE PREPARE SS_stmt;
    SET @SS_sql = CONCAT('SELECT c.ContNo, c.ContType, c.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, c.PortID, ',
                         'IFNULL(p.PortName1, '''') AS PortName1, c.ExportDate, c.IsClosed, c.CreatorID, c.CreatedDate ',
                         'FROM SS_tblContList c LEFT JOIN CL_tblObjectList o ON o.ObjectID = c.ObjectID ',
                         'LEFT JOIN CL_tblPortList p ON p.PortID = c.PortID WHERE c.ContNo IN (SELECT t.ContNo FROM `', tmp, '` t) ORDER BY c.ContNo');
    PREPARE SS_stmt FROM @SS_sql;
    EXECUTE SS_stmt;
    DEALLOCATE PREPARE SS_stmt;
END //

DELIMITER ;

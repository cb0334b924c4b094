-- Inheriting material norms (MM_tblNorm, MM_tblNormM) from a data set (CS_frmNorm): Get lists the data set's norms this database
-- lacks; Calc gathers the norms ticked under SessionID (with IsFullTree, also the norms of their materials that are products, down
-- the tree) into z<OutputName>_CS_tmpNorm and returns the items they use that this database lacks, staged under SessionID for
-- CS_spItemList_Save; Save copies the gathered norms once no item is missing.

DELIMITER //

CREATE PROCEDURE CS_spNorm_Get(IN DataID VARCHAR(10), IN FItemID VARCHAR(50))
BEGIN
    DECLARE db VARCHAR(64) DEFAULT CS_fnDataBase(DataID);
    SET @CS_sql = CONCAT('SELECT n.MRowID, n.FItemID, IFNULL(i.ItemName1, '''') AS ItemName1, n.FColorID, n.FSizeID, n.VerID, n.VerDate1, ',
        'n.ScrapPer1, n.Memo1, n.Remark, (SELECT COUNT(*) FROM `', db, '`.MM_tblNormM m WHERE m.MRowID = n.MRowID) AS iLine ',
        'FROM `', db, '`.MM_tblNorm n LEFT JOIN `', db, '`.CL_tblItemList i ON i.ItemID = n.FItemID ',
        'WHERE NOT EXISTS (SELECT 1 FROM MM_tblNorm t WHERE t.MRowID = n.MRowID) AND (? = '''' OR n.FItemID = ?) ',
        'ORDER BY n.FItemID, n.FColorID, n.FSizeID, n.VerID');
    SET @CS_p = IFNULL(FItemID, '');
    PREPARE CS_stmt FROM @CS_sql; EXECUTE CS_stmt USING @CS_p, @CS_p; DEALLOCATE PREPARE CS_stmt;
END //

CREATE PROCEDURE CS_spNorm_Calc(IN SessionID VARCHAR(20), IN DataID VARCHAR(10), IN IsFullTree BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE db VARCHAR(64) DEFAULT CS_fnDataBase(DataID);
    DECLARE tbl VARCHAR(200) DEFAULT CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_CS_tmpNorm`');
    DECLARE n INT DEFAULT 1;
    SET @CS_sql = CONCAT('DROP TABLE IF EXISTS ', tbl); CALL CS_spExec(NULL);
    SET @CS_sql = CONCAT('CREATE TABLE ', tbl, ' (MRowID VARCHAR(20) NOT NULL PRIMARY KEY)'); CALL CS_spExec(NULL);
    SET @CS_sql = CONCAT('INSERT IGNORE INTO ', tbl, ' SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = ? AND l.MRowID <> ''''');
    CALL CS_spExec(SessionID);
    WHILE IFNULL(IsFullTree, 0) AND n > 0 DO
        SET @CS_sql = CONCAT('INSERT IGNORE INTO ', tbl, ' SELECT c.MRowID FROM `', db, '`.MM_tblNorm c WHERE c.FItemID IN (SELECT m.MItemID FROM `',
            db, '`.MM_tblNormM m JOIN ', tbl, ' z ON z.MRowID = m.MRowID) AND NOT EXISTS (SELECT 1 FROM MM_tblNorm t WHERE t.MRowID = c.MRowID)');
        PREPARE CS_stmt FROM @CS_sql; EXECUTE CS_stmt;
        SET n = ROW_COUNT();
        DEALLOCATE PREPARE CS_stmt;
    END WHILE;
    DELETE l FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID AND l.MRowID = '';
    SET @CS_sql = CONCAT('CREATE TEMPORARY TABLE CS_tmpItem AS SELECT i.ItemID, i.ItemName1, i.ItemName2, i.ItemGrpID, i.UMID, i.iItem, i.IsLocked ',
        'FROM `', db, '`.CL_tblItemList i WHERE NOT EXISTS (SELECT 1 FROM CL_tblItemList t WHERE t.ItemID = i.ItemID) AND (',
        'i.ItemID IN (SELECT n.FItemID FROM `', db, '`.MM_tblNorm n JOIN ', tbl, ' z ON z.MRowID = n.MRowID) OR ',
        'i.ItemID IN (SELECT m.MItemID FROM `', db, '`.MM_tblNormM m JOIN ', tbl, ' z ON z.MRowID = m.MRowID))');
    DROP TEMPORARY TABLE IF EXISTS CS_tmpItem;
    CALL CS_spExec(NULL);
    INSERT INTO CZ_tblSelectedList (SessionID, MenuID, MRowID, EntryID) SELECT SessionID, 'CSI', '', t.ItemID FROM CS_tmpItem t;
    SELECT t.ItemID, t.ItemName1, t.ItemName2, t.ItemGrpID, t.UMID, t.iItem, t.IsLocked FROM CS_tmpItem t ORDER BY t.ItemID;
    DROP TEMPORARY TABLE CS_tmpItem;
END //

CREATE PROCEDURE CS_spNorm_Save(IN SessionID VARCHAR(20), IN DataID VARCHAR(10), IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE cond VARCHAR(300) DEFAULT CONCAT('s.MRowID IN (SELECT z.MRowID FROM `z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_CS_tmpNorm` z)');
    CALL CS_spDataCopy(DataID, 'MM_tblNorm', cond, NULL);
    CALL CS_spDataCopy(DataID, 'MM_tblNormM', cond, NULL);
END //

DELIMITER ;

-- Changes the object (iObject 1: ObjectID) or the debt object (2: DebtObjID) of a saved document from ObjectID1 to ObjectID2
-- (AP_frmReObject); the document's table is TransID's in AP_tblEntryMap.

DELIMITER //

CREATE PROCEDURE AP_spReObject(IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN ObjectID1 VARCHAR(50), IN ObjectID2 VARCHAR(50),
    IN iObject TINYINT, IN UserID VARCHAR(20))
BEGIN
    DECLARE t VARCHAR(64);
    SELECT m.TblName INTO t FROM AP_tblEntryMap m WHERE m.TransID = TransID;
    IF t IS NULL THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Nghiệp vụ không có bảng chứng từ.';
    END IF;
    SET @AP_id = MRowID, @AP_o1 = IFNULL(ObjectID1, ''), @AP_o2 = ObjectID2;
    SET @AP_sql = CONCAT('UPDATE `', t, '` e SET e.`', IF(iObject = 2, 'DebtObjID', 'ObjectID'), '` = ? WHERE e.MRowID = ? AND e.`',
                         IF(iObject = 2, 'DebtObjID', 'ObjectID'), '` = ?');
    PREPARE AP_stmt FROM @AP_sql;
    EXECUTE AP_stmt USING @AP_o2, @AP_id, @AP_o1;
    DEALLOCATE PREPARE AP_stmt;
END //

DELIMITER ;

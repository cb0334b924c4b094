-- The next document number (AD_clsTransCode.GetNextID): FixedID with a LenNo-digit number behind it (IsFront: in front of it),
-- one past the highest such number among the documents of TransID. With no TblName the table and number column are
-- TransID's in AP_tblEntryMap (AP_Entry.sql).

DELIMITER //

CREATE PROCEDURE AD_spTransCode_Get(IN TblName VARCHAR(64), IN EntryName VARCHAR(64), IN TransID VARCHAR(10), IN FixedID VARCHAR(50),
    IN LenNo TINYINT, IN IsFront BOOLEAN, OUT NextID VARCHAR(100))
BEGIN
    DECLARE t VARCHAR(64) DEFAULT NULLIF(TblName, '');
    DECLARE k VARCHAR(64) DEFAULT NULLIF(EntryName, '');
    DECLARE n INT DEFAULT 4;
    SET n = IFNULL(LenNo, 4), @AP_n = 0, @AP_f = IFNULL(FixedID, '');
    IF t IS NULL THEN
        SELECT m.TblName, m.IDName INTO t, k FROM AP_tblEntryMap m WHERE m.TransID = TransID;
    END IF;
    IF t IS NOT NULL THEN
        IF IsFront THEN
            SET @AP_sql = CONCAT('SELECT IFNULL(MAX(CAST(LEFT(e.`', k, '`, ', n, ') AS UNSIGNED)), 0) INTO @AP_n FROM `', t, '` e ',
                                 'WHERE CHAR_LENGTH(e.`', k, '`) = CHAR_LENGTH(?) + ', n, ' AND RIGHT(e.`', k, '`, CHAR_LENGTH(?)) = ? ',
                                 'AND LEFT(e.`', k, '`, ', n, ') REGEXP ''^[0-9]+$''');
        ELSE
            SET @AP_sql = CONCAT('SELECT IFNULL(MAX(CAST(RIGHT(e.`', k, '`, ', n, ') AS UNSIGNED)), 0) INTO @AP_n FROM `', t, '` e ',
                                 'WHERE CHAR_LENGTH(e.`', k, '`) = CHAR_LENGTH(?) + ', n, ' AND LEFT(e.`', k, '`, CHAR_LENGTH(?)) = ? ',
                                 'AND RIGHT(e.`', k, '`, ', n, ') REGEXP ''^[0-9]+$''');
        END IF;
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_f, @AP_f, @AP_f; DEALLOCATE PREPARE AP_stmt;
    END IF;
    SET @AP_n = CAST(CAST(@AP_n AS UNSIGNED) + 1 AS CHAR);
    SET NextID = IF(IsFront, CONCAT(LPAD(@AP_n, n, '0'), @AP_f), CONCAT(@AP_f, LPAD(@AP_n, n, '0')));
END //

DELIMITER ;

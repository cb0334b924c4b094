-- The header of the document an action bar edits (JS_EntryInfo): found by MRowID in TransID's table of AP_tblEntryMap (its date
-- under DateName; a table without BranchID, MN's, answers none), else in the tables of the TransID's module that carry MRowID,
-- BranchID, DocumentDate and CreatorID.
-- Inherited: 0 untaken, 1 taken in part, 2 taken whole, by the map's ProgrFn (percent); with none, 1 where a later document
-- keeps a link to it (a PI's invoice).

DELIMITER //

CREATE PROCEDURE AP_spActionBarGet(IN TransID VARCHAR(20), IN MRowID VARCHAR(50), IN LoginID VARCHAR(20))
BEGIN
    DECLARE done INT DEFAULT 0;
    DECLARE tName VARCHAR(64);
    DECLARE tCols TEXT;
    DECLARE mTbl VARCHAR(64) DEFAULT NULL;
    DECLARE mDate VARCHAR(64) DEFAULT 'DocumentDate';
    DECLARE mFn VARCHAR(64) DEFAULT '';
    DECLARE cur CURSOR FOR
        SELECT c.TABLE_NAME, GROUP_CONCAT(c.COLUMN_NAME)
          FROM information_schema.COLUMNS c JOIN information_schema.TABLES t ON t.TABLE_SCHEMA = c.TABLE_SCHEMA AND t.TABLE_NAME = c.TABLE_NAME
         WHERE c.TABLE_SCHEMA = DATABASE() AND t.TABLE_TYPE = 'BASE TABLE'
           AND IF(mTbl IS NULL, c.TABLE_NAME LIKE CONCAT(LEFT(IFNULL(TransID, ''), 2), '\_tbl%'), c.TABLE_NAME = mTbl)
           AND c.COLUMN_NAME IN ('MRowID', 'BranchID', mDate, 'CreatorID', 'iApp', 'iClosed', 'Inherited')
         GROUP BY c.TABLE_NAME
        HAVING SUM(c.COLUMN_NAME IN ('MRowID', mDate, 'CreatorID')) = 3 AND (mTbl IS NOT NULL OR SUM(c.COLUMN_NAME = 'BranchID') = 1)
         ORDER BY c.TABLE_NAME;
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET done = 1;
    SELECT m.TblName, m.DateName, m.ProgrFn INTO mTbl, mDate, mFn FROM AP_tblEntryMap m WHERE m.TransID = TransID;
    SET done = 0;
    DROP TEMPORARY TABLE IF EXISTS AP_tmpActionBar;
    CREATE TEMPORARY TABLE AP_tmpActionBar (BranchID VARCHAR(10), DocumentDate DATETIME, CreatorID VARCHAR(20),
        iApp TINYINT, iClosed TINYINT, Inherited TINYINT);
    SET @AP_MRowID = MRowID;
    OPEN cur;
    find: LOOP
        FETCH cur INTO tName, tCols;
        IF done = 1 THEN LEAVE find; END IF;
        SET @AP_sql = CONCAT('INSERT INTO AP_tmpActionBar SELECT ', IF(FIND_IN_SET('BranchID', tCols) > 0, 'd.BranchID', 'NULL'), ', d.`', mDate, '`, d.CreatorID, ',
            IF(FIND_IN_SET('iApp', tCols) > 0, 'd.iApp', '1'), ', ', IF(FIND_IN_SET('iClosed', tCols) > 0, 'd.iClosed', '0'), ', ',
            IF(FIND_IN_SET('Inherited', tCols) > 0, 'd.Inherited', '0'), ' FROM `', tName, '` d WHERE d.MRowID = ? LIMIT 1');
        PREPARE AP_stmt FROM @AP_sql;
        EXECUTE AP_stmt USING @AP_MRowID;
        DEALLOCATE PREPARE AP_stmt;
        IF EXISTS (SELECT 1 FROM AP_tmpActionBar) THEN LEAVE find; END IF;
    END LOOP;
    CLOSE cur;
    IF IFNULL(mFn, '') <> '' THEN
        SET @AP_sql = CONCAT('SELECT IFNULL(`', mFn, '`(?), 0) INTO @AP_p');
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_MRowID; DEALLOCATE PREPARE AP_stmt;
        UPDATE AP_tmpActionBar a SET a.Inherited = CASE WHEN @AP_p <= 0 THEN 0 WHEN @AP_p < 100 THEN 1 ELSE 2 END;
    ELSEIF EXISTS (SELECT 1 FROM PM_tblReceive r WHERE r.MRowID = MRowID AND r.PVMRowID <> '') THEN
        UPDATE AP_tmpActionBar a SET a.Inherited = GREATEST(a.Inherited, 1);
    END IF;
    SELECT a.BranchID, a.DocumentDate, a.CreatorID,
           (a.CreatorID = LoginID OR EXISTS (SELECT 1 FROM AD_tblUserList u WHERE u.UserID = LoginID AND u.IsAdmin = 1)
            OR EXISTS (SELECT 1 FROM AD_tblUserMng m WHERE m.MngerID = LoginID AND m.UserID = a.CreatorID)) AS IsMnger,
           a.iApp, a.iClosed, a.Inherited
      FROM AP_tmpActionBar a;
    DROP TEMPORARY TABLE AP_tmpActionBar;
END //

DELIMITER ;

-- Moving a data set's data into this database (CS_frmTransferFlow and the screens it opens). CS_tblTransferList names, by step, the
-- tables each step copies: CL/HL the ERP/HRM catalogs (by MenuID, new codes only), AT the journal entries, OT the documents before
-- the journal, HR the employees, HT the pay and timekeeping data of a period. Cond picks the data set's rows s for the step's one
-- value (?); `@src` in it stands for the data set's database. A master table's rows already here refuse the move.

CREATE TABLE CS_tblTransferList (
    StepID    VARCHAR(10)  NOT NULL,
    MenuID    VARCHAR(10)  NOT NULL DEFAULT '',
    TableName VARCHAR(64)  NOT NULL,
    Cond      VARCHAR(500) NOT NULL DEFAULT '1 = 1',
    DateName  VARCHAR(64)  NOT NULL DEFAULT '',
    IsMaster  BOOLEAN      NOT NULL DEFAULT 0,
    iOrder    INT          NOT NULL DEFAULT 0,
    PRIMARY KEY (StepID, TableName)
);

-- Step 1 opens the control lock (IsDisable) for the move, the last step closes it.
CREATE TABLE CS_tblTransferLock (
    LockID     TINYINT  NOT NULL PRIMARY KEY,
    IsDisable  BOOLEAN  NOT NULL DEFAULT 0,
    LockedDate DATETIME NULL
);

DELIMITER //

-- Copies the tables of step StepID ('' any step) and MenuID ('' all) for value Para, in iOrder.
CREATE PROCEDURE CS_spTransferCopy(IN DataID VARCHAR(10), IN StepID VARCHAR(10), IN MenuID VARCHAR(10), IN Para VARCHAR(50))
BEGIN
    DECLARE db VARCHAR(64) DEFAULT CS_fnDataBase(DataID);
    DECLARE tName VARCHAR(64);
    DECLARE tCond VARCHAR(500);
    DECLARE tMaster, done BOOLEAN DEFAULT 0;
    DECLARE cur CURSOR FOR
        SELECT l.TableName, REPLACE(l.Cond, '@src', db), l.IsMaster FROM CS_tblTransferList l
         WHERE (StepID = '' OR l.StepID = StepID) AND (IFNULL(MenuID, '') = '' OR l.MenuID = MenuID) ORDER BY l.IsMaster DESC, l.iOrder;
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET done = 1;
    IF NOT EXISTS (SELECT 1 FROM CS_tblTransferList l WHERE (StepID = '' OR l.StepID = StepID) AND (IFNULL(MenuID, '') = '' OR l.MenuID = MenuID)) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'CS: nothing to move for this step.';
    END IF;
    OPEN cur;
    copying: LOOP
        FETCH cur INTO tName, tCond, tMaster;
        IF done THEN LEAVE copying; END IF;
        IF tMaster THEN
            SET @CS_sql = CONCAT('SELECT COUNT(*) INTO @CS_n FROM `', tName, '` s WHERE ', tCond);
            CALL CS_spExec(Para);
            IF @CS_n > 0 THEN SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Dữ liệu đã được chuyển.'; END IF;
        END IF;
        CALL CS_spDataCopy(DataID, tName, tCond, Para);
    END LOOP;
    CLOSE cur;
END //

-- The catalogs (menus) a step moves.
CREATE PROCEDURE CS_spTransferCL_List(IN StepID VARCHAR(10))
BEGIN
    SELECT l.MenuID, IFNULL(MAX(m.MenuName1), '') AS MenuName, GROUP_CONCAT(l.TableName ORDER BY l.iOrder SEPARATOR ', ') AS TableName,
           CAST('' AS CHAR(250)) AS ResultText, 0 AS IsError
      FROM CS_tblTransferList l LEFT JOIN AD_tblMenuList m ON m.MenuID = l.MenuID
     WHERE l.StepID = StepID
     GROUP BY l.MenuID ORDER BY MIN(l.iOrder);
END //

CREATE PROCEDURE CS_spTransferCL_Run(IN DataID VARCHAR(10), IN MenuID VARCHAR(10))
BEGIN
    IF IFNULL(MenuID, '') = '' THEN SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'CS: no catalog.'; END IF;
    CALL CS_spTransferCopy(DataID, '', MenuID, NULL);
END //

CREATE PROCEDURE CS_spTransferHT_List()
BEGIN
    CALL CS_spTransferCL_List('HT');
END //

CREATE PROCEDURE CS_spTransferHT_Run(IN DataID VARCHAR(10), IN PeriodID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    IF IFNULL(MenuID, '') = '' THEN SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'CS: no data kind.'; END IF;
    CALL CS_spTransferCopy(DataID, 'HT', MenuID, PeriodID);
END //

-- The data set's journal entries of the period, up to layer iData, not here yet; unless the data set keeps only the journal
-- (IsOnlyAT), only those no other part's document made (SysID '').
CREATE PROCEDURE CS_spTransferAT_Get(IN DataID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN iData TINYINT, IN IsOnlyAT BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    SET @CS_sql = CONCAT('SELECT s.TransID, s.MRowID, s.DocumentID, s.DocumentDate, s.Memo1, s.ObjectID, s.BranchID, s.iData, s.SysID, ',
        'CAST('''' AS CHAR(250)) AS ResultText, 0 AS IsError FROM `', CS_fnDataBase(DataID), '`.GA_tblEntry s ',
        'WHERE s.DocumentDate BETWEEN ? AND ? AND s.iData <= ? AND (? OR s.SysID = '''') ',
        'AND NOT EXISTS (SELECT 1 FROM GA_tblEntry t WHERE t.MRowID = s.MRowID) ORDER BY s.DocumentDate, s.TransID, s.MRowID');
    SET @CS_d1 = Date1, @CS_d2 = Date2, @CS_i = IFNULL(iData, 2), @CS_o = IFNULL(IsOnlyAT, 0);
    PREPARE CS_stmt FROM @CS_sql; EXECUTE CS_stmt USING @CS_d1, @CS_d2, @CS_i, @CS_o; DEALLOCATE PREPARE CS_stmt;
END //

CREATE PROCEDURE CS_spTransferAT_Run(IN DataID VARCHAR(10), IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN IsOnlyAT BOOLEAN)
BEGIN
    CALL CS_spTransferCopy(DataID, 'AT', '', MRowID);
END //

-- The data set's documents before the journal (the masters of step OT) not here yet.
CREATE PROCEDURE CS_spTransferOT_Get(IN DataID VARCHAR(10), IN OutputName VARCHAR(100))
BEGIN
    DECLARE db VARCHAR(64) DEFAULT CS_fnDataBase(DataID);
    SET SESSION group_concat_max_len = 65535;
    SELECT GROUP_CONCAT(CONCAT('SELECT s.TransID, s.MRowID, s.`', l.DateName, '` AS DocumentDate, s.Memo1, s.BranchID, ''', l.TableName,
               ''' AS TableName, CAST('''' AS CHAR(250)) AS ResultText, 0 AS IsError FROM `', db, '`.`', l.TableName, '` s WHERE NOT EXISTS (SELECT 1 FROM `',
               l.TableName, '` t WHERE t.MRowID = s.MRowID)') ORDER BY l.iOrder SEPARATOR ' UNION ALL ')
      INTO @CS_sql FROM CS_tblTransferList l WHERE l.StepID = 'OT' AND l.IsMaster = 1;
    SET @CS_sql = CONCAT('SELECT u.* FROM (', @CS_sql, ') u ORDER BY u.DocumentDate, u.TransID, u.MRowID');
    CALL CS_spExec(NULL);
END //

CREATE PROCEDURE CS_spTransferOT_Run(IN DataID VARCHAR(10), IN TransID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    CALL CS_spTransferCopy(DataID, 'OT', '', MRowID);
END //

-- The data set's employees not here yet.
CREATE PROCEDURE CS_spTransferHR_Get(IN DataID VARCHAR(10), IN OutputName VARCHAR(100))
BEGIN
    CALL CS_spDataGet(DataID, 'HR_tblEmpList', 'NOT EXISTS (SELECT 1 FROM HR_tblEmpList t WHERE t.EmpRowID = s.EmpRowID) ORDER BY s.EmpID', NULL);
END //

CREATE PROCEDURE CS_spTransferHR_Run(IN DataID VARCHAR(10), IN EmpRowID VARCHAR(20))
BEGIN
    CALL CS_spTransferCopy(DataID, 'HR', '', EmpRowID);
END //

CREATE PROCEDURE CS_spTransferSYS_Lock(IN IsDisable BOOLEAN)
BEGIN
    REPLACE INTO CS_tblTransferLock (LockID, IsDisable, LockedDate) VALUES (1, IFNULL(IsDisable, 0), NOW());
END //

-- Step 5: the journal entries of the period on layer iData go to layer 1.
CREATE PROCEDURE CS_spTransferSYS_Data(IN Date1 DATE, IN Date2 DATE, IN iData TINYINT)
BEGIN
    UPDATE GA_tblEntry e SET e.iData = 1 WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND e.iData = iData;
END //

-- Deletes the moved data of a period so it can be moved again: AT the journal entries, OT the documents (by their date), HR the pay
-- and timekeeping data (step HT) of the periods inside Date1..Date2; each with all its step's lines.
CREATE PROCEDURE CS_spTransferSYS_Del(IN KindID VARCHAR(10), IN Date1 DATE, IN Date2 DATE)
BEGIN
    DECLARE step VARCHAR(10) DEFAULT IF(KindID = 'HR', 'HT', KindID);
    SET SESSION group_concat_max_len = 65535;
    SELECT GROUP_CONCAT(CONCAT('SELECT s.MRowID FROM `', l.TableName, '` s WHERE ',
               IF(l.DateName = 'PeriodID', 's.PeriodID IN (SELECT p.PeriodID FROM AD_tblPeriodList p WHERE p.Date1 >= @CS_d1 AND p.Date2 <= @CS_d2)',
                  CONCAT('s.`', l.DateName, '` BETWEEN @CS_d1 AND @CS_d2'))) SEPARATOR ' UNION ')
      INTO @CS_sql FROM CS_tblTransferList l WHERE l.StepID = step AND l.IsMaster = 1 AND l.DateName <> '';
    IF @CS_sql IS NULL THEN SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'CS: nothing to delete for this kind.'; END IF;
    SET @CS_d1 = Date1, @CS_d2 = Date2;
    DROP TEMPORARY TABLE IF EXISTS CS_tmpDel;
    SET @CS_sql = CONCAT('CREATE TEMPORARY TABLE CS_tmpDel AS ', @CS_sql);
    CALL CS_spExec(NULL);
    SELECT GROUP_CONCAT(CONCAT('DELETE s FROM `', l.TableName, '` s WHERE s.MRowID IN (SELECT d.MRowID FROM CS_tmpDel d)') SEPARATOR ';')
      INTO @CS_all FROM CS_tblTransferList l WHERE l.StepID = step;
    WHILE @CS_all <> '' DO
        SET @CS_sql = SUBSTRING_INDEX(@CS_all, ';', 1);
        SET @CS_all = IF(LOCATE(';', @CS_all) > 0, SUBSTRING(@CS_all, LOCATE(';', @CS_all) + 1), '');
        CALL CS_spExec(NULL);
    END WHILE;
    DROP TEMPORARY TABLE CS_tmpDel;
END //

DELIMITER ;

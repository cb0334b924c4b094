-- Excel imports of HR (AP_ImportExcel writes each sheet as the table z<OutputName>_<sheet name>): the employees (sheet HR_tmpEmpList),
-- the rows of their tabs (HR_tmpEmp<Tab>, one column EmpID naming the employee), the allowances (HR_tmpAllowance) and the meals
-- (HR_tmpFoodsList). Each takes the sheet's columns that the table has, under the table's own names.

DELIMITER //

-- Adds the sheet's rows to Tbl: the columns that both hold (but Key, EmpRowID, CreatorID, CreatedDate); where Tbl has EmpRowID the
-- sheet's EmpID names the employee (rows of unknown employees are left out); Key is a new id (IsNewKey) or the sheet's own, rows whose
-- own key Tbl holds already being left out. Empty cells of date columns are NULL.
CREATE PROCEDURE HR_spImport(IN OutputName VARCHAR(100), IN Sheet VARCHAR(64), IN Tbl VARCHAR(64), IN KeyName VARCHAR(64), IN IsNewKey BOOLEAN,
    IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vSrc VARCHAR(200) DEFAULT CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_', Sheet), '`', '``'), '`');
    DECLARE vCols TEXT; DECLARE vVals TEXT; DECLARE vEmp BOOLEAN;
    SELECT GROUP_CONCAT(CONCAT('`', t.COLUMN_NAME, '`') ORDER BY t.ORDINAL_POSITION),
           GROUP_CONCAT(IF(t.DATA_TYPE IN ('date', 'datetime'), CONCAT('NULLIF(s.`', t.COLUMN_NAME, '`, '''')'), CONCAT('s.`', t.COLUMN_NAME, '`'))
                        ORDER BY t.ORDINAL_POSITION)
      INTO vCols, vVals
      FROM information_schema.COLUMNS t
      JOIN information_schema.COLUMNS s ON s.TABLE_SCHEMA = t.TABLE_SCHEMA AND s.TABLE_NAME = CONCAT('z', IFNULL(OutputName, ''), '_', Sheet)
                                       AND s.COLUMN_NAME = t.COLUMN_NAME
     WHERE t.TABLE_SCHEMA = DATABASE() AND t.TABLE_NAME = Tbl AND t.COLUMN_NAME NOT IN (KeyName, 'EmpRowID', 'CreatorID', 'CreatedDate');
    SET vEmp = EXISTS (SELECT 1 FROM information_schema.COLUMNS t WHERE t.TABLE_SCHEMA = DATABASE() AND t.TABLE_NAME = Tbl AND t.COLUMN_NAME = 'EmpRowID')
               AND KeyName <> 'EmpRowID';
    SET @HR_sql = CONCAT('INSERT INTO ', Tbl, ' (`', KeyName, '`, ', IF(vEmp, 'EmpRowID, ', ''), IFNULL(CONCAT(vCols, ', '), ''), 'CreatorID) SELECT ',
                         IF(IsNewKey, 'LEFT(REPLACE(UUID(), ''-'', ''''), 20)', CONCAT('s.`', KeyName, '`')), ', ', IF(vEmp, 'e.EmpRowID, ', ''),
                         IFNULL(CONCAT(vVals, ', '), ''), '? FROM ', vSrc, ' s',
                         IF(vEmp, ' JOIN HR_tblEmpList e ON e.EmpID = s.EmpID', ''),
                         IF(IsNewKey, '', CONCAT(' WHERE s.`', KeyName, '` <> '''' AND NOT EXISTS (SELECT 1 FROM ', Tbl, ' x WHERE x.`', KeyName,
                                                 '` = s.`', KeyName, '`)')));
    SET @HR_creator = IFNULL(CreatorID, '');
    PREPARE HR_stmt FROM @HR_sql; EXECUTE HR_stmt USING @HR_creator; DEALLOCATE PREPARE HR_stmt;
END //

-- New employees of the sheet (EmpID not yet listed), then the employees of the sheet as HRE lists them.
CREATE PROCEDURE HR_spEmpList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vSrc VARCHAR(200) DEFAULT CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_HR_tmpEmpList'), '`', '``'), '`');
    SET @HR_sql = CONCAT('DELETE s FROM ', vSrc, ' s WHERE IFNULL(s.EmpID, '''') = '''' OR EXISTS (SELECT 1 FROM HR_tblEmpList x WHERE x.EmpID = s.EmpID)');
    PREPARE HR_stmt FROM @HR_sql; EXECUTE HR_stmt; DEALLOCATE PREPARE HR_stmt;
    CALL HR_spImport(OutputName, 'HR_tmpEmpList', 'HR_tblEmpList', 'EmpRowID', 1, CreatorID);
    CALL HR_spEmpList_Find(CreatorID, 'HRE', 1, CONCAT('WHERE E.EmpID IN (SELECT s.EmpID FROM ', vSrc, ' s)'));
END //

CREATE PROCEDURE HR_spEmpJob_Imp(IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spImport(OutputName, 'HR_tmpEmpJob', 'HR_tblEmpJob', 'RowID', 1, UserID);
END //

CREATE PROCEDURE HR_spEmpContract_Imp(IN OutputName VARCHAR(100), IN CreatorID VARCHAR(20), IN UserID VARCHAR(20))
BEGIN
    CALL HR_spImport(OutputName, 'HR_tmpEmpContract', 'HR_tblEmpContract', 'RowID', 1, IFNULL(CreatorID, UserID));
END //

CREATE PROCEDURE HR_spEmpSalary_Imp(IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spImport(OutputName, 'HR_tmpEmpSalary', 'HR_tblEmpSalary', 'RowID', 1, UserID);
END //

CREATE PROCEDURE HR_spEmpMode_Imp(IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spImport(OutputName, 'HR_tmpEmpMode', 'HR_tblEmpMode', 'RowID', 1, UserID);
END //

CREATE PROCEDURE HR_spEmpPunish_Imp(IN OutputName VARCHAR(100), IN CreatorID VARCHAR(20))
BEGIN
    CALL HR_spImport(OutputName, 'HR_tmpEmpPunish', 'HR_tblEmpPunish', 'RowID', 1, CreatorID);
END //

CREATE PROCEDURE HR_spEmpAddr_Imp(IN OutputName VARCHAR(100), IN CreatorID VARCHAR(20))
BEGIN
    CALL HR_spImport(OutputName, 'HR_tmpEmpAddr', 'HR_tblEmpAddr', 'RowID', 1, CreatorID);
END //

CREATE PROCEDURE HR_spEmpBank_Imp(IN OutputName VARCHAR(100), IN CreatorID VARCHAR(20))
BEGIN
    CALL HR_spImport(OutputName, 'HR_tmpEmpBank', 'HR_tblEmpBank', 'RowID', 1, CreatorID);
END //

CREATE PROCEDURE HR_spEmpFamily_Imp(IN OutputName VARCHAR(100), IN CreatorID VARCHAR(20))
BEGIN
    CALL HR_spImport(OutputName, 'HR_tmpEmpFamily', 'HR_tblEmpFamily', 'RowID', 1, CreatorID);
END //

CREATE PROCEDURE HR_spEmpQuit_Imp(IN OutputName VARCHAR(100), IN CreatorID VARCHAR(20))
BEGIN
    CALL HR_spImport(OutputName, 'HR_tmpEmpQuit', 'HR_tblEmpQuit', 'RowID', 1, CreatorID);
END //

-- The sheet's allowances (EmpID, AllowanceID, AllowanceAmt, ...) go to each employee's last salary record.
CREATE PROCEDURE HR_spEmpSalaryA_Imp(IN OutputName VARCHAR(100), IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vSrc VARCHAR(200) DEFAULT CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_HR_tmpEmpSalaryA'), '`', '``'), '`');
    SET @HR_sql = CONCAT('INSERT INTO HR_tblEmpSalaryA (RowID, RefRowID, AllowanceID, AllowanceAmt, CreatorID) ',
        'SELECT LEFT(REPLACE(UUID(), ''-'', ''''), 20), (SELECT r.RowID FROM HR_tblEmpSalary r WHERE r.EmpRowID = e.EmpRowID ORDER BY r.Date1 DESC LIMIT 1), ',
        's.AllowanceID, s.AllowanceAmt, ? FROM ', vSrc, ' s JOIN HR_tblEmpList e ON e.EmpID = s.EmpID ',
        'WHERE EXISTS (SELECT 1 FROM HR_tblEmpSalary r WHERE r.EmpRowID = e.EmpRowID)');
    SET @HR_creator = IFNULL(CreatorID, '');
    PREPARE HR_stmt FROM @HR_sql; EXECUTE HR_stmt USING @HR_creator; DEALLOCATE PREPARE HR_stmt;
END //

-- New allowance kinds of the sheet, then the list as HRA shows it.
CREATE PROCEDURE HR_spAllowance_Imp(IN OutputName VARCHAR(100), IN CreatorID VARCHAR(20))
BEGIN
    CALL HR_spImport(OutputName, 'HR_tmpAllowance', 'HR_tblAllowance', 'AllowanceID', 0, CreatorID);
    CALL HR_spAllowance_Find(CreatorID, 'HRA', '');
END //

CREATE PROCEDURE HR_spFoodsList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HR_spImport(OutputName, 'HR_tmpFoodsList', 'HR_tblFoodsList', 'FoodsID', 0, CreatorID);
    CALL HR_spFoodsList_Find('');
END //

DELIMITER ;

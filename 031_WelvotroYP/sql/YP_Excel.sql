-- The Excel imports of the entry screens' grids. The sheet that AP_ImportExcel puts in z<OutputName>_<sheet> is read into the
-- temporary table YP_tmpSheet; its lines are put in the screen's table inside a transaction that is rolled back after the
-- screen's own load has read them, so the grid shows the lines as the load shows them and the screen's save keeps them.
-- Sheets (columns): YP_tmpDailyWork (MachineID, ItemID, StepID, QtyUM1IV, QtyUM2IV, Remark), YP_tmpDailyEmp (ProdLineID,
-- MachineID, EmpID, KindID, StepID, SalaHour), YP_tmpItemSheetDetail (ModelID, ProdLineID, MachineID, SOID, SeriesID, ItemID,
-- StepID, SalaUMID, SalaHour, SalaQty, SalaRate, PrevProdID, Remark), YP_tmpItemSheetEmp (EmpID, SalaHour, SalaRate),
-- YP_tmpWagePriceItem (ModelID, ProdLineID, MachineID, MacEmp, KindID, SeriesID, ItemID, StepID, UMID, ShiftAvg, PriceStd,
-- PriceRate, PriceOver, PriceDff), YP_tmpWagePriceEmp (DepartID, EmpID), YP_tmpWageRateDetail (ModelID, ProdLineID, MachineID,
-- KindID, MacEmp, EmpID, EmpRate).

DELIMITER //

CREATE PROCEDURE YP_spSheetGet(IN OutputName VARCHAR(100), IN Sheet VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpSheet;
    SET @YP_sql = CONCAT('CREATE TEMPORARY TABLE YP_tmpSheet AS SELECT * FROM `',
                         REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_', Sheet), '`', '``'), '`');
    PREPARE YP_stmt FROM @YP_sql;
    EXECUTE YP_stmt;
    DEALLOCATE PREPARE YP_stmt;
END //

-- A machine's sheet line takes the place of its line on the report's sub-shift.
CREATE PROCEDURE YP_spDailyWorkSheet(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spSheetGet(OutputName, 'YP_tmpDailyWork');
    START TRANSACTION;
    DELETE w FROM YP_tblDailyWork w
     WHERE w.MRowID = MRowID AND w.ShiftSub = ShiftSub AND w.MachineID IN (SELECT t.MachineID FROM YP_tmpSheet t);
    INSERT INTO YP_tblDailyWork (RowID, MRowID, ShiftSub, MachineID, ViewI3ID, StepID, QtyUM1IV, QtyUM2IV, Remark)
    SELECT REPLACE(UUID(), '-', ''), MRowID, ShiftSub, t.MachineID, IFNULL(t.ItemID, ''), IFNULL(t.StepID, ''), IFNULL(t.QtyUM1IV, 0),
           IFNULL(t.QtyUM2IV, 0), IFNULL(t.Remark, '')
      FROM YP_tmpSheet t WHERE YP_fnDailyMac(MRowID, t.MachineID, ModelID, ProdLineID, MachineID);
    CALL YP_spDailyWork_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub);
    ROLLBACK;
    DROP TEMPORARY TABLE YP_tmpSheet;
END //

CREATE PROCEDURE YP_spDailyWorkWeave_Excel(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spDailyWorkSheet(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, OutputName);
END //

CREATE PROCEDURE YP_spDailyWorkSplit_Excel(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spDailyWorkSheet(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, OutputName);
END //

-- The sheet's workers take the place of the sub-shift's workers.
CREATE PROCEDURE YP_spDailyWorkEmp_Imp(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spSheetGet(OutputName, 'YP_tmpDailyEmp');
    START TRANSACTION;
    DELETE e FROM YP_tblDailyEmp e WHERE e.MRowID = MRowID AND e.ShiftSub = ShiftSub;
    INSERT INTO YP_tblDailyEmp (RowID, MRowID, ShiftSub, ProdLineID, MachineID, EmpRowID, KindID, StepID, SalaHour)
    SELECT REPLACE(UUID(), '-', ''), MRowID, ShiftSub, IFNULL(t.ProdLineID, ''), IFNULL(t.MachineID, ''), h.EmpRowID, IFNULL(t.KindID, ''),
           IFNULL(t.StepID, ''), IFNULL(t.SalaHour, 0)
      FROM YP_tmpSheet t JOIN HR_tblEmpList h ON h.EmpID = t.EmpID;
    CALL YP_spDailyWorkEmp_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, 0);
    ROLLBACK;
    DROP TEMPORARY TABLE YP_tmpSheet;
END //

CREATE PROCEDURE YP_spItemSheetDetail_Excel(IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spSheetGet(OutputName, 'YP_tmpItemSheetDetail');
    START TRANSACTION;
    INSERT INTO YP_tblItemSheetDetail (RowID, MRowID, ModelID, ProdLineID, MachineID, SOID, SeriesID, ItemID, StepID, SalaUMID, SalaHour,
                                       SalaQty, SalaRate, PrevProdID, Remark)
    SELECT REPLACE(UUID(), '-', ''), '~Excel', IFNULL(t.ModelID, ''), IFNULL(t.ProdLineID, ''), IFNULL(t.MachineID, ''), IFNULL(t.SOID, ''),
           IFNULL(t.SeriesID, ''), IFNULL(t.ItemID, ''), IFNULL(t.StepID, ''), IFNULL(t.SalaUMID, ''), IFNULL(t.SalaHour, 0),
           IFNULL(t.SalaQty, 0), IFNULL(t.SalaRate, 0), IFNULL(t.PrevProdID, ''), IFNULL(t.Remark, '')
      FROM YP_tmpSheet t;
    CALL YP_spItemSheetDetail_Load('~Excel', 0);
    ROLLBACK;
    DROP TEMPORARY TABLE YP_tmpSheet;
END //

CREATE PROCEDURE YP_spItemSheetEmp_Excel(IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spSheetGet(OutputName, 'YP_tmpItemSheetEmp');
    START TRANSACTION;
    INSERT INTO YP_tblItemSheetEmp (RowID, MRowID, EmpRowID, SalaHour, SalaRate)
    SELECT REPLACE(UUID(), '-', ''), '~Excel', h.EmpRowID, IFNULL(t.SalaHour, 0), IFNULL(t.SalaRate, 0)
      FROM YP_tmpSheet t JOIN HR_tblEmpList h ON h.EmpID = t.EmpID;
    CALL YP_spItemSheetEmp_Load('~Excel', 0);
    ROLLBACK;
    DROP TEMPORARY TABLE YP_tmpSheet;
END //

CREATE PROCEDURE YP_spWagePriceItem_Excel(IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spSheetGet(OutputName, 'YP_tmpWagePriceItem');
    START TRANSACTION;
    INSERT INTO YP_tblWagePriceItem (RowID, MRowID, ModelID, ProdLineID, MachineID, MacEmp, KindID, SeriesID, ItemID, StepID, UMID,
                                     ShiftAvg, PriceStd, PriceRate, PriceOver, PriceDff)
    SELECT REPLACE(UUID(), '-', ''), '~Excel', IFNULL(t.ModelID, ''), IFNULL(t.ProdLineID, ''), IFNULL(t.MachineID, ''), IFNULL(t.MacEmp, 0),
           IFNULL(t.KindID, ''), IFNULL(t.SeriesID, ''), IFNULL(t.ItemID, ''), IFNULL(t.StepID, ''), IFNULL(t.UMID, ''),
           IFNULL(t.ShiftAvg, 0), IFNULL(t.PriceStd, 0), IFNULL(t.PriceRate, 0), IFNULL(t.PriceOver, 0), IFNULL(t.PriceDff, 0)
      FROM YP_tmpSheet t;
    CALL YP_spWagePriceItem_Load('~Excel', 0);
    ROLLBACK;
    DROP TEMPORARY TABLE YP_tmpSheet;
END //

CREATE PROCEDURE YP_spWagePriceEmp_Excel(IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spSheetGet(OutputName, 'YP_tmpWagePriceEmp');
    START TRANSACTION;
    INSERT INTO YP_tblWagePriceEmp (RowID, MRowID, DepartID, EmpRowID)
    SELECT REPLACE(UUID(), '-', ''), '~Excel', IFNULL(t.DepartID, ''), h.EmpRowID
      FROM YP_tmpSheet t JOIN HR_tblEmpList h ON h.EmpID = t.EmpID;
    CALL YP_spWagePriceEmp_Load('~Excel', 0);
    ROLLBACK;
    DROP TEMPORARY TABLE YP_tmpSheet;
END //

CREATE PROCEDURE YP_spWageRateDetail_Excel(IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spSheetGet(OutputName, 'YP_tmpWageRateDetail');
    START TRANSACTION;
    INSERT INTO YP_tblWageRateDetail (RowID, MRowID, ModelID, ProdLineID, MachineID, KindID, MacEmp, EmpRowID, EmpRate)
    SELECT REPLACE(UUID(), '-', ''), '~Excel', IFNULL(t.ModelID, ''), IFNULL(t.ProdLineID, ''), IFNULL(t.MachineID, ''), IFNULL(t.KindID, ''),
           IFNULL(t.MacEmp, 0), IFNULL(h.EmpRowID, ''), IFNULL(t.EmpRate, 0)
      FROM YP_tmpSheet t LEFT JOIN HR_tblEmpList h ON h.EmpID = t.EmpID;
    CALL YP_spWageRateDetail_Load('~Excel', 0);
    ROLLBACK;
    DROP TEMPORARY TABLE YP_tmpSheet;
END //

-- The capacity sheet (YP_tmpCapacity: CodeID, DepartID, Pattern, UMID1, UMID2, DailyQty1, DailyQty2, WorkDay, WorkEmp) in place of
-- the line's capacity, shown without being saved.
CREATE PROCEDURE YP_spCapacity_Excel(IN TransID VARCHAR(10), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spSheetGet(OutputName, 'YP_tmpCapacity');
    START TRANSACTION;
    DELETE c FROM YP_tblCapacity c WHERE c.TransID = TransID;
    INSERT INTO YP_tblCapacity (TransID, CodeID, DepartID, Pattern, UMID1, UMID2, DailyQty1, DailyQty2, WorkDay, WorkEmp)
    SELECT TransID, IFNULL(t.CodeID, ''), IFNULL(t.DepartID, ''), IFNULL(t.Pattern, ''), IFNULL(t.UMID1, ''), IFNULL(t.UMID2, ''),
           IFNULL(t.DailyQty1, 0), IFNULL(t.DailyQty2, 0), IFNULL(t.WorkDay, 0), IFNULL(t.WorkEmp, 0)
      FROM YP_tmpSheet t;
    CALL YP_spCapacity_Load(TransID);
    ROLLBACK;
    DROP TEMPORARY TABLE YP_tmpSheet;
END //

-- The whole sheets of the list screens (their ListExcel): each distinct header of the sheet becomes a new sheet of the table
-- with the lines under it. YP_tmpWageRate (TransID, DepartID, ApplyDate, Memo1, ModelID, ProdLineID, MachineID, KindID, MacEmp,
-- EmpID, EmpRate); YP_tmpWagePrice (TransID, ApplyDate, Memo1, ModelID, ProdLineID, MachineID, KindID, ItemID, StepID, UMID,
-- PriceStd); YP_tmpItemSheet (MenuID, DepartID, WorkDate, ShiftSub, Memo1, ModelID, MachineID, ItemID, StepID, SalaQty, SalaHour).
CREATE PROCEDURE YP_spWageRate_Excel(IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spSheetGet(OutputName, 'YP_tmpWageRate');
    ALTER TABLE YP_tmpSheet ADD MRowID VARCHAR(20) NULL;
    UPDATE YP_tmpSheet t SET t.MRowID = LEFT(CONCAT(DATE_FORMAT(NOW(), '%y%m%d%H%i'), MD5(CONCAT_WS('|', t.TransID, t.DepartID, t.ApplyDate, t.Memo1))), 20);
    INSERT INTO YP_tblWageRate (MRowID, TransID, DepartID, ApplyDate, Memo1)
    SELECT t.MRowID, MAX(t.TransID), MAX(IFNULL(t.DepartID, '')), MAX(t.ApplyDate), MAX(IFNULL(t.Memo1, '')) FROM YP_tmpSheet t GROUP BY t.MRowID;
    INSERT INTO YP_tblWageRateDetail (RowID, MRowID, ModelID, ProdLineID, MachineID, KindID, MacEmp, EmpRowID, EmpRate)
    SELECT REPLACE(UUID(), '-', ''), t.MRowID, IFNULL(t.ModelID, ''), IFNULL(t.ProdLineID, ''), IFNULL(t.MachineID, ''), IFNULL(t.KindID, ''),
           IFNULL(t.MacEmp, 0), IFNULL(h.EmpRowID, ''), IFNULL(t.EmpRate, 0)
      FROM YP_tmpSheet t LEFT JOIN HR_tblEmpList h ON h.EmpID = t.EmpID;
    DROP TEMPORARY TABLE YP_tmpSheet;
END //

CREATE PROCEDURE YP_spWagePrice_Excel(IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spSheetGet(OutputName, 'YP_tmpWagePrice');
    ALTER TABLE YP_tmpSheet ADD MRowID VARCHAR(20) NULL;
    UPDATE YP_tmpSheet t SET t.MRowID = LEFT(CONCAT(DATE_FORMAT(NOW(), '%y%m%d%H%i'), MD5(CONCAT_WS('|', t.TransID, t.ApplyDate, t.Memo1))), 20);
    INSERT INTO YP_tblWagePrice (MRowID, TransID, ApplyDate, Memo1)
    SELECT t.MRowID, MAX(t.TransID), MAX(t.ApplyDate), MAX(IFNULL(t.Memo1, '')) FROM YP_tmpSheet t GROUP BY t.MRowID;
    INSERT INTO YP_tblWagePriceItem (RowID, MRowID, ModelID, ProdLineID, MachineID, KindID, ItemID, StepID, UMID, PriceStd)
    SELECT REPLACE(UUID(), '-', ''), t.MRowID, IFNULL(t.ModelID, ''), IFNULL(t.ProdLineID, ''), IFNULL(t.MachineID, ''), IFNULL(t.KindID, ''),
           IFNULL(t.ItemID, ''), IFNULL(t.StepID, ''), IFNULL(t.UMID, ''), IFNULL(t.PriceStd, 0)
      FROM YP_tmpSheet t;
    DROP TEMPORARY TABLE YP_tmpSheet;
END //

CREATE PROCEDURE YP_spItemSheet_Excel(IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spSheetGet(OutputName, 'YP_tmpItemSheet');
    ALTER TABLE YP_tmpSheet ADD MRowID VARCHAR(20) NULL;
    UPDATE YP_tmpSheet t SET t.MRowID = LEFT(CONCAT(DATE_FORMAT(NOW(), '%y%m%d%H%i'), MD5(CONCAT_WS('|', t.MenuID, t.DepartID, t.WorkDate, t.ShiftSub, t.Memo1))), 20);
    INSERT INTO YP_tblItemSheet (MRowID, MenuID, DepartID, WorkDate, ShiftSub, Memo1)
    SELECT t.MRowID, MAX(t.MenuID), MAX(IFNULL(t.DepartID, '')), MAX(t.WorkDate), MAX(IFNULL(t.ShiftSub, '')), MAX(IFNULL(t.Memo1, ''))
      FROM YP_tmpSheet t GROUP BY t.MRowID;
    INSERT INTO YP_tblItemSheetDetail (RowID, MRowID, ModelID, MachineID, ItemID, StepID, SalaQty, SalaHour)
    SELECT REPLACE(UUID(), '-', ''), t.MRowID, IFNULL(t.ModelID, ''), IFNULL(t.MachineID, ''), IFNULL(t.ItemID, ''), IFNULL(t.StepID, ''),
           IFNULL(t.SalaQty, 0), IFNULL(t.SalaHour, 0)
      FROM YP_tmpSheet t;
    DROP TEMPORARY TABLE YP_tmpSheet;
END //

DELIMITER ;

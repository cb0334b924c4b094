-- YP's daily (31) and period (32) production reports of each line (TransID by the report's name: Yarn YPY, Weave YPW, Coated
-- YPC, Flexo YPF, Mbrane YPM, Split YPS, Ended YPE, Package YPP, Recycle YPR), from the daily reports' machine lines
-- (YP_tblDailyWork) and workers (YP_tblDailyEmp) of the days, shift and choice: z<OutputName>_YP_tmp31<Line> (the day's machine
-- lines; Weave: ...1 the lines, ...2 the workers; TransID '' every line), z<OutputName>_YP_tmp32<Line>1 (the period's lines) and ...2 (its workers).

DELIMITER //

-- The machine lines of TransID from Date1 to Date2 (ShiftCode '' or '%' every shift) of the codes picked under SessionID (of
-- the order lines of sales orders SOID) into YP_tmpOut: the quantity as the line's
-- screen records it (weaving: the end-of-shift quantity, QtyUM1SS, and the rolls weighed on the scale, QtyUM1EB), and iRowID, the
-- key that the line's workers share (weaving: the line's own, as the line keeps its weavers; else the report and sub-shift).
CREATE PROCEDURE YP_spRptWork(IN SessionID VARCHAR(50), IN TransID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50),
    IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10),
    IN ItemID VARCHAR(50), IN SOID VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS
    SELECT d.WorkDate, d.ShiftCode, w.ShiftSub, d.DepartID, IFNULL(o.ObjectName1, '') AS DepartName, d.MacCateID, w.MachineID,
           IFNULL(c.MachineName1, '') AS MachineName1, IFNULL(c.ModelID, '') AS ModelID, IFNULL(c.ProdLineID, '') AS ProdLineID,
           w.ViewI3ID AS ItemID, IFNULL(i.ItemName1, '') AS ItemName1, w.StepID, w.UMID1, w.UMID2,
           IF(d.TransID = 'YPW', w.QtyUM1SS + w.QtyUM1EB, w.QtyUM1IV) AS QtyUM1IV, IF(d.TransID = 'YPW', w.QtyUM2SS + w.QtyUM2EB, w.QtyUM2IV) AS QtyUM2IV,
           w.AdjQty1, w.AdjQty2, w.SalaQty1, w.SalaQty2, w.SpeedMac, w.HourRun, w.HourStop, w.WorkHour, w.Remark,
           IF(d.TransID = 'YPW', w.RowID, CONCAT(w.MRowID, w.ShiftSub)) AS iRowID
      FROM YP_tblDailyList d
      JOIN YP_tblDailyWork w ON w.MRowID = d.MRowID
      LEFT JOIN EM_tblMachine c ON c.MachineID = w.MachineID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.DepartID
      LEFT JOIN CL_tblItemList i ON i.ItemID = w.ViewI3ID
      LEFT JOIN MM_tblOrderF f ON f.RowID = w.MOfRowID
      LEFT JOIN SM_tblOrder so ON so.MRowID = f.SOMRowID
     WHERE YP_fnPick(SessionID, '', TransID, d.TransID) AND d.WorkDate BETWEEN Date1 AND Date2
       AND YP_fnPick(SessionID, 'ADD', DepartID, d.DepartID) AND YP_fnPick(SessionID, 'EMC', MacCateID, d.MacCateID)
       AND YP_fnPick(SessionID, 'EML', ModelID, IFNULL(c.ModelID, '')) AND YP_fnPick(SessionID, 'EMG', ProdLineID, IFNULL(c.ProdLineID, ''))
       AND YP_fnPick(SessionID, 'EEL', MachineID, w.MachineID) AND YP_fnPick(SessionID, '', ShiftCode, d.ShiftCode)
       AND YP_fnPick(SessionID, 'CLI', ItemID, w.ViewI3ID) AND YP_fnPick(SessionID, 'SO', SOID, IFNULL(so.OrderID, ''))
     ORDER BY d.WorkDate, w.MachineID, w.ShiftSub, w.ViewI3ID;
END //

-- The workers of TransID's reports from Date1 to Date2 into YP_tmpOut, with the iRowID of the machine lines they work on: the
-- report's workers of a sub-shift (YP_tblDailyEmp) and, as the wage run reads them, those kept on a machine line (EmpRow1ID..4).
CREATE PROCEDURE YP_spRptEmp(IN SessionID VARCHAR(50), IN TransID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50),
    IN ProdLineID VARCHAR(50), IN ShiftCode VARCHAR(10))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS
    SELECT d.WorkDate, d.ShiftCode, x.ShiftSub, d.DepartID, IFNULL(o.ObjectName1, '') AS DepartName, x.ProdLineID, x.MachineID,
           IFNULL(h.EmpID, '') AS EmpID, IFNULL(h.EmpName, '') AS EmpName, x.KindID, x.StepID, x.SalaHour, x.iRowID
      FROM YP_tblDailyList d
      JOIN (SELECT e.MRowID, e.ShiftSub, e.ProdLineID, e.MachineID, e.EmpRowID, e.KindID, e.StepID, e.SalaHour,
                   CONCAT(e.MRowID, e.ShiftSub) AS iRowID
              FROM YP_tblDailyEmp e
            UNION ALL
            SELECT w.MRowID, w.ShiftSub, IFNULL(c.ProdLineID, ''), w.MachineID, ELT(n.seq, w.EmpRow1ID, w.EmpRow2ID, w.EmpRow3ID, w.EmpRow4ID),
                   ELT(n.seq, w.Kind1ID, w.Kind2ID, w.Kind3ID, w.Kind4ID), ELT(n.seq, w.Step1ID, w.Step2ID, w.Step3ID, w.Step4ID), 0, w.RowID
              FROM YP_tblDailyWork w JOIN seq_1_to_4 n LEFT JOIN EM_tblMachine c ON c.MachineID = w.MachineID
             WHERE ELT(n.seq, w.EmpRow1ID, w.EmpRow2ID, w.EmpRow3ID, w.EmpRow4ID) <> '') x ON x.MRowID = d.MRowID
      LEFT JOIN HR_tblEmpList h ON h.EmpRowID = x.EmpRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.DepartID
     WHERE YP_fnPick(SessionID, '', TransID, d.TransID) AND d.WorkDate BETWEEN Date1 AND Date2
       AND YP_fnPick(SessionID, 'ADD', DepartID, d.DepartID) AND YP_fnPick(SessionID, 'EMC', MacCateID, d.MacCateID)
       AND YP_fnPick(SessionID, 'EMG', ProdLineID, x.ProdLineID) AND YP_fnPick(SessionID, '', ShiftCode, d.ShiftCode)
     ORDER BY d.WorkDate, x.ProdLineID, x.ShiftSub, h.EmpID;
END //

CREATE PROCEDURE YP_rpt31Yarn(IN SessionID VARCHAR(50), IN WorkDate DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, 'YPY', WorkDate, WorkDate, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp31Yarn', IsReturn);
END //

CREATE PROCEDURE YP_rpt32Yarn(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptEmp(SessionID, 'YPY', Date1, Date2, DepartID, MacCateID, ProdLineID, ShiftCode);
    CALL YP_spOut(OutputName, 'tmp32Yarn2', 0);
    CALL YP_spRptWork(SessionID, 'YPY', Date1, Date2, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp32Yarn1', 0);
END //

CREATE PROCEDURE YP_rpt31Weave(IN SessionID VARCHAR(50), IN WorkDate DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN iFilter TINYINT UNSIGNED, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, 'YPW', WorkDate, WorkDate, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    -- iFilter 2: only the machines whose shift schedule changes item.
    DELETE o FROM YP_tmpOut o
     WHERE IFNULL(iFilter, 1) = 2 AND (SELECT COUNT(DISTINCT f.FItemID) FROM YP_tblDailyList d JOIN YP_tblDailySche s ON s.MRowID = d.MRowID
                                         JOIN MM_tblOrderF f ON f.RowID = s.MOfRowID
                                        WHERE d.TransID = 'YPW' AND d.WorkDate = o.WorkDate AND d.ShiftCode = o.ShiftCode
                                          AND d.DepartID = o.DepartID AND d.MacCateID = o.MacCateID AND s.MachineID = o.MachineID) < 2;
    CALL YP_spOut(OutputName, 'tmp31Weave1', IsReturn);
    CALL YP_spRptEmp(SessionID, 'YPW', WorkDate, WorkDate, DepartID, MacCateID, ProdLineID, ShiftCode);
    CALL YP_spOut(OutputName, 'tmp31Weave2', 0);
END //

CREATE PROCEDURE YP_rpt32Weave(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptEmp(SessionID, 'YPW', Date1, Date2, DepartID, MacCateID, ProdLineID, ShiftCode);
    CALL YP_spOut(OutputName, 'tmp32Weave2', 0);
    CALL YP_spRptWork(SessionID, 'YPW', Date1, Date2, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp32Weave1', IsReturn);
END //

CREATE PROCEDURE YP_rpt31Coated(IN SessionID VARCHAR(50), IN WorkDate DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, 'YPC', WorkDate, WorkDate, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp31Coated', IsReturn);
END //

CREATE PROCEDURE YP_rpt32Coated(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptEmp(SessionID, 'YPC', Date1, Date2, DepartID, MacCateID, ProdLineID, ShiftCode);
    CALL YP_spOut(OutputName, 'tmp32Coated2', 0);
    CALL YP_spRptWork(SessionID, 'YPC', Date1, Date2, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp32Coated1', 0);
END //

CREATE PROCEDURE YP_rpt31Flexo(IN SessionID VARCHAR(50), IN WorkDate DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, 'YPF', WorkDate, WorkDate, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp31Flexo', IsReturn);
END //

CREATE PROCEDURE YP_rpt32Flexo(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, 'YPF', Date1, Date2, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp32Flexo', 0);
    CALL YP_spRptEmp(SessionID, 'YPF', Date1, Date2, DepartID, MacCateID, ProdLineID, ShiftCode);
    CALL YP_spOut(OutputName, 'tmp32Flexo2', 0);
    CALL YP_spRptWork(SessionID, 'YPF', Date1, Date2, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp32Flexo1', 0);
END //

CREATE PROCEDURE YP_rpt31Mbrane(IN SessionID VARCHAR(50), IN WorkDate DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, 'YPM', WorkDate, WorkDate, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp31Mbrane', IsReturn);
END //

CREATE PROCEDURE YP_rpt32Mbrane(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptEmp(SessionID, 'YPM', Date1, Date2, DepartID, MacCateID, ProdLineID, ShiftCode);
    CALL YP_spOut(OutputName, 'tmp32Mbrane2', 0);
    CALL YP_spRptWork(SessionID, 'YPM', Date1, Date2, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp32Mbrane1', 0);
END //

CREATE PROCEDURE YP_rpt31Split(IN SessionID VARCHAR(50), IN WorkDate DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, 'YPS', WorkDate, WorkDate, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp31Split', IsReturn);
END //

CREATE PROCEDURE YP_rpt32Split(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptEmp(SessionID, 'YPS', Date1, Date2, DepartID, MacCateID, ProdLineID, ShiftCode);
    CALL YP_spOut(OutputName, 'tmp32Split2', 0);
    CALL YP_spRptWork(SessionID, 'YPS', Date1, Date2, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp32Split1', IsReturn);
END //

CREATE PROCEDURE YP_rpt31Ended(IN SessionID VARCHAR(50), IN WorkDate DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, 'YPE', WorkDate, WorkDate, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp31Ended', IsReturn);
END //

CREATE PROCEDURE YP_rpt32Ended(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptEmp(SessionID, 'YPE', Date1, Date2, DepartID, MacCateID, ProdLineID, ShiftCode);
    CALL YP_spOut(OutputName, 'tmp32Ended2', 0);
    CALL YP_spRptWork(SessionID, 'YPE', Date1, Date2, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp32Ended1', IsReturn);
END //

CREATE PROCEDURE YP_rpt31Package(IN SessionID VARCHAR(50), IN WorkDate DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN SOID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, 'YPP', WorkDate, WorkDate, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, SOID);
    CALL YP_spOut(OutputName, 'tmp31Package', IsReturn);
END //

CREATE PROCEDURE YP_rpt32Package(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptEmp(SessionID, 'YPP', Date1, Date2, DepartID, MacCateID, ProdLineID, ShiftCode);
    CALL YP_spOut(OutputName, 'tmp32Package2', 0);
    CALL YP_spRptWork(SessionID, 'YPP', Date1, Date2, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp32Package1', IsReturn);
END //

CREATE PROCEDURE YP_rpt31Recycle(IN SessionID VARCHAR(50), IN WorkDate DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, 'YPR', WorkDate, WorkDate, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp31Recycle', IsReturn);
END //

CREATE PROCEDURE YP_rpt32Recycle(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN MacCateID VARCHAR(50), IN ModelID VARCHAR(50), IN ProdLineID VARCHAR(50), IN MachineID VARCHAR(50), IN ShiftCode VARCHAR(10), IN ItemID VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork(SessionID, 'YPR', Date1, Date2, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp32Recycle', 0);
    CALL YP_spRptEmp(SessionID, 'YPR', Date1, Date2, DepartID, MacCateID, ProdLineID, ShiftCode);
    CALL YP_spOut(OutputName, 'tmp32Recycle2', 0);
    CALL YP_spRptWork(SessionID, 'YPR', Date1, Date2, DepartID, MacCateID, ModelID, ProdLineID, MachineID, ShiftCode, ItemID, '');
    CALL YP_spOut(OutputName, 'tmp32Recycle1', 0);
END //

DELIMITER ;

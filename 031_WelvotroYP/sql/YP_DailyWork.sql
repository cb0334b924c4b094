-- The daily production reports (YP_clsDailyList, YP_clsDailyWorkEmp, YP_clsDailyWorkYarn, YP_clsDailyWork, YP_clsDailyWorkCoated;
-- menu YPYW, YPMW, YPFW, YPRW, YPCW): one header a line
-- (TransID), department, machine category, date and shift (YP_tblDailyList), its machine lines by sub-shift
-- (YP_tblDailyWork) and its workers (YP_tblDailyEmp). A save puts its rows in the tmp tables under its SessionID, then the
-- line's save puts them in place of the sub-shift's rows of the machines that the report shows.

CREATE TABLE YP_tblDailyList (
    MRowID      VARCHAR(20) NOT NULL PRIMARY KEY,
    TransID     VARCHAR(10) NOT NULL,
    DepartID    VARCHAR(20) NOT NULL DEFAULT '',
    MacCateID   VARCHAR(10) NOT NULL DEFAULT '',
    WorkDate    DATE        NOT NULL,
    ShiftCode   VARCHAR(5)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20) NOT NULL DEFAULT '',
    CreatedDate DATETIME    NOT NULL DEFAULT CURRENT_TIMESTAMP,
    UNIQUE KEY (TransID, DepartID, MacCateID, WorkDate, ShiftCode)
);

CREATE TABLE YP_tblDailyWork (
    RowID     VARCHAR(40)   NOT NULL PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    ShiftSub  VARCHAR(5)    NOT NULL DEFAULT '',
    MachineID VARCHAR(25)   NOT NULL DEFAULT '',
    ViewI3ID  VARCHAR(50)   NOT NULL DEFAULT '',
    StepID    VARCHAR(50)   NOT NULL DEFAULT '',
    UMID1     VARCHAR(20)   NOT NULL DEFAULT '',
    UMID2     VARCHAR(20)   NOT NULL DEFAULT '',
    DenierStd DECIMAL(18,4) NOT NULL DEFAULT 0,
    DenierWrk DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1IV  DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2IV  DECIMAL(18,4) NOT NULL DEFAULT 0,
    AdjQty1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    AdjQty2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    SpeedMac  DECIMAL(18,4) NOT NULL DEFAULT 0,
    SpeedRoll DECIMAL(18,4) NOT NULL DEFAULT 0,
    HourRun   DECIMAL(18,4) NOT NULL DEFAULT 0,
    HourStop  DECIMAL(18,4) NOT NULL DEFAULT 0,
    YarnThrd  DECIMAL(18,4) NOT NULL DEFAULT 0,
    AdjNote   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark    VARCHAR(250)  NOT NULL DEFAULT '',
    MOfRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    MinRun    INT           NOT NULL DEFAULT 0,
    MinStop   INT           NOT NULL DEFAULT 0,
    Speed     DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3IV   DECIMAL(18,4) NOT NULL DEFAULT 0,
    AdjQty3    DECIMAL(18,4) NOT NULL DEFAULT 0,
    SalaQty1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    SalaQty2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1SS   DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2SS   DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1EB   DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2EB   DECIMAL(18,4) NOT NULL DEFAULT 0,
    MinChange  DECIMAL(18,4) NOT NULL DEFAULT 0,
    MinMaint   DECIMAL(18,4) NOT NULL DEFAULT 0,
    RollCount  DECIMAL(18,4) NOT NULL DEFAULT 0,
    SpeedRun   DECIMAL(18,4) NOT NULL DEFAULT 0,
    TimeWork   DECIMAL(18,4) NOT NULL DEFAULT 0,
    TimeChange DECIMAL(18,4) NOT NULL DEFAULT 0,
    TimeRepair DECIMAL(18,4) NOT NULL DEFAULT 0,
    TimeStop   DECIMAL(18,4) NOT NULL DEFAULT 0,
    TimeWait   DECIMAL(18,4) NOT NULL DEFAULT 0,
    TimeOther  DECIMAL(18,4) NOT NULL DEFAULT 0,
    TimesChange DECIMAL(18,4) NOT NULL DEFAULT 0,
    WorkHour   DECIMAL(18,4) NOT NULL DEFAULT 0,
    IdentityID VARCHAR(50)   NOT NULL DEFAULT '',
    EmpRow1ID  VARCHAR(50)   NOT NULL DEFAULT '',
    EmpRow2ID  VARCHAR(50)   NOT NULL DEFAULT '',
    EmpRow3ID  VARCHAR(50)   NOT NULL DEFAULT '',
    EmpRow4ID  VARCHAR(50)   NOT NULL DEFAULT '',
    Kind1ID    VARCHAR(50)   NOT NULL DEFAULT '',
    Kind2ID    VARCHAR(50)   NOT NULL DEFAULT '',
    Kind3ID    VARCHAR(50)   NOT NULL DEFAULT '',
    Kind4ID    VARCHAR(50)   NOT NULL DEFAULT '',
    Step1ID    VARCHAR(50)   NOT NULL DEFAULT '',
    Step2ID    VARCHAR(50)   NOT NULL DEFAULT '',
    Step3ID    VARCHAR(50)   NOT NULL DEFAULT '',
    Step4ID    VARCHAR(50)   NOT NULL DEFAULT '',
    TimeStart  DATETIME      NOT NULL DEFAULT '2000-01-01 00:00:00',
    TimeEnd    DATETIME      NOT NULL DEFAULT '2000-01-01 00:00:00',
    KEY (MRowID, ShiftSub)
);
CREATE TABLE YP_tmpDailyWork LIKE YP_tblDailyWork;
ALTER TABLE YP_tmpDailyWork DROP PRIMARY KEY, ADD SessionID VARCHAR(20) NOT NULL FIRST, ADD KEY (SessionID);

CREATE TABLE YP_tblDailyEmp (
    RowID      VARCHAR(40)   NOT NULL PRIMARY KEY,
    MRowID     VARCHAR(20)   NOT NULL DEFAULT '',
    ShiftSub   VARCHAR(5)    NOT NULL DEFAULT '',
    ProdLineID VARCHAR(10)   NOT NULL DEFAULT '',
    MachineID  VARCHAR(25)   NOT NULL DEFAULT '',
    EmpRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    KindID     VARCHAR(5)    NOT NULL DEFAULT '',
    StepID     VARCHAR(50)   NOT NULL DEFAULT '',
    SalaHour   DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (MRowID, ShiftSub)
);
CREATE TABLE YP_tmpDailyEmp LIKE YP_tblDailyEmp;
ALTER TABLE YP_tmpDailyEmp DROP PRIMARY KEY, ADD SessionID VARCHAR(20) NOT NULL FIRST, ADD KEY (SessionID);

DELIMITER //

-- The report's header for the key, made on first use; returns its MRowID.
CREATE PROCEDURE YP_spDailyList_Get(IN TransID VARCHAR(10), IN DepartID VARCHAR(20), IN MacCateID VARCHAR(10), IN WorkDate DATE,
    IN ShiftCode VARCHAR(5), IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM YP_tblDailyList d WHERE d.TransID = TransID AND d.DepartID = DepartID AND d.MacCateID = MacCateID
                      AND d.WorkDate = WorkDate AND d.ShiftCode = ShiftCode) THEN
        INSERT INTO YP_tblDailyList (MRowID, TransID, DepartID, MacCateID, WorkDate, ShiftCode, CreatorID)
        VALUES (LEFT(CONCAT(DATE_FORMAT(NOW(), '%y%m%d%H%i%s'), UPPER(REPLACE(UUID(), '-', ''))), 20), TransID,
        IFNULL(DepartID, ''),
                IFNULL(MacCateID, ''), WorkDate, IFNULL(ShiftCode, ''), IFNULL(CreatorID, ''));
    END IF;
    SELECT d.MRowID, d.TransID, d.DepartID, d.MacCateID, d.WorkDate, d.ShiftCode
      FROM YP_tblDailyList d
     WHERE d.TransID = TransID AND d.DepartID = DepartID AND d.MacCateID = MacCateID AND d.WorkDate = WorkDate AND d.ShiftCode = ShiftCode;
END //

-- Whether a machine is in the report's choice: of the header's department and category, and of the model, line and machine
-- picked ('', '%' and '<LISTED>' choose all).
CREATE FUNCTION YP_fnDailyMac(MRowID VARCHAR(20), MachineID VARCHAR(25), ModelID VARCHAR(25), ProdLineID VARCHAR(10),
PickID VARCHAR(25))
    RETURNS BOOLEAN READS SQL DATA
BEGIN
    RETURN EXISTS (SELECT 1 FROM EM_tblMachine m JOIN EM_tblModel o ON o.ModelID = m.ModelID JOIN YP_tblDailyList d ON d.MRowID = MRowID
                    WHERE m.MachineID = MachineID AND o.MacCateID = d.MacCateID AND (m.DepartID = d.DepartID OR m.DepartID = '')
                      AND (IFNULL(ModelID, '') IN ('', '%', '<LISTED>') OR m.ModelID = ModelID)
                      AND (IFNULL(ProdLineID, '') IN ('', '%', '<LISTED>') OR m.ProdLineID = ProdLineID)
                      AND (IFNULL(PickID, '') IN ('', '%', '<LISTED>') OR m.MachineID = PickID));
END //

-- The machine lines: the saved ones, and a blank line for each machine of the choice that has none, on the first order line
-- that the shift's schedule holds for the machine, with its item and the item's units.
CREATE PROCEDURE YP_spDailyWork_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5))
BEGIN
    SELECT w.RowID, w.MRowID, w.MachineID, IFNULL(m.MachineName1, '') AS MachineName1, w.ViewI3ID, w.ViewI3ID AS ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, w.StepID, IFNULL(s.StepName1, '') AS StepName1, w.UMID1, w.UMID2,
           w.DenierStd, w.DenierWrk,
           CAST(0 AS DECIMAL(18,4)) AS QtyUM1MF, CAST(0 AS DECIMAL(18,4)) AS QtyUM2MF, w.QtyUM1IV, w.QtyUM2IV, w.AdjQty1,
           w.AdjQty2,
           w.SalaQty1, w.SalaQty2, w.SpeedMac, w.SpeedRoll, w.HourRun, w.HourStop,
           w.YarnThrd, w.AdjNote, w.Remark, w.MOfRowID, w.MinRun, w.MinStop, w.Speed,
           w.QtyUM3IV, w.AdjQty3, w.QtyUM3IV + w.AdjQty3 AS SalaQty3, w.QtyUM1SS, w.QtyUM2SS, CAST(0 AS DECIMAL(18,4)) AS QtyUM3SS,
           w.QtyUM1EB, w.QtyUM2EB, w.MinChange, w.MinMaint, w.RollCount,
           w.SpeedRun, w.TimeWork, w.TimeChange, w.TimeRepair, w.TimeWait, w.TimeStop, w.TimeOther, w.TimesChange,
           w.WorkHour, w.IdentityID, w.EmpRow1ID, w.EmpRow2ID, w.EmpRow3ID, w.EmpRow4ID, w.Kind1ID, w.Kind2ID, w.Kind3ID,
           w.Kind4ID, w.Step1ID, w.Step2ID, w.Step3ID, w.Step4ID, w.TimeStart, w.TimeEnd, IFNULL(e1.EmpID, '') AS Emp1ID,
           IFNULL(e1.EmpName, '') AS Emp1Name, IFNULL(e2.EmpID, '') AS Emp2ID,
           IFNULL(e2.EmpName, '') AS Emp2Name, IFNULL(e3.EmpID, '') AS Emp3ID, IFNULL(e3.EmpName, '') AS Emp3Name,
           IFNULL(e4.EmpID, '') AS Emp4ID,
           IFNULL(e4.EmpName, '') AS Emp4Name, CONCAT(w.MachineID, ' ', IFNULL(m.MachineName1, '')) AS CellHint,
           IFNULL(f.FItemID, w.ViewI3ID) AS FItemID, IFNULL(f.SOMRowID, '') AS SOMRowID, IFNULL(l.DepartID, '') AS DepartID,
           IFNULL(m.MachineName2, '') AS MachineName2, IFNULL(i.UMID3, '') AS UMID3, CAST(0 AS DECIMAL(18,4)) AS QtyUM1BB,
           CAST(0 AS DECIMAL(18,4)) AS QtyUM2BB, IFNULL(i.Factor1, 0) AS Factor1, IFNULL(i.Factor3, 0) AS Factor3,
           CAST(IFNULL(i.iDecUM1, 0) AS INT) AS iDecUM1, CAST(IFNULL(i.iDecUM2, 0) AS INT) AS iDecUM2,
           CAST(IFNULL(i.iDecUM3, 0) AS INT) AS iDecUM3,
           IFNULL(i.IsAbc, 0) AS IsAbc, 0 AS Factor2M, 0 AS Factor3M, 0 AS FactorQ
      FROM (SELECT t.* FROM YP_tblDailyWork t WHERE t.MRowID = MRowID AND t.ShiftSub = ShiftSub
            UNION ALL
            SELECT REPLACE(UUID(), '-', ''), MRowID, ShiftSub, c.MachineID, IFNULL(sf.FItemID, ''), '', IFNULL(si.UMID1, ''),
            IFNULL(si.UMID2, ''), 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0,
            '', '', IFNULL(sf.RowID, ''), 0, 0, 0,
                   0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, '', '', '', '', '', '', '', '', '', '', '',
                   '', '', '2000-01-01', '2000-01-01'
              FROM EM_tblMachine c
              LEFT JOIN MM_tblOrderF sf ON sf.RowID = (SELECT s.MOfRowID FROM YP_tblDailySche s WHERE s.MRowID = MRowID
                                                        AND s.MachineID = c.MachineID ORDER BY s.Time1 LIMIT 1)
              LEFT JOIN CL_tblItemList si ON si.ItemID = sf.FItemID
             WHERE c.IsLocked = 0 AND YP_fnDailyMac(MRowID, c.MachineID, ModelID, ProdLineID, MachineID)
               AND NOT EXISTS (SELECT 1 FROM YP_tblDailyWork t WHERE t.MRowID = MRowID AND t.ShiftSub = ShiftSub AND t.MachineID = c.MachineID)) w
      LEFT JOIN EM_tblMachine m ON m.MachineID = w.MachineID
      LEFT JOIN CL_tblItemList i ON i.ItemID = w.ViewI3ID
      LEFT JOIN CL_tblPMStep s ON s.StepID = w.StepID
      LEFT JOIN MM_tblOrderF f ON f.RowID = w.MOfRowID
      LEFT JOIN YP_tblDailyList l ON l.MRowID = w.MRowID
      LEFT JOIN HR_tblEmpList e1 ON e1.EmpRowID = w.EmpRow1ID
      LEFT JOIN HR_tblEmpList e2 ON e2.EmpRowID = w.EmpRow2ID
      LEFT JOIN HR_tblEmpList e3 ON e3.EmpRowID = w.EmpRow3ID
      LEFT JOIN HR_tblEmpList e4 ON e4.EmpRowID = w.EmpRow4ID
     WHERE YP_fnDailyMac(MRowID, w.MachineID, ModelID, ProdLineID, MachineID)
     ORDER BY w.MachineID, w.RowID;
END //

CREATE PROCEDURE YP_spDailyWorkEmp_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN IsTemp BOOLEAN)
BEGIN
    SELECT e.RowID, e.MRowID, e.ProdLineID, IFNULL(p.ProdLineName1, '') AS ProdLineName1, e.MachineID, e.EmpRowID,
           IFNULL(h.EmpID, '') AS EmpID, IFNULL(h.EmpName, '') AS EmpName, e.KindID, e.StepID, e.SalaHour
      FROM YP_tblDailyEmp e
      LEFT JOIN EM_tblProdLine p ON p.ProdLineID = e.ProdLineID
      LEFT JOIN HR_tblEmpList h ON h.EmpRowID = e.EmpRowID
     WHERE e.MRowID = MRowID AND e.ShiftSub = ShiftSub
       AND (IFNULL(ProdLineID, '') IN ('', '%', '<LISTED>') OR e.ProdLineID = ProdLineID)
     ORDER BY e.ProdLineID, h.EmpID;
END //

CREATE PROCEDURE YP_spDailyZYtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN MachineID VARCHAR(25),
IN ViewI3ID VARCHAR(50),
    IN StepID VARCHAR(50), IN UMID1 VARCHAR(20), IN UMID2 VARCHAR(20), IN DenierStd DECIMAL(18,4), IN DenierWrk DECIMAL(18,4),
    IN QtyUM1IV DECIMAL(18,4), IN QtyUM2IV DECIMAL(18,4), IN AdjQty1 DECIMAL(18,4), IN AdjQty2 DECIMAL(18,4),
    IN SpeedMac DECIMAL(18,4),
    IN SpeedRoll DECIMAL(18,4), IN HourRun DECIMAL(18,4), IN HourStop DECIMAL(18,4), IN YarnThrd DECIMAL(18,4),
    IN AdjNote VARCHAR(250),
    IN Remark VARCHAR(250))
BEGIN
    INSERT INTO YP_tmpDailyWork (SessionID, RowID, MachineID, ViewI3ID, StepID, UMID1, UMID2, DenierStd, DenierWrk,
    QtyUM1IV, QtyUM2IV,
           AdjQty1, AdjQty2, SpeedMac, SpeedRoll, HourRun, HourStop, YarnThrd, AdjNote, Remark)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), IFNULL(MachineID, ''), IFNULL(ViewI3ID, ''),
            IFNULL(StepID, ''), IFNULL(UMID1, ''), IFNULL(UMID2, ''), IFNULL(DenierStd, 0), IFNULL(DenierWrk, 0),
            IFNULL(QtyUM1IV, 0),
            IFNULL(QtyUM2IV, 0), IFNULL(AdjQty1, 0), IFNULL(AdjQty2, 0), IFNULL(SpeedMac, 0), IFNULL(SpeedRoll, 0),
            IFNULL(HourRun, 0),
            IFNULL(HourStop, 0), IFNULL(YarnThrd, 0), IFNULL(AdjNote, ''), IFNULL(Remark, ''));
END //

CREATE PROCEDURE YP_spDailyZHtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN ProdLineID VARCHAR(10),
IN MachineID VARCHAR(25),
    IN EmpRowID VARCHAR(20), IN KindID VARCHAR(5), IN StepID VARCHAR(50), IN SalaHour DECIMAL(18,4))
BEGIN
    INSERT INTO YP_tmpDailyEmp (SessionID, RowID, ProdLineID, MachineID, EmpRowID, KindID, StepID, SalaHour)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), IFNULL(ProdLineID, ''), IFNULL(MachineID, ''),
            IFNULL(EmpRowID, ''), IFNULL(KindID, ''), IFNULL(StepID, ''), IFNULL(SalaHour, 0));
END //

-- Puts the session's lines in place of the report's lines of the chosen machines (a machine line with no quantity and no
-- running hours is left out; a line whose screen sends no item or units keeps its order line's item and the item's units)
-- and its workers in place of the workers (the grid's blank last row is left out).
CREATE PROCEDURE YP_spDailyWork_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    DELETE w FROM YP_tblDailyWork w
     WHERE w.MRowID = MRowID AND w.ShiftSub = ShiftSub AND YP_fnDailyMac(MRowID, w.MachineID, ModelID, ProdLineID, MachineID);
    INSERT INTO YP_tblDailyWork (RowID, MRowID, ShiftSub, MachineID, ViewI3ID, StepID, UMID1, UMID2, DenierStd, DenierWrk,
    QtyUM1IV, QtyUM2IV,
           AdjQty1, AdjQty2, SpeedMac, SpeedRoll, HourRun, HourStop, YarnThrd, AdjNote, Remark, MOfRowID, MinRun, MinStop, Speed,
           QtyUM3IV, AdjQty3, SalaQty1, SalaQty2, QtyUM1SS, QtyUM2SS, QtyUM1EB, QtyUM2EB, MinChange, MinMaint, RollCount,
           SpeedRun, TimeWork, TimeChange, TimeRepair, TimeStop, TimeWait, TimeOther, TimesChange, WorkHour, IdentityID,
           EmpRow1ID, EmpRow2ID, EmpRow3ID, EmpRow4ID, Kind1ID, Kind2ID, Kind3ID, Kind4ID, Step1ID, Step2ID, Step3ID,
           Step4ID, TimeStart, TimeEnd)
    SELECT IF(EXISTS (SELECT 1 FROM YP_tblDailyWork o WHERE o.RowID = t.RowID), REPLACE(UUID(), '-', ''), t.RowID), MRowID,
    ShiftSub,
           t.MachineID, IF(t.ViewI3ID = '', IFNULL(f.FItemID, ''), t.ViewI3ID), t.StepID, IF(t.UMID1 = '', IFNULL(i.UMID1, ''), t.UMID1),
           IF(t.UMID2 = '', IFNULL(i.UMID2, ''), t.UMID2), t.DenierStd, t.DenierWrk, t.QtyUM1IV, t.QtyUM2IV, t.AdjQty1,
           t.AdjQty2,
           t.SpeedMac, t.SpeedRoll, t.HourRun, t.HourStop, t.YarnThrd, t.AdjNote, t.Remark, t.MOfRowID, t.MinRun, t.MinStop,
           t.Speed,
           t.QtyUM3IV, t.AdjQty3, IF(t.SalaQty1 <> 0, t.SalaQty1, t.QtyUM1IV + t.AdjQty1), IF(t.SalaQty2 <> 0, t.SalaQty2,
           t.QtyUM2IV + t.AdjQty2), t.QtyUM1SS, t.QtyUM2SS, t.QtyUM1EB, t.QtyUM2EB, t.MinChange, t.MinMaint, t.RollCount,
           t.SpeedRun, t.TimeWork, t.TimeChange, t.TimeRepair, t.TimeStop, t.TimeWait, t.TimeOther, t.TimesChange,
           t.WorkHour, t.IdentityID, t.EmpRow1ID, t.EmpRow2ID, t.EmpRow3ID, t.EmpRow4ID, t.Kind1ID, t.Kind2ID, t.Kind3ID,
           t.Kind4ID, t.Step1ID, t.Step2ID, t.Step3ID, t.Step4ID, t.TimeStart, t.TimeEnd
      FROM YP_tmpDailyWork t
      LEFT JOIN MM_tblOrderF f ON f.RowID = t.MOfRowID
      LEFT JOIN CL_tblItemList i ON i.ItemID = IF(t.ViewI3ID = '', f.FItemID, t.ViewI3ID)
     WHERE t.SessionID = SessionID AND (t.QtyUM1IV <> 0 OR t.QtyUM2IV <> 0 OR t.AdjQty1 <> 0 OR t.AdjQty2 <> 0 OR t.HourRun <> 0 OR t.MinRun <> 0
           OR t.SalaQty1 <> 0 OR t.QtyUM3IV <> 0 OR t.EmpRow1ID <> '');
    DELETE e FROM YP_tblDailyEmp e
     WHERE e.MRowID = MRowID AND e.ShiftSub = ShiftSub AND (IFNULL(ProdLineID, '') IN ('', '%',
     '<LISTED>') OR e.ProdLineID = ProdLineID);
    INSERT INTO YP_tblDailyEmp (RowID, MRowID, ShiftSub, ProdLineID, MachineID, EmpRowID, KindID, StepID, SalaHour)
    SELECT IF(EXISTS (SELECT 1 FROM YP_tblDailyEmp o WHERE o.RowID = t.RowID), REPLACE(UUID(), '-', ''), t.RowID), MRowID,
    ShiftSub,
           t.ProdLineID, t.MachineID, t.EmpRowID, t.KindID, t.StepID, t.SalaHour
      FROM YP_tmpDailyEmp t
     WHERE t.SessionID = SessionID AND t.EmpRowID <> '';
    DELETE t FROM YP_tmpDailyWork t WHERE t.SessionID = SessionID;
    DELETE t FROM YP_tmpDailyEmp t WHERE t.SessionID = SessionID;
END //

CREATE PROCEDURE YP_spDailyWork_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    DELETE w FROM YP_tblDailyWork w
     WHERE w.MRowID = MRowID AND w.ShiftSub = ShiftSub AND YP_fnDailyMac(MRowID, w.MachineID, ModelID, ProdLineID, MachineID);
    DELETE e FROM YP_tblDailyEmp e
     WHERE e.MRowID = MRowID AND e.ShiftSub = ShiftSub AND (IFNULL(ProdLineID, '') IN ('', '%',
     '<LISTED>') OR e.ProdLineID = ProdLineID);
END //

-- Each line's report through the procedures above.
CREATE PROCEDURE YP_spDailyWorkYarn_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5))
BEGIN
    CALL YP_spDailyWork_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub);
END //
CREATE PROCEDURE YP_spDailyWorkYarn_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Save(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, CreatorID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkYarn_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Del(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, UserID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkMbrane_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5))
BEGIN
    CALL YP_spDailyWork_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub);
END //
CREATE PROCEDURE YP_spDailyWorkMbrane_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Save(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, CreatorID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkMbrane_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Del(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, UserID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkFlexo_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5))
BEGIN
    CALL YP_spDailyWork_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub);
END //
CREATE PROCEDURE YP_spDailyWorkFlexo_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Save(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, CreatorID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkFlexo_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Del(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, UserID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkRecycle_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5))
BEGIN
    CALL YP_spDailyWork_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub);
END //
CREATE PROCEDURE YP_spDailyWorkRecycle_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Save(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, CreatorID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkRecycle_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Del(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, UserID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkCoated_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5))
BEGIN
    CALL YP_spDailyWork_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub);
END //
CREATE PROCEDURE YP_spDailyWorkCoated_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Save(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, CreatorID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkCoated_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Del(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, UserID, MenuID);
END //

-- The machine lines of the membrane and flexo printing, coating and recycling reports, into the same tmp table.
CREATE PROCEDURE YP_spDailyZMtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN MachineID VARCHAR(25),
IN MOfRowID VARCHAR(20),
    IN StepID VARCHAR(50), IN QtyUM1IV DECIMAL(18,4), IN QtyUM2IV DECIMAL(18,4), IN AdjQty1 DECIMAL(18,4),
    IN AdjQty2 DECIMAL(18,4),
    IN AdjNote VARCHAR(250), IN Remark VARCHAR(250))
BEGIN
    CALL YP_spDailyZFtmp_Save(SessionID, RowID, MachineID, MOfRowID, StepID, QtyUM1IV, QtyUM2IV, AdjQty1, AdjQty2, 0, 0, 0,
    AdjNote, Remark);
END //
CREATE PROCEDURE YP_spDailyZFtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN MachineID VARCHAR(25),
IN MOfRowID VARCHAR(20),
    IN StepID VARCHAR(50), IN QtyUM1IV DECIMAL(18,4), IN QtyUM2IV DECIMAL(18,4), IN AdjQty1 DECIMAL(18,4),
    IN AdjQty2 DECIMAL(18,4),
    IN MinRun INT, IN MinStop INT, IN Speed DECIMAL(18,4), IN AdjNote VARCHAR(250), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO YP_tmpDailyWork (SessionID, RowID, MachineID, MOfRowID, StepID, QtyUM1IV, QtyUM2IV, AdjQty1, AdjQty2,
    MinRun, MinStop, Speed, AdjNote, Remark)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), IFNULL(MachineID, ''), IFNULL(MOfRowID,
    ''), IFNULL(StepID, ''),
            IFNULL(QtyUM1IV, 0), IFNULL(QtyUM2IV, 0), IFNULL(AdjQty1, 0), IFNULL(AdjQty2, 0), IFNULL(MinRun, 0),
            IFNULL(MinStop, 0), IFNULL(Speed, 0),
            IFNULL(AdjNote, ''), IFNULL(Remark, ''));
END //
CREATE PROCEDURE YP_spDailyZCtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN MachineID VARCHAR(25),
IN MOfRowID VARCHAR(20),
    IN StepID VARCHAR(50), IN QtyUM1IV DECIMAL(18,4), IN QtyUM2IV DECIMAL(18,4), IN AdjQty1 DECIMAL(18,4),
    IN AdjQty2 DECIMAL(18,4),
    IN MinRun INT, IN MinStop INT, IN Speed DECIMAL(18,4), IN AdjNote VARCHAR(250), IN Remark VARCHAR(250))
BEGIN
    CALL YP_spDailyZFtmp_Save(SessionID, RowID, MachineID, MOfRowID, StepID, QtyUM1IV, QtyUM2IV, AdjQty1, AdjQty2, MinRun,
    MinStop, Speed, AdjNote, Remark);
END //
CREATE PROCEDURE YP_spDailyZRtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN MachineID VARCHAR(25),
IN ViewI3ID VARCHAR(50),
    IN StepID VARCHAR(50), IN QtyUM1IV DECIMAL(18,4), IN QtyUM2IV DECIMAL(18,4), IN AdjQty1 DECIMAL(18,4),
    IN AdjQty2 DECIMAL(18,4),
    IN AdjNote VARCHAR(250), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO YP_tmpDailyWork (SessionID, RowID, MachineID, ViewI3ID, StepID, QtyUM1IV, QtyUM2IV, AdjQty1, AdjQty2,
    AdjNote, Remark)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), IFNULL(MachineID, ''), IFNULL(ViewI3ID,
    ''), IFNULL(StepID, ''),
            IFNULL(QtyUM1IV, 0), IFNULL(QtyUM2IV, 0), IFNULL(AdjQty1, 0), IFNULL(AdjQty2, 0), IFNULL(AdjNote, ''),
            IFNULL(Remark, ''));
END //

-- The machine lines with up to four workers each: weaving, finishing, cutting and packing.
CREATE PROCEDURE YP_spDailyZWtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN MachineID VARCHAR(25),
IN ViewI3ID VARCHAR(50),
    IN QtyUM1SS DECIMAL(18,4), IN QtyUM2SS DECIMAL(18,4), IN QtyUM1EB DECIMAL(18,4), IN QtyUM2EB DECIMAL(18,4),
    IN AdjQty1 DECIMAL(18,4), IN AdjQty2 DECIMAL(18,4), IN SalaQty1 DECIMAL(18,4), IN SalaQty2 DECIMAL(18,4),
    IN MinChange DECIMAL(18,4), IN MinMaint DECIMAL(18,4), IN MinStop DECIMAL(18,4), IN RollCount DECIMAL(18,4),
    IN AdjNote VARCHAR(250), IN Remark VARCHAR(250), IN IdentityID VARCHAR(50), IN EmpRow1ID VARCHAR(50),
    IN EmpRow2ID VARCHAR(50), IN EmpRow3ID VARCHAR(50), IN EmpRow4ID VARCHAR(50), IN Kind1ID VARCHAR(50),
    IN Kind2ID VARCHAR(50), IN Kind3ID VARCHAR(50), IN Kind4ID VARCHAR(50), IN Step1ID VARCHAR(50),
    IN Step2ID VARCHAR(50), IN Step3ID VARCHAR(50), IN Step4ID VARCHAR(50))
BEGIN
    INSERT INTO YP_tmpDailyWork (SessionID,
           RowID, MachineID, ViewI3ID, QtyUM1SS, QtyUM2SS, QtyUM1EB, QtyUM2EB, AdjQty1, AdjQty2, SalaQty1, SalaQty2,
           MinChange, MinMaint, MinStop, RollCount, AdjNote, Remark, IdentityID, EmpRow1ID, EmpRow2ID, EmpRow3ID,
           EmpRow4ID, Kind1ID, Kind2ID, Kind3ID, Kind4ID, Step1ID, Step2ID, Step3ID, Step4ID)
    VALUES (SessionID,
            IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), IFNULL(MachineID, ''), IFNULL(ViewI3ID, ''),
            IFNULL(QtyUM1SS, 0), IFNULL(QtyUM2SS, 0), IFNULL(QtyUM1EB, 0), IFNULL(QtyUM2EB, 0), IFNULL(AdjQty1, 0),
            IFNULL(AdjQty2, 0), IFNULL(SalaQty1, 0), IFNULL(SalaQty2, 0), IFNULL(MinChange, 0), IFNULL(MinMaint, 0),
            IFNULL(MinStop, 0), IFNULL(RollCount, 0), IFNULL(AdjNote, ''), IFNULL(Remark, ''), IFNULL(IdentityID, ''),
            IFNULL(EmpRow1ID, ''), IFNULL(EmpRow2ID, ''), IFNULL(EmpRow3ID, ''), IFNULL(EmpRow4ID, ''), IFNULL(Kind1ID,
            ''), IFNULL(Kind2ID, ''), IFNULL(Kind3ID, ''), IFNULL(Kind4ID, ''), IFNULL(Step1ID, ''), IFNULL(Step2ID,
            ''), IFNULL(Step3ID, ''), IFNULL(Step4ID, ''));
END //
CREATE PROCEDURE YP_spDailyZEtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN MachineID VARCHAR(25),
IN MOfRowID VARCHAR(20),
    IN QtyUM1IV DECIMAL(18,4), IN QtyUM2IV DECIMAL(18,4), IN AdjQty1 DECIMAL(18,4), IN AdjQty2 DECIMAL(18,4),
    IN EmpRow1ID VARCHAR(50), IN EmpRow2ID VARCHAR(50), IN EmpRow3ID VARCHAR(50), IN EmpRow4ID VARCHAR(50),
    IN Kind1ID VARCHAR(50), IN Kind2ID VARCHAR(50), IN Kind3ID VARCHAR(50), IN Kind4ID VARCHAR(50),
    IN Step1ID VARCHAR(50), IN Step2ID VARCHAR(50), IN Step3ID VARCHAR(50), IN Step4ID VARCHAR(50),
    IN AdjNote VARCHAR(250), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO YP_tmpDailyWork (SessionID,
           RowID, MachineID, MOfRowID, QtyUM1IV, QtyUM2IV, AdjQty1, AdjQty2, EmpRow1ID, EmpRow2ID, EmpRow3ID,
           EmpRow4ID, Kind1ID, Kind2ID, Kind3ID, Kind4ID, Step1ID, Step2ID, Step3ID, Step4ID, AdjNote, Remark)
    VALUES (SessionID,
            IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), IFNULL(MachineID, ''), IFNULL(MOfRowID, ''),
            IFNULL(QtyUM1IV, 0), IFNULL(QtyUM2IV, 0), IFNULL(AdjQty1, 0), IFNULL(AdjQty2, 0), IFNULL(EmpRow1ID, ''),
            IFNULL(EmpRow2ID, ''), IFNULL(EmpRow3ID, ''), IFNULL(EmpRow4ID, ''), IFNULL(Kind1ID, ''), IFNULL(Kind2ID,
            ''), IFNULL(Kind3ID, ''), IFNULL(Kind4ID, ''), IFNULL(Step1ID, ''), IFNULL(Step2ID, ''), IFNULL(Step3ID,
            ''), IFNULL(Step4ID, ''), IFNULL(AdjNote, ''), IFNULL(Remark, ''));
END //
CREATE PROCEDURE YP_spDailyZStmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN MachineID VARCHAR(25),
IN MOfRowID VARCHAR(20),
    IN QtyUM1IV DECIMAL(18,4), IN QtyUM2IV DECIMAL(18,4), IN QtyUM3IV DECIMAL(18,4), IN AdjQty1 DECIMAL(18,4),
    IN AdjQty2 DECIMAL(18,4), IN AdjQty3 DECIMAL(18,4), IN TimeStart DATETIME, IN TimeEnd DATETIME,
    IN SpeedRun DECIMAL(18,4), IN TimeWork DECIMAL(18,4), IN TimeChange DECIMAL(18,4), IN TimeRepair DECIMAL(18,4),
    IN TimeStop DECIMAL(18,4), IN TimeWait DECIMAL(18,4), IN TimeOther DECIMAL(18,4), IN TimesChange DECIMAL(18,4),
    IN AdjNote VARCHAR(250), IN Remark VARCHAR(250), IN EmpRow1ID VARCHAR(50), IN EmpRow2ID VARCHAR(50),
    IN EmpRow3ID VARCHAR(50), IN EmpRow4ID VARCHAR(50), IN Kind1ID VARCHAR(50), IN Kind2ID VARCHAR(50),
    IN Kind3ID VARCHAR(50), IN Kind4ID VARCHAR(50), IN Step1ID VARCHAR(50), IN Step2ID VARCHAR(50),
    IN Step3ID VARCHAR(50), IN Step4ID VARCHAR(50))
BEGIN
    INSERT INTO YP_tmpDailyWork (SessionID,
           RowID, MachineID, MOfRowID, QtyUM1IV, QtyUM2IV, QtyUM3IV, AdjQty1, AdjQty2, AdjQty3, TimeStart, TimeEnd,
           SpeedRun, TimeWork, TimeChange, TimeRepair, TimeStop, TimeWait, TimeOther, TimesChange, AdjNote, Remark,
           EmpRow1ID, EmpRow2ID, EmpRow3ID, EmpRow4ID, Kind1ID, Kind2ID, Kind3ID, Kind4ID, Step1ID, Step2ID, Step3ID,
           Step4ID)
    VALUES (SessionID,
            IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), IFNULL(MachineID, ''), IFNULL(MOfRowID, ''),
            IFNULL(QtyUM1IV, 0), IFNULL(QtyUM2IV, 0), IFNULL(QtyUM3IV, 0), IFNULL(AdjQty1, 0), IFNULL(AdjQty2, 0),
            IFNULL(AdjQty3, 0), IFNULL(TimeStart, '2000-01-01'), IFNULL(TimeEnd, '2000-01-01'), IFNULL(SpeedRun, 0),
            IFNULL(TimeWork, 0), IFNULL(TimeChange, 0), IFNULL(TimeRepair, 0), IFNULL(TimeStop, 0), IFNULL(TimeWait,
            0), IFNULL(TimeOther, 0), IFNULL(TimesChange, 0), IFNULL(AdjNote, ''), IFNULL(Remark, ''),
            IFNULL(EmpRow1ID, ''), IFNULL(EmpRow2ID, ''), IFNULL(EmpRow3ID, ''), IFNULL(EmpRow4ID, ''), IFNULL(Kind1ID,
            ''), IFNULL(Kind2ID, ''), IFNULL(Kind3ID, ''), IFNULL(Kind4ID, ''), IFNULL(Step1ID, ''), IFNULL(Step2ID,
            ''), IFNULL(Step3ID, ''), IFNULL(Step4ID, ''));
END //
CREATE PROCEDURE YP_spDailyZPtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN MachineID VARCHAR(25),
IN MOfRowID VARCHAR(20),
    IN QtyUM1IV DECIMAL(18,4), IN QtyUM2IV DECIMAL(18,4), IN AdjQty1 DECIMAL(18,4), IN AdjQty2 DECIMAL(18,4),
    IN WorkHour DECIMAL(18,4), IN EmpRow1ID VARCHAR(50), IN EmpRow2ID VARCHAR(50), IN EmpRow3ID VARCHAR(50),
    IN EmpRow4ID VARCHAR(50), IN Kind1ID VARCHAR(50), IN Kind2ID VARCHAR(50), IN Kind3ID VARCHAR(50),
    IN Kind4ID VARCHAR(50), IN Step1ID VARCHAR(50), IN Step2ID VARCHAR(50), IN Step3ID VARCHAR(50),
    IN Step4ID VARCHAR(50), IN AdjNote VARCHAR(250), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO YP_tmpDailyWork (SessionID,
           RowID, MachineID, MOfRowID, QtyUM1IV, QtyUM2IV, AdjQty1, AdjQty2, WorkHour, EmpRow1ID, EmpRow2ID, EmpRow3ID,
           EmpRow4ID, Kind1ID, Kind2ID, Kind3ID, Kind4ID, Step1ID, Step2ID, Step3ID, Step4ID, AdjNote, Remark)
    VALUES (SessionID,
            IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), IFNULL(MachineID, ''), IFNULL(MOfRowID, ''),
            IFNULL(QtyUM1IV, 0), IFNULL(QtyUM2IV, 0), IFNULL(AdjQty1, 0), IFNULL(AdjQty2, 0), IFNULL(WorkHour, 0),
            IFNULL(EmpRow1ID, ''), IFNULL(EmpRow2ID, ''), IFNULL(EmpRow3ID, ''), IFNULL(EmpRow4ID, ''), IFNULL(Kind1ID,
            ''), IFNULL(Kind2ID, ''), IFNULL(Kind3ID, ''), IFNULL(Kind4ID, ''), IFNULL(Step1ID, ''), IFNULL(Step2ID,
            ''), IFNULL(Step3ID, ''), IFNULL(Step4ID, ''), IFNULL(AdjNote, ''), IFNULL(Remark, ''));
END //
CREATE PROCEDURE YP_spDailyWorkWeave_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN IsTemp BOOLEAN)
BEGIN
    CALL YP_spDailyWork_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub);
END //
CREATE PROCEDURE YP_spDailyWorkWeave_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    -- The weaving lines come without their order line: each keeps its saved (or weighed) line's, or a new line the one the
    -- shift's schedule holds for its machine, as YP_spDailyWork_Load gave it.
    UPDATE YP_tmpDailyWork t
       SET t.MOfRowID = IFNULL((SELECT w.MOfRowID FROM YP_tblDailyWork w WHERE w.RowID = t.RowID),
                        IFNULL((SELECT s.MOfRowID FROM YP_tblDailySche s WHERE s.MRowID = MRowID AND s.MachineID = t.MachineID
                                 ORDER BY s.Time1 LIMIT 1), ''))
     WHERE t.SessionID = SessionID;
    CALL YP_spDailyWork_Save(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, CreatorID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkWeave_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Del(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, UserID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkEnd_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5))
BEGIN
    CALL YP_spDailyWork_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub);
END //
CREATE PROCEDURE YP_spDailyWorkEnd_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Save(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, CreatorID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkEnd_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Del(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, UserID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkSplit_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5))
BEGIN
    CALL YP_spDailyWork_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub);
END //
CREATE PROCEDURE YP_spDailyWorkSplit_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Save(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, CreatorID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkSplit_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Del(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, UserID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkPackage_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5))
BEGIN
    CALL YP_spDailyWork_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub);
END //
CREATE PROCEDURE YP_spDailyWorkPackage_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Save(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, CreatorID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkPackage_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25),
IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Del(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, UserID, MenuID);
END //

DELIMITER ;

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
        VALUES (LEFT(CONCAT(DATE_FORMAT(NOW(), '%y%m%d%H%i%s'), UPPER(REPLACE(UUID(), '-', ''))), 20), TransID, IFNULL(DepartID, ''),
                IFNULL(MacCateID, ''), WorkDate, IFNULL(ShiftCode, ''), IFNULL(CreatorID, ''));
    END IF;
    SELECT d.MRowID, d.TransID, d.DepartID, d.MacCateID, d.WorkDate, d.ShiftCode
      FROM YP_tblDailyList d
     WHERE d.TransID = TransID AND d.DepartID = DepartID AND d.MacCateID = MacCateID AND d.WorkDate = WorkDate AND d.ShiftCode = ShiftCode;
END //

-- Whether a machine is in the report's choice: of the header's department and category, and of the model, line and machine
-- picked ('', '%' and '<LISTED>' choose all).
CREATE FUNCTION YP_fnDailyMac(MRowID VARCHAR(20), MachineID VARCHAR(25), ModelID VARCHAR(25), ProdLineID VARCHAR(10), PickID VARCHAR(25))
    RETURNS BOOLEAN READS SQL DATA
BEGIN
    RETURN EXISTS (SELECT 1 FROM EM_tblMachine m JOIN EM_tblModel o ON o.ModelID = m.ModelID JOIN YP_tblDailyList d ON d.MRowID = MRowID
                    WHERE m.MachineID = MachineID AND o.MacCateID = d.MacCateID AND (m.DepartID = d.DepartID OR m.DepartID = '')
                      AND (IFNULL(ModelID, '') IN ('', '%', '<LISTED>') OR m.ModelID = ModelID)
                      AND (IFNULL(ProdLineID, '') IN ('', '%', '<LISTED>') OR m.ProdLineID = ProdLineID)
                      AND (IFNULL(PickID, '') IN ('', '%', '<LISTED>') OR m.MachineID = PickID));
END //

-- The machine lines: the saved ones, and a blank line for each machine of the choice that has none.
CREATE PROCEDURE YP_spDailyWork_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5))
BEGIN
    SELECT w.RowID, w.MRowID, w.MachineID, IFNULL(m.MachineName1, '') AS MachineName1, w.ViewI3ID, w.ViewI3ID AS ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, w.StepID, IFNULL(s.StepName1, '') AS StepName1, w.UMID1, w.UMID2, w.DenierStd, w.DenierWrk,
           CAST(0 AS DECIMAL(18,4)) AS QtyUM1MF, CAST(0 AS DECIMAL(18,4)) AS QtyUM2MF, w.QtyUM1IV, w.QtyUM2IV, w.AdjQty1, w.AdjQty2,
           w.QtyUM1IV + w.AdjQty1 AS SalaQty1, w.QtyUM2IV + w.AdjQty2 AS SalaQty2, w.SpeedMac, w.SpeedRoll, w.HourRun, w.HourStop,
           w.YarnThrd, w.AdjNote, w.Remark, w.MOfRowID, w.MinRun, w.MinStop, w.Speed, CONCAT(w.MachineID, ' ', IFNULL(m.MachineName1, '')) AS CellHint
      FROM (SELECT t.* FROM YP_tblDailyWork t WHERE t.MRowID = MRowID AND t.ShiftSub = ShiftSub
            UNION ALL
            SELECT REPLACE(UUID(), '-', ''), MRowID, ShiftSub, c.MachineID, '', '', '', '', 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, '', '', '', 0, 0, 0
              FROM EM_tblMachine c
             WHERE c.IsLocked = 0 AND YP_fnDailyMac(MRowID, c.MachineID, ModelID, ProdLineID, MachineID)
               AND NOT EXISTS (SELECT 1 FROM YP_tblDailyWork t WHERE t.MRowID = MRowID AND t.ShiftSub = ShiftSub AND t.MachineID = c.MachineID)) w
      LEFT JOIN EM_tblMachine m ON m.MachineID = w.MachineID
      LEFT JOIN CL_tblItemList i ON i.ItemID = w.ViewI3ID
      LEFT JOIN CL_tblPMStep s ON s.StepID = w.StepID
     WHERE YP_fnDailyMac(MRowID, w.MachineID, ModelID, ProdLineID, MachineID)
     ORDER BY w.MachineID, w.RowID;
END //

CREATE PROCEDURE YP_spDailyWorkEmp_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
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

CREATE PROCEDURE YP_spDailyZYtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN MachineID VARCHAR(25), IN ViewI3ID VARCHAR(50),
    IN StepID VARCHAR(50), IN UMID1 VARCHAR(20), IN UMID2 VARCHAR(20), IN DenierStd DECIMAL(18,4), IN DenierWrk DECIMAL(18,4),
    IN QtyUM1IV DECIMAL(18,4), IN QtyUM2IV DECIMAL(18,4), IN AdjQty1 DECIMAL(18,4), IN AdjQty2 DECIMAL(18,4), IN SpeedMac DECIMAL(18,4),
    IN SpeedRoll DECIMAL(18,4), IN HourRun DECIMAL(18,4), IN HourStop DECIMAL(18,4), IN YarnThrd DECIMAL(18,4), IN AdjNote VARCHAR(250),
    IN Remark VARCHAR(250))
BEGIN
    INSERT INTO YP_tmpDailyWork (SessionID, RowID, MachineID, ViewI3ID, StepID, UMID1, UMID2, DenierStd, DenierWrk, QtyUM1IV, QtyUM2IV,
           AdjQty1, AdjQty2, SpeedMac, SpeedRoll, HourRun, HourStop, YarnThrd, AdjNote, Remark)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), IFNULL(MachineID, ''), IFNULL(ViewI3ID, ''),
            IFNULL(StepID, ''), IFNULL(UMID1, ''), IFNULL(UMID2, ''), IFNULL(DenierStd, 0), IFNULL(DenierWrk, 0), IFNULL(QtyUM1IV, 0),
            IFNULL(QtyUM2IV, 0), IFNULL(AdjQty1, 0), IFNULL(AdjQty2, 0), IFNULL(SpeedMac, 0), IFNULL(SpeedRoll, 0), IFNULL(HourRun, 0),
            IFNULL(HourStop, 0), IFNULL(YarnThrd, 0), IFNULL(AdjNote, ''), IFNULL(Remark, ''));
END //

CREATE PROCEDURE YP_spDailyZHtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN ProdLineID VARCHAR(10), IN MachineID VARCHAR(25),
    IN EmpRowID VARCHAR(20), IN KindID VARCHAR(5), IN StepID VARCHAR(50), IN SalaHour DECIMAL(18,4))
BEGIN
    INSERT INTO YP_tmpDailyEmp (SessionID, RowID, ProdLineID, MachineID, EmpRowID, KindID, StepID, SalaHour)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), IFNULL(ProdLineID, ''), IFNULL(MachineID, ''),
            IFNULL(EmpRowID, ''), IFNULL(KindID, ''), IFNULL(StepID, ''), IFNULL(SalaHour, 0));
END //

-- Puts the session's lines in place of the report's lines of the chosen machines (a machine line with no quantity and no
-- running hours is left out) and its workers in place of the workers (the grid's blank last row is left out).
CREATE PROCEDURE YP_spDailyWork_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    DELETE w FROM YP_tblDailyWork w
     WHERE w.MRowID = MRowID AND w.ShiftSub = ShiftSub AND YP_fnDailyMac(MRowID, w.MachineID, ModelID, ProdLineID, MachineID);
    INSERT INTO YP_tblDailyWork (RowID, MRowID, ShiftSub, MachineID, ViewI3ID, StepID, UMID1, UMID2, DenierStd, DenierWrk, QtyUM1IV, QtyUM2IV,
           AdjQty1, AdjQty2, SpeedMac, SpeedRoll, HourRun, HourStop, YarnThrd, AdjNote, Remark, MOfRowID, MinRun, MinStop, Speed)
    SELECT IF(EXISTS (SELECT 1 FROM YP_tblDailyWork o WHERE o.RowID = t.RowID), REPLACE(UUID(), '-', ''), t.RowID), MRowID, ShiftSub,
           t.MachineID, t.ViewI3ID, t.StepID, t.UMID1, t.UMID2, t.DenierStd, t.DenierWrk, t.QtyUM1IV, t.QtyUM2IV, t.AdjQty1, t.AdjQty2,
           t.SpeedMac, t.SpeedRoll, t.HourRun, t.HourStop, t.YarnThrd, t.AdjNote, t.Remark, t.MOfRowID, t.MinRun, t.MinStop, t.Speed
      FROM YP_tmpDailyWork t
     WHERE t.SessionID = SessionID AND (t.QtyUM1IV <> 0 OR t.QtyUM2IV <> 0 OR t.AdjQty1 <> 0 OR t.AdjQty2 <> 0 OR t.HourRun <> 0 OR t.MinRun <> 0);
    DELETE e FROM YP_tblDailyEmp e
     WHERE e.MRowID = MRowID AND e.ShiftSub = ShiftSub AND (IFNULL(ProdLineID, '') IN ('', '%', '<LISTED>') OR e.ProdLineID = ProdLineID);
    INSERT INTO YP_tblDailyEmp (RowID, MRowID, ShiftSub, ProdLineID, MachineID, EmpRowID, KindID, StepID, SalaHour)
    SELECT IF(EXISTS (SELECT 1 FROM YP_tblDailyEmp o WHERE o.RowID = t.RowID), REPLACE(UUID(), '-', ''), t.RowID), MRowID, ShiftSub,
           t.ProdLineID, t.MachineID, t.EmpRowID, t.KindID, t.StepID, t.SalaHour
      FROM YP_tmpDailyEmp t
     WHERE t.SessionID = SessionID AND t.EmpRowID <> '';
    DELETE t FROM YP_tmpDailyWork t WHERE t.SessionID = SessionID;
    DELETE t FROM YP_tmpDailyEmp t WHERE t.SessionID = SessionID;
END //

CREATE PROCEDURE YP_spDailyWork_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    DELETE w FROM YP_tblDailyWork w
     WHERE w.MRowID = MRowID AND w.ShiftSub = ShiftSub AND YP_fnDailyMac(MRowID, w.MachineID, ModelID, ProdLineID, MachineID);
    DELETE e FROM YP_tblDailyEmp e
     WHERE e.MRowID = MRowID AND e.ShiftSub = ShiftSub AND (IFNULL(ProdLineID, '') IN ('', '%', '<LISTED>') OR e.ProdLineID = ProdLineID);
END //

-- Each line's report through the procedures above.
CREATE PROCEDURE YP_spDailyWorkYarn_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5))
BEGIN
    CALL YP_spDailyWork_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub);
END //
CREATE PROCEDURE YP_spDailyWorkYarn_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Save(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, CreatorID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkYarn_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Del(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, UserID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkMbrane_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5))
BEGIN
    CALL YP_spDailyWork_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub);
END //
CREATE PROCEDURE YP_spDailyWorkMbrane_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Save(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, CreatorID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkMbrane_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Del(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, UserID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkFlexo_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5))
BEGIN
    CALL YP_spDailyWork_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub);
END //
CREATE PROCEDURE YP_spDailyWorkFlexo_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Save(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, CreatorID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkFlexo_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Del(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, UserID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkRecycle_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5))
BEGIN
    CALL YP_spDailyWork_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub);
END //
CREATE PROCEDURE YP_spDailyWorkRecycle_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Save(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, CreatorID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkRecycle_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Del(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, UserID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkCoated_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5))
BEGIN
    CALL YP_spDailyWork_Load(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub);
END //
CREATE PROCEDURE YP_spDailyWorkCoated_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Save(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, CreatorID, MenuID);
END //
CREATE PROCEDURE YP_spDailyWorkCoated_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN ShiftSub VARCHAR(5), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    CALL YP_spDailyWork_Del(SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub, UserID, MenuID);
END //

-- The machine lines of the membrane and flexo printing, coating and recycling reports, into the same tmp table.
CREATE PROCEDURE YP_spDailyZMtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN MachineID VARCHAR(25), IN MOfRowID VARCHAR(20),
    IN StepID VARCHAR(50), IN QtyUM1IV DECIMAL(18,4), IN QtyUM2IV DECIMAL(18,4), IN AdjQty1 DECIMAL(18,4), IN AdjQty2 DECIMAL(18,4),
    IN AdjNote VARCHAR(250), IN Remark VARCHAR(250))
BEGIN
    CALL YP_spDailyZFtmp_Save(SessionID, RowID, MachineID, MOfRowID, StepID, QtyUM1IV, QtyUM2IV, AdjQty1, AdjQty2, 0, 0, 0, AdjNote, Remark);
END //
CREATE PROCEDURE YP_spDailyZFtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN MachineID VARCHAR(25), IN MOfRowID VARCHAR(20),
    IN StepID VARCHAR(50), IN QtyUM1IV DECIMAL(18,4), IN QtyUM2IV DECIMAL(18,4), IN AdjQty1 DECIMAL(18,4), IN AdjQty2 DECIMAL(18,4),
    IN MinRun INT, IN MinStop INT, IN Speed DECIMAL(18,4), IN AdjNote VARCHAR(250), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO YP_tmpDailyWork (SessionID, RowID, MachineID, MOfRowID, StepID, QtyUM1IV, QtyUM2IV, AdjQty1, AdjQty2, MinRun, MinStop, Speed, AdjNote, Remark)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), IFNULL(MachineID, ''), IFNULL(MOfRowID, ''), IFNULL(StepID, ''),
            IFNULL(QtyUM1IV, 0), IFNULL(QtyUM2IV, 0), IFNULL(AdjQty1, 0), IFNULL(AdjQty2, 0), IFNULL(MinRun, 0), IFNULL(MinStop, 0), IFNULL(Speed, 0),
            IFNULL(AdjNote, ''), IFNULL(Remark, ''));
END //
CREATE PROCEDURE YP_spDailyZCtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN MachineID VARCHAR(25), IN MOfRowID VARCHAR(20),
    IN StepID VARCHAR(50), IN QtyUM1IV DECIMAL(18,4), IN QtyUM2IV DECIMAL(18,4), IN AdjQty1 DECIMAL(18,4), IN AdjQty2 DECIMAL(18,4),
    IN MinRun INT, IN MinStop INT, IN Speed DECIMAL(18,4), IN AdjNote VARCHAR(250), IN Remark VARCHAR(250))
BEGIN
    CALL YP_spDailyZFtmp_Save(SessionID, RowID, MachineID, MOfRowID, StepID, QtyUM1IV, QtyUM2IV, AdjQty1, AdjQty2, MinRun, MinStop, Speed, AdjNote, Remark);
END //
CREATE PROCEDURE YP_spDailyZRtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN MachineID VARCHAR(25), IN ViewI3ID VARCHAR(50),
    IN StepID VARCHAR(50), IN QtyUM1IV DECIMAL(18,4), IN QtyUM2IV DECIMAL(18,4), IN AdjQty1 DECIMAL(18,4), IN AdjQty2 DECIMAL(18,4),
    IN AdjNote VARCHAR(250), IN Remark VARCHAR(250))
BEGIN
    INSERT INTO YP_tmpDailyWork (SessionID, RowID, MachineID, ViewI3ID, StepID, QtyUM1IV, QtyUM2IV, AdjQty1, AdjQty2, AdjNote, Remark)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), IFNULL(MachineID, ''), IFNULL(ViewI3ID, ''), IFNULL(StepID, ''),
            IFNULL(QtyUM1IV, 0), IFNULL(QtyUM2IV, 0), IFNULL(AdjQty1, 0), IFNULL(AdjQty2, 0), IFNULL(AdjNote, ''), IFNULL(Remark, ''));
END //

DELIMITER ;

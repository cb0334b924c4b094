-- Machine capacity (MMC, MM_frmCapacity over MM_clsCapacity): each machine's shifts (MM_tblCapacity) and its output an hour of each
-- item plan (MM_tblCapacityItem, staged under the save's SessionID and put in place by MM_spCapacity_Save); the standard of each
-- machine category and item plan (MM_tblCapacityCate). Norm margins (MNR, MM_clsMargin): the tolerance over the norm of each item
-- group on issues (ME, OE), receipts (MF, OF).

CREATE TABLE MM_tblCapacity (
    MachineID   VARCHAR(50)   NOT NULL PRIMARY KEY,
    ShiftEmp    DECIMAL(18,2) NOT NULL DEFAULT 0,
    ShiftDay    DECIMAL(18,2) NOT NULL DEFAULT 0,
    ShiftHour   DECIMAL(18,2) NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE MM_tblCapacityItem (
    MachineID  VARCHAR(50)   NOT NULL DEFAULT '',
    ItemPlanID VARCHAR(50)   NOT NULL DEFAULT '',
    HourQty    DECIMAL(18,4) NOT NULL DEFAULT 0,
    RatioStd   DECIMAL(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (MachineID, ItemPlanID)
);

CREATE TABLE MM_tmpCapacityItem (
    SessionID  VARCHAR(20)   NOT NULL DEFAULT '',
    MachineID  VARCHAR(50)   NOT NULL DEFAULT '',
    ItemPlanID VARCHAR(50)   NOT NULL DEFAULT '',
    HourQty    DECIMAL(18,4) NOT NULL DEFAULT 0,
    RatioStd   DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (SessionID)
);

CREATE TABLE MM_tblCapacityCate (
    MacCateID   VARCHAR(50)   NOT NULL DEFAULT '',
    ItemPlanID  VARCHAR(50)   NOT NULL DEFAULT '',
    PlanHourStd DECIMAL(18,4) NOT NULL DEFAULT 0,
    PlanMonDay  DECIMAL(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (MacCateID, ItemPlanID)
);

CREATE TABLE MM_tblMargin (
    ItemGrpID VARCHAR(50)   NOT NULL PRIMARY KEY,
    OverMF    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OverME1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    OverME2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    OverOF    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OverOE1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    OverOE2   DECIMAL(18,4) NOT NULL DEFAULT 0
);

DELIMITER //

-- Each machine with its category (its model's), its shifts (the model's until set here), its hours a day (HourStd) and the standard
-- output of its category's first item plan an hour (PlanHourStd) and a day (DayMax).
CREATE PROCEDURE MM_spCapacity_Load()
BEGIN
    SELECT q.*, q.ShiftDay * q.ShiftHour AS HourStd, q.ShiftDay * q.ShiftHour * q.PlanHourStd AS DayMax
      FROM (SELECT e.MachineID, e.MachineName1, IFNULL(m.MacCateID, '') AS MacCateID, IFNULL(g.MacCateName1, '') AS MacCateName1,
                   IFNULL(k.ItemPlanID, '') AS ItemPlanID, IFNULL(p.UMID, '') AS UMID, IFNULL(k.PlanHourStd, 0) AS PlanHourStd,
                   IFNULL(c.ShiftEmp, IFNULL(m.ShiftEmp, 0)) AS ShiftEmp, IFNULL(c.ShiftDay, IFNULL(m.WorkShift, 0)) AS ShiftDay,
                   IFNULL(c.ShiftHour, IFNULL(m.ShiftHour, 0)) AS ShiftHour, c.MachineID IS NOT NULL AS IsCap
              FROM EM_tblMachine e
              LEFT JOIN EM_tblModel m ON m.ModelID = e.ModelID LEFT JOIN EM_tblCategory g ON g.MacCateID = m.MacCateID
              LEFT JOIN MM_tblCapacity c ON c.MachineID = e.MachineID
              LEFT JOIN MM_tblCapacityCate k ON k.MacCateID = m.MacCateID
                    AND k.ItemPlanID = (SELECT MIN(x.ItemPlanID) FROM MM_tblCapacityCate x WHERE x.MacCateID = m.MacCateID)
              LEFT JOIN CL_tblItemPlan p ON p.ItemPlanID = k.ItemPlanID
             WHERE e.IsLocked = 0) q
     ORDER BY q.MachineID;
END //

-- Saves machine MachineID's shifts and puts the item plans staged under SessionID in place of its old ones.
CREATE PROCEDURE MM_spCapacity_Save(IN SessionID VARCHAR(20), IN MachineID VARCHAR(50), IN ShiftEmp DECIMAL(18,2), IN ShiftDay DECIMAL(18,2),
    IN ShiftHour DECIMAL(18,2), IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO MM_tblCapacity (MachineID, ShiftEmp, ShiftDay, ShiftHour, CreatorID)
    VALUES (MachineID, IFNULL(ShiftEmp, 0), IFNULL(ShiftDay, 0), IFNULL(ShiftHour, 0), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE ShiftEmp = IFNULL(VALUES(ShiftEmp), 0), ShiftDay = IFNULL(VALUES(ShiftDay), 0), ShiftHour = IFNULL(VALUES(ShiftHour), 0);
    DELETE i FROM MM_tblCapacityItem i WHERE i.MachineID = MachineID;
    INSERT INTO MM_tblCapacityItem (MachineID, ItemPlanID, HourQty, RatioStd)
    SELECT MachineID, t.ItemPlanID, MAX(t.HourQty), MAX(t.RatioStd) FROM MM_tmpCapacityItem t
     WHERE t.SessionID = SessionID AND t.ItemPlanID <> '' GROUP BY t.ItemPlanID;
    DELETE t FROM MM_tmpCapacityItem t WHERE t.SessionID = SessionID;
END //

CREATE PROCEDURE MM_spCapacity_Del(IN MachineID VARCHAR(50))
BEGIN
    DELETE i FROM MM_tblCapacityItem i WHERE i.MachineID = MachineID;
    DELETE c FROM MM_tblCapacity c WHERE c.MachineID = MachineID;
END //

-- Copies machine MachineID1's shifts and item plans onto MachineID2.
CREATE PROCEDURE MM_spCapacity_Copy(IN MachineID1 VARCHAR(50), IN MachineID2 VARCHAR(50), IN CreatorID VARCHAR(20))
BEGIN
    DELETE i FROM MM_tblCapacityItem i WHERE i.MachineID = MachineID2;
    DELETE c FROM MM_tblCapacity c WHERE c.MachineID = MachineID2;
    INSERT INTO MM_tblCapacity (MachineID, ShiftEmp, ShiftDay, ShiftHour, CreatorID)
    SELECT MachineID2, c.ShiftEmp, c.ShiftDay, c.ShiftHour, IFNULL(CreatorID, '') FROM MM_tblCapacity c WHERE c.MachineID = MachineID1;
    INSERT INTO MM_tblCapacityItem (MachineID, ItemPlanID, HourQty, RatioStd)
    SELECT MachineID2, i.ItemPlanID, i.HourQty, i.RatioStd FROM MM_tblCapacityItem i WHERE i.MachineID = MachineID1;
END //

CREATE PROCEDURE MM_spCapacityItem_Load(IN MachineID VARCHAR(50), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.MachineID, i.ItemPlanID, IFNULL(p.ItemPlanName1, '') AS ItemPlanName1, IFNULL(p.UMID, '') AS UMID, i.HourQty, i.RatioStd
      FROM MM_tblCapacityItem i LEFT JOIN CL_tblItemPlan p ON p.ItemPlanID = i.ItemPlanID
     WHERE i.MachineID = MachineID ORDER BY i.ItemPlanID;
END //

-- The item plans of the machine's category with their standard output an hour, for a machine that has none yet.
CREATE PROCEDURE MM_spCapacityItem_Get(IN MachineID VARCHAR(50))
BEGIN
    SELECT e.MachineID, k.ItemPlanID, IFNULL(p.ItemPlanName1, '') AS ItemPlanName1, IFNULL(p.UMID, '') AS UMID, k.PlanHourStd AS HourQty,
           1 AS RatioStd
      FROM EM_tblMachine e JOIN EM_tblModel m ON m.ModelID = e.ModelID JOIN MM_tblCapacityCate k ON k.MacCateID = m.MacCateID
      LEFT JOIN CL_tblItemPlan p ON p.ItemPlanID = k.ItemPlanID
     WHERE e.MachineID = MachineID ORDER BY k.ItemPlanID;
END //

CREATE PROCEDURE MM_spCapacityItem_Save(IN SessionID VARCHAR(20), IN MachineID VARCHAR(50), IN ItemPlanID VARCHAR(50), IN HourQty DECIMAL(18,4),
    IN RatioStd DECIMAL(18,4))
BEGIN
    INSERT INTO MM_tmpCapacityItem (SessionID, MachineID, ItemPlanID, HourQty, RatioStd)
    VALUES (SessionID, IFNULL(MachineID, ''), IFNULL(ItemPlanID, ''), IFNULL(HourQty, 0), IFNULL(RatioStd, 0));
END //

-- Each machine category's item plans with their standard output an hour and days a month.
CREATE PROCEDURE MM_spCapacityCate_Load()
BEGIN
    SELECT k.MacCateID, IFNULL(g.MacCateName1, '') AS MacCateName1, k.ItemPlanID, IFNULL(p.ItemPlanName1, '') AS ItemPlanName1,
           IFNULL(p.UMID, '') AS UMID, IFNULL(p.UMID, '') AS UMIDI, k.PlanHourStd, k.PlanMonDay
      FROM MM_tblCapacityCate k LEFT JOIN EM_tblCategory g ON g.MacCateID = k.MacCateID LEFT JOIN CL_tblItemPlan p ON p.ItemPlanID = k.ItemPlanID
     ORDER BY k.MacCateID, k.ItemPlanID;
END //

-- One row of the grid (RowState Deleted: the row is removed).
CREATE PROCEDURE MM_spCapacityCate_Save(IN MacCateID VARCHAR(50), IN ItemPlanID VARCHAR(50), IN PlanHourStd DECIMAL(18,4), IN PlanMonDay DECIMAL(18,4),
    IN RowState VARCHAR(10))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        DELETE k FROM MM_tblCapacityCate k WHERE k.MacCateID = IFNULL(MacCateID, '') AND k.ItemPlanID = IFNULL(ItemPlanID, '');
    ELSE
        REPLACE INTO MM_tblCapacityCate (MacCateID, ItemPlanID, PlanHourStd, PlanMonDay)
        VALUES (IFNULL(MacCateID, ''), IFNULL(ItemPlanID, ''), IFNULL(PlanHourStd, 0), IFNULL(PlanMonDay, 0));
    END IF;
END //

-- Each item group with its margins over the norm (0 where none is set).
CREATE PROCEDURE MM_spMargin_Load()
BEGIN
    SELECT g.ItemGrpID, g.ItemGrpName1, IFNULL(m.OverMF, 0) AS OverMF, IFNULL(m.OverME1, 0) AS OverME1, IFNULL(m.OverME2, 0) AS OverME2,
           IFNULL(m.OverOF, 0) AS OverOF, IFNULL(m.OverOE1, 0) AS OverOE1, IFNULL(m.OverOE2, 0) AS OverOE2
      FROM CL_tblItemGrp g LEFT JOIN MM_tblMargin m ON m.ItemGrpID = g.ItemGrpID
     ORDER BY g.ItemGrpID;
END //

CREATE PROCEDURE MM_spMargin_Save(IN ItemGrpID VARCHAR(50), IN OverMF DECIMAL(18,4), IN OverME1 DECIMAL(18,4), IN OverME2 DECIMAL(18,4),
    IN OverOF DECIMAL(18,4), IN OverOE1 DECIMAL(18,4), IN OverOE2 DECIMAL(18,4))
BEGIN
    REPLACE INTO MM_tblMargin (ItemGrpID, OverMF, OverME1, OverME2, OverOF, OverOE1, OverOE2)
    VALUES (ItemGrpID, IFNULL(OverMF, 0), IFNULL(OverME1, 0), IFNULL(OverME2, 0), IFNULL(OverOF, 0), IFNULL(OverOE1, 0), IFNULL(OverOE2, 0));
END //

DELIMITER ;

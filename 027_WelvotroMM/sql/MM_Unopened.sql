-- Screens no menu opens: a machine model's output an hour of each item plan (MM_clsCapModel, staged under the save's SessionID);
-- a plan item's days by machine model (MM_clsMasterPlan: MM_tblMasterPlan holds its dates, MM_tblMasterPlanDay its quantity a
-- model a day, staged day by day under the SessionID); the plan items' schedule (MM_clsMasterSche); an order's material lines
-- (MM_frmMoveM_Get); an order's labels (MM_clsOrderLabel).

CREATE TABLE MM_tblCapModel (
    ModelID    VARCHAR(25)   NOT NULL,
    ItemPlanID VARCHAR(50)   NOT NULL,
    Cap1Mac1h  DECIMAL(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (ModelID, ItemPlanID)
);

CREATE TABLE MM_tmpCapModel (
    SessionID  VARCHAR(20)   NOT NULL,
    ModelID    VARCHAR(25)   NOT NULL,
    ItemPlanID VARCHAR(50)   NOT NULL,
    Cap1Mac1h  DECIMAL(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (SessionID, ItemPlanID)
);

CREATE TABLE MM_tblMasterPlan (
    MPMRowID  VARCHAR(20)  NOT NULL,
    SODRowID  VARCHAR(20)  NOT NULL,
    ViewI3ID  VARCHAR(160) NOT NULL,
    PlanDate1 DATE         NULL,
    PlanDate2 DATE         NULL,
    PRIMARY KEY (MPMRowID, SODRowID, ViewI3ID)
);

CREATE TABLE MM_tblMasterPlanDay (
    MPMRowID VARCHAR(20)   NOT NULL,
    SODRowID VARCHAR(20)   NOT NULL,
    ViewI3ID VARCHAR(160)  NOT NULL,
    ModelID  VARCHAR(25)   NOT NULL,
    PlanDate DATE          NOT NULL,
    QtyUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (MPMRowID, SODRowID, ViewI3ID, ModelID, PlanDate)
);

CREATE TABLE MM_tmpMasterPlanDay LIKE MM_tblMasterPlanDay;
ALTER TABLE MM_tmpMasterPlanDay ADD SessionID VARCHAR(20) NOT NULL FIRST, DROP PRIMARY KEY,
    ADD PRIMARY KEY (SessionID, MPMRowID, SODRowID, ViewI3ID, ModelID, PlanDate);

CREATE TABLE MM_tblOrderLabel (
    RowID       VARCHAR(20)  NOT NULL PRIMARY KEY,
    MRowID      VARCHAR(20)  NOT NULL DEFAULT '',
    ViewI3ID    VARCHAR(160) NOT NULL DEFAULT '',
    LabelNo     VARCHAR(20)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (MRowID)
);

DELIMITER //

-- The machine models, with their category and how many machines each has.
CREATE PROCEDURE MM_spCapModel_List()
BEGIN
    SELECT m.ModelID, m.ModelName1, m.MacCateID, IFNULL(c.MacCateName1, '') AS MacCateName1,
           (SELECT COUNT(*) FROM EM_tblMachine e WHERE e.ModelID = m.ModelID AND e.IsLocked = 0) AS MacCount,
           m.ShiftEmp, m.WorkShift, m.ShiftHour, m.WorkDay, m.IsLocked
      FROM EM_tblModel m LEFT JOIN EM_tblCategory c ON c.MacCateID = m.MacCateID
     ORDER BY m.ModelID;
END //

-- A model's output a machine an hour of each item plan (IsTemp: as staged under the session, which the caller doesn't send).
CREATE PROCEDURE MM_spCapModel_Load(IN ModelID VARCHAR(25), IN IsTemp BOOLEAN)
BEGIN
    SELECT k.ModelID, k.ItemPlanID, IFNULL(p.ItemPlanName1, '') AS ItemPlanName1, IFNULL(p.UMID, '') AS UMID, k.Cap1Mac1h
      FROM MM_tblCapModel k LEFT JOIN CL_tblItemPlan p ON p.ItemPlanID = k.ItemPlanID
     WHERE k.ModelID = ModelID ORDER BY k.ItemPlanID;
END //

-- Proposes the item plans of the model's category, at their category standard an hour (else the model's own figure).
CREATE PROCEDURE MM_spCapModel_Get(IN ModelID VARCHAR(25))
BEGIN
    SELECT m.ModelID, p.ItemPlanID, p.ItemPlanName1, p.UMID,
           IFNULL(k.Cap1Mac1h, IFNULL(s.PlanHourStd, 0)) AS Cap1Mac1h
      FROM EM_tblModel m JOIN CL_tblItemPlan p ON p.MacCateID = m.MacCateID AND p.IsLocked = 0
      LEFT JOIN MM_tblCapacityCate s ON s.MacCateID = m.MacCateID AND s.ItemPlanID = p.ItemPlanID
      LEFT JOIN MM_tblCapModel k ON k.ModelID = m.ModelID AND k.ItemPlanID = p.ItemPlanID
     WHERE m.ModelID = ModelID ORDER BY p.ItemPlanID;
END //

-- Model ModelID1's figures offered for model ModelID2 (saved only when the user saves).
CREATE PROCEDURE MM_spCapModel_Copy(IN ModelID1 VARCHAR(25), IN ModelID2 VARCHAR(25))
BEGIN
    SELECT ModelID2 AS ModelID, k.ItemPlanID, IFNULL(p.ItemPlanName1, '') AS ItemPlanName1, IFNULL(p.UMID, '') AS UMID, k.Cap1Mac1h
      FROM MM_tblCapModel k LEFT JOIN CL_tblItemPlan p ON p.ItemPlanID = k.ItemPlanID
     WHERE k.ModelID = ModelID1 ORDER BY k.ItemPlanID;
END //

CREATE PROCEDURE MM_spCapModel_Del(IN ModelID VARCHAR(25), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    DELETE FROM MM_tblCapModel WHERE MM_tblCapModel.ModelID = ModelID;
END //

CREATE PROCEDURE MM_spCapTmp_Save(IN SessionID VARCHAR(20), IN ModelID VARCHAR(25), IN ItemPlanID VARCHAR(50), IN Cap1Mac1h DECIMAL(18,4))
BEGIN
    REPLACE INTO MM_tmpCapModel (SessionID, ModelID, ItemPlanID, Cap1Mac1h)
    VALUES (SessionID, IFNULL(ModelID, ''), IFNULL(ItemPlanID, ''), IFNULL(Cap1Mac1h, 0));
END //

-- Puts the staged rows in place of the model's figures.
CREATE PROCEDURE MM_spCapModel_Save(IN SessionID VARCHAR(20), IN ModelID VARCHAR(25), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    DELETE FROM MM_tblCapModel WHERE MM_tblCapModel.ModelID = ModelID;
    INSERT INTO MM_tblCapModel (ModelID, ItemPlanID, Cap1Mac1h)
    SELECT ModelID, t.ItemPlanID, MAX(t.Cap1Mac1h) FROM MM_tmpCapModel t
     WHERE t.SessionID = SessionID AND t.ItemPlanID <> '' GROUP BY t.ItemPlanID;
    DELETE FROM MM_tmpCapModel WHERE MM_tmpCapModel.SessionID = SessionID;
END //

-- The sales order line a plan item serves.
CREATE PROCEDURE MM_spMasterPlan_Order(IN SODRowID VARCHAR(20))
BEGIN
    SELECT d.RowID AS SODRowID, d.MRowID AS SOMRowID, IFNULL(o.OrderID, '') AS OrderID, o.OrderDate, IFNULL(o.ObjectID, '') AS ObjectID,
           d.ItemID, d.ColorID, d.SizeID, IFNULL(i.ItemName1, '') AS ItemName1, d.UMID, d.QtyUM1, d.DevDate AS Deadline, d.LtdDate
      FROM SM_tblOrderItem d LEFT JOIN SM_tblOrder o ON o.MRowID = d.MRowID LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     WHERE d.RowID = SODRowID;
END //

-- The plan item's models (of the category that makes its item plan, or already planned), each with a column a day (yyyyMMdd) of
-- PlanDate1..PlanDate2 holding its planned quantity.
CREATE PROCEDURE MM_spMasterPlan_Prod(IN SessionID VARCHAR(20), IN MPMRowID VARCHAR(20), IN SODRowID VARCHAR(20), IN ViewI3ID VARCHAR(160),
    IN PlanDate1 DATE, IN PlanDate2 DATE, IN QtyUM1 DECIMAL(18,4))
BEGIN
    DECLARE n INT DEFAULT 0;
    SET @MM_mpm = MPMRowID, @MM_sod = SODRowID, @MM_vi3 = ViewI3ID, @MM_d1 = PlanDate1, @MM_qty = IFNULL(QtyUM1, 0), @MM_cols = '';
    WHILE n <= DATEDIFF(PlanDate2, PlanDate1) DO
        SET @MM_cols = CONCAT(@MM_cols, ', IFNULL(SUM(CASE WHEN DATEDIFF(d.PlanDate, @MM_d1) = ', n, ' THEN d.QtyUM1 END), 0) AS [',
                              DATE_FORMAT(DATE_ADD(PlanDate1, INTERVAL n DAY), '%Y%m%d'), ']');
        SET n = n + 1;
    END WHILE;
    SET @MM_sql = CONCAT('SELECT m.ModelID, m.ModelName1, m.MacCateID, ',
        '(SELECT COUNT(*) FROM EM_tblMachine e WHERE e.ModelID = m.ModelID AND e.IsLocked = 0) AS MacCount, ',
        'IFNULL(MAX(k.Cap1Mac1h), 0) AS Cap1Mac1h, @MM_qty AS QtyPlan', @MM_cols,
        ' FROM EM_tblModel m LEFT JOIN CL_tblItemList i ON i.ItemID = SUBSTRING_INDEX(@MM_vi3, ''|'', 1) ',
        'LEFT JOIN CL_tblItemPlan p ON p.ItemPlanID = i.ItemPlanID ',
        'LEFT JOIN MM_tblCapModel k ON k.ModelID = m.ModelID AND k.ItemPlanID = p.ItemPlanID ',
        'LEFT JOIN MM_tblMasterPlanDay d ON d.ModelID = m.ModelID AND d.MPMRowID = @MM_mpm AND d.SODRowID = @MM_sod AND d.ViewI3ID = @MM_vi3 ',
        'WHERE m.MacCateID = p.MacCateID OR d.ModelID IS NOT NULL GROUP BY m.ModelID, m.ModelName1, m.MacCateID ORDER BY m.ModelID');
    PREPARE MM_st FROM @MM_sql; EXECUTE MM_st; DEALLOCATE PREPARE MM_st;
END //

-- One model's quantity of one day, staged under the session.
CREATE PROCEDURE MM_spMasterZ3tmp_Save(IN SessionID VARCHAR(20), IN MPMRowID VARCHAR(20), IN SODRowID VARCHAR(20), IN ViewI3ID VARCHAR(160),
    IN ModelID VARCHAR(25), IN PlanDate DATE, IN QtyUM1 DECIMAL(18,4))
BEGIN
    REPLACE INTO MM_tmpMasterPlanDay (SessionID, MPMRowID, SODRowID, ViewI3ID, ModelID, PlanDate, QtyUM1)
    VALUES (SessionID, MPMRowID, SODRowID, ViewI3ID, IFNULL(ModelID, ''), PlanDate, IFNULL(QtyUM1, 0));
END //

-- The plan item's dates; with a session, its staged days of PlanDate1..PlanDate2 take the place of those saved.
CREATE PROCEDURE MM_spMasterPlan_Save(IN SessionID VARCHAR(20), IN MPMRowID VARCHAR(20), IN SODRowID VARCHAR(20), IN ViewI3ID VARCHAR(160),
    IN PlanDate1 DATE, IN PlanDate2 DATE)
BEGIN
    REPLACE INTO MM_tblMasterPlan (MPMRowID, SODRowID, ViewI3ID, PlanDate1, PlanDate2) VALUES (MPMRowID, SODRowID, ViewI3ID, PlanDate1, PlanDate2);
    IF IFNULL(SessionID, '') <> '' THEN
        DELETE FROM MM_tblMasterPlanDay WHERE MM_tblMasterPlanDay.MPMRowID = MPMRowID AND MM_tblMasterPlanDay.SODRowID = SODRowID
           AND MM_tblMasterPlanDay.ViewI3ID = ViewI3ID AND MM_tblMasterPlanDay.PlanDate BETWEEN PlanDate1 AND PlanDate2;
        INSERT INTO MM_tblMasterPlanDay (MPMRowID, SODRowID, ViewI3ID, ModelID, PlanDate, QtyUM1)
        SELECT t.MPMRowID, t.SODRowID, t.ViewI3ID, t.ModelID, t.PlanDate, t.QtyUM1 FROM MM_tmpMasterPlanDay t
         WHERE t.SessionID = SessionID AND t.MPMRowID = MPMRowID AND t.SODRowID = SODRowID AND t.ViewI3ID = ViewI3ID
           AND t.PlanDate BETWEEN PlanDate1 AND PlanDate2 AND t.QtyUM1 <> 0 AND t.ModelID <> '';
        DELETE FROM MM_tmpMasterPlanDay WHERE MM_tmpMasterPlanDay.SessionID = SessionID;
    END IF;
END //

-- The plan item's saved days, a row a model a day.
CREATE PROCEDURE MM_spMasterSche_Get(IN MPMRowID VARCHAR(20), IN SODRowID VARCHAR(20), IN ViewI3ID VARCHAR(160))
BEGIN
    SELECT d.MPMRowID, d.SODRowID, d.ViewI3ID, d.ModelID, IFNULL(m.ModelName1, '') AS ModelName1, d.PlanDate, d.QtyUM1,
           h.PlanDate1, h.PlanDate2
      FROM MM_tblMasterPlanDay d LEFT JOIN EM_tblModel m ON m.ModelID = d.ModelID
      LEFT JOIN MM_tblMasterPlan h ON h.MPMRowID = d.MPMRowID AND h.SODRowID = d.SODRowID AND h.ViewI3ID = d.ViewI3ID
     WHERE d.MPMRowID = MPMRowID AND d.SODRowID = SODRowID AND d.ViewI3ID = ViewI3ID ORDER BY d.PlanDate, d.ModelID;
END //

-- The models of category MacCateID (or of the one that makes ItemPlanID): their output a day and what PlanDate1..PlanDate2 already holds.
CREATE PROCEDURE MM_spMasterSche_Mod(IN SessionID VARCHAR(20), IN MacCateID VARCHAR(50), IN ItemPlanID VARCHAR(50), IN PlanDate1 DATE, IN PlanDate2 DATE)
BEGIN
    SELECT m.ModelID, m.ModelName1, m.MacCateID, q.MacCount, IFNULL(k.Cap1Mac1h, 0) AS Cap1Mac1h,
           q.MacCount * m.WorkShift * m.ShiftHour * IFNULL(k.Cap1Mac1h, 0) AS DayCap,
           IFNULL((SELECT SUM(d.QtyUM1) FROM MM_tblMasterPlanDay d WHERE d.ModelID = m.ModelID AND d.PlanDate BETWEEN PlanDate1 AND PlanDate2), 0) AS PlanQty
      FROM EM_tblModel m
      JOIN (SELECT m2.ModelID, (SELECT COUNT(*) FROM EM_tblMachine e WHERE e.ModelID = m2.ModelID AND e.IsLocked = 0) AS MacCount FROM EM_tblModel m2) q
        ON q.ModelID = m.ModelID
      LEFT JOIN MM_tblCapModel k ON k.ModelID = m.ModelID AND k.ItemPlanID = ItemPlanID
     WHERE (IFNULL(MacCateID, '') = '' OR m.MacCateID = MacCateID)
       AND (IFNULL(ItemPlanID, '') = '' OR m.MacCateID = (SELECT p.MacCateID FROM CL_tblItemPlan p WHERE p.ItemPlanID = ItemPlanID))
     ORDER BY m.ModelID;
END //

-- The plans' items due in Date1..Date2 (of plan MPMRowID, sales order SOID, machine category MacCateID, item ItemID when given), with
-- their sales order line's deadlines and their planned dates.
CREATE PROCEDURE MM_spMasterSche_Prod(IN SessionID VARCHAR(20), IN MPMRowID VARCHAR(20), IN SOID VARCHAR(50), IN MacCateID VARCHAR(50),
    IN ItemID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN Is1MU BOOLEAN, IN Is2GC BOOLEAN, IN Is3SX BOOLEAN)
BEGIN
    SELECT r.MRowID AS MPMRowID, r.SODRowID, CONCAT(r.ItemID, '|', r.ColorID, '|', r.SizeID) AS ViewI3ID, IFNULL(a.MasterID, '') AS MasterID,
           IFNULL(o.OrderID, '') AS OrderID, r.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, r.QtyUM1, IFNULL(i.UMID1, '') AS UMID1,
           IFNULL(i.ItemPlanID, '') AS ItemPlanID, IFNULL(d.DevDate, r.DevDate) AS Deadline, d.LtdDate, h.PlanDate1, h.PlanDate2
      FROM MM_tblMasterR r JOIN MM_tblMaster a ON a.MRowID = r.MRowID
      LEFT JOIN SM_tblOrderItem d ON d.RowID = r.SODRowID LEFT JOIN SM_tblOrder o ON o.MRowID = d.MRowID
      LEFT JOIN CL_tblItemList i ON i.ItemID = r.ItemID LEFT JOIN CL_tblItemPlan p ON p.ItemPlanID = i.ItemPlanID
      LEFT JOIN MM_tblMasterPlan h ON h.MPMRowID = r.MRowID AND h.SODRowID = r.SODRowID AND h.ViewI3ID = CONCAT(r.ItemID, '|', r.ColorID, '|', r.SizeID)
     WHERE (IFNULL(MPMRowID, '') = '' OR r.MRowID = MPMRowID) AND (IFNULL(SOID, '') = '' OR o.OrderID = SOID)
       AND (IFNULL(MacCateID, '') = '' OR p.MacCateID = MacCateID) AND (IFNULL(ItemID, '') = '' OR r.ItemID = ItemID)
       AND DATE(IFNULL(d.DevDate, r.DevDate)) BETWEEN Date1 AND Date2 AND a.iClosed = 0
     ORDER BY Deadline, r.MRowID, r.iRow;
END //

-- The material lines of order MOID2 (its OrderID), of the item, colour and size given (each when not empty).
CREATE PROCEDURE MM_spMoveM_Get(IN MOID2 VARCHAR(50), IN MItemID VARCHAR(50), IN MColorID VARCHAR(50), IN MSizeID VARCHAR(50))
BEGIN
    SELECT m.RowID, m.MRowID, o.OrderID, m.SOMRowID, m.MPMRowID, m.SODRowID, m.StoreID, m.MItemID, IFNULL(i.ItemName1, '') AS MItemName1,
           m.MColorID, m.MSizeID, m.QtyUM1, m.QtyUM2, m.ViewF3ID, m.Remark1
      FROM MM_tblOrderM m JOIN MM_tblOrder o ON o.MRowID = m.MRowID LEFT JOIN CL_tblItemList i ON i.ItemID = m.MItemID
     WHERE o.OrderID = MOID2 AND (IFNULL(MItemID, '') = '' OR m.MItemID = MItemID)
       AND (IFNULL(MColorID, '') = '' OR m.MColorID = MColorID) AND (IFNULL(MSizeID, '') = '' OR m.MSizeID = MSizeID)
     ORDER BY m.iRow;
END //

CREATE PROCEDURE MM_spOrderLabel_Load(IN MRowID VARCHAR(20))
BEGIN
    SELECT l.RowID, l.MRowID, l.ViewI3ID, l.LabelNo FROM MM_tblOrderLabel l WHERE l.MRowID = MRowID ORDER BY l.LabelNo, l.RowID;
END //

-- One label row (RowState Deleted: the label is removed).
CREATE PROCEDURE MM_spOrderLabel_Save(IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN ViewI3ID VARCHAR(160), IN LabelNo VARCHAR(20), IN CreatorID VARCHAR(20),
    IN RowState VARCHAR(10))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        DELETE l FROM MM_tblOrderLabel l WHERE l.RowID = RowID;
    ELSE
        REPLACE INTO MM_tblOrderLabel (RowID, MRowID, ViewI3ID, LabelNo, CreatorID)
        VALUES (RowID, IFNULL(MRowID, ''), IFNULL(ViewI3ID, ''), IFNULL(LabelNo, ''), IFNULL(CreatorID, ''));
    END IF;
END //

DELIMITER ;

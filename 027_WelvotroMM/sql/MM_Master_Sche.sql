-- Machine schedule (MS, MM_frmMachineScheV; MP's Tool "Xếp lịch", MM_frmMachineScheA; the scheduling wizard MM_frmMachineScheB):
-- each open plan's item (ViewI3ID = ItemID|ColorID|SizeID, its lines' quantity) is laid on machines day by day (MM_tblMachineSche).
-- A machine's output a day of an item is its hours a day (MM_tblCapacity, else its model's shifts) times its output an hour of the
-- item's plan group (MM_tblCapacityItem); an item's plan group (CL_tblItemPlan) names the machine category that makes it. The
-- wizard stages a plan item's days under its SessionID (MM_spMachineScheB_Save) and MM_spMachineScheA_Save puts them in place.

CREATE TABLE MM_tblMachineSche (
    MPMRowID  VARCHAR(20)   NOT NULL,
    ViewI3ID  VARCHAR(160)  NOT NULL,
    MachineID VARCHAR(50)   NOT NULL,
    PlanDate  DATE          NOT NULL,
    PlanQty   DECIMAL(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (MPMRowID, ViewI3ID, MachineID, PlanDate),
    KEY (MachineID, PlanDate)
);

CREATE TABLE MM_tmpMachineSche (
    SessionID VARCHAR(20)   NOT NULL,
    ViewI3ID  VARCHAR(160)  NOT NULL,
    MachineID VARCHAR(50)   NOT NULL,
    PlanDate  DATE          NOT NULL,
    PlanQty   DECIMAL(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (SessionID, ViewI3ID, MachineID, PlanDate)
);

DELIMITER //

-- The machines (into temporary MM_tmpScheMac): of category MacCateID, or that make plan group ItemPlanID when it is given; their
-- hours a day and output a day (DayMax: of ItemPlanID, else of the best item plan they make, else their category's standard).
CREATE PROCEDURE MM_spMachineSche_Mac(IN MacCateID VARCHAR(50), IN ItemPlanID VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpScheMac;
    CREATE TEMPORARY TABLE MM_tmpScheMac AS
    SELECT q.MachineID, q.MachineName1, q.MacCateID, q.HourDay, q.HourQty, CAST(q.HourDay * q.HourQty AS DECIMAL(18,4)) AS DayMax
      FROM (SELECT e.MachineID, e.MachineName1, COALESCE(NULLIF(e.MacCateID, ''), m.MacCateID, '') AS MacCateID,
                   IFNULL(c.ShiftDay, IFNULL(m.WorkShift, 0)) * IFNULL(c.ShiftHour, IFNULL(m.ShiftHour, 0)) AS HourDay,
                   IF(IFNULL(ItemPlanID, '') = '', COALESCE((SELECT MAX(i.HourQty) FROM MM_tblCapacityItem i WHERE i.MachineID = e.MachineID),
                          (SELECT k.PlanHourStd FROM MM_tblCapacityCate k WHERE k.MacCateID = COALESCE(NULLIF(e.MacCateID, ''), m.MacCateID)
                            ORDER BY k.ItemPlanID LIMIT 1), 0),
                      IFNULL((SELECT i.HourQty FROM MM_tblCapacityItem i WHERE i.MachineID = e.MachineID AND i.ItemPlanID = ItemPlanID), 0)) AS HourQty
              FROM EM_tblMachine e
              LEFT JOIN EM_tblModel m ON m.ModelID = e.ModelID
              LEFT JOIN MM_tblCapacity c ON c.MachineID = e.MachineID
             WHERE e.IsLocked = 0) q
     WHERE IF(IFNULL(ItemPlanID, '') = '', q.MacCateID = IFNULL(MacCateID, ''),
              EXISTS (SELECT 1 FROM MM_tblCapacityItem i WHERE i.MachineID = q.MachineID AND i.ItemPlanID = ItemPlanID));
END //

-- The open plans' items (into temporary MM_tmpScheItem): of plan MPMRowID, or, when it is empty, those whose plan group is made by
-- category MacCateID; with their quantity, what machines have of them and what is left, their first sales order line and delivery.
CREATE PROCEDURE MM_spMachineSche_Items(IN MPMRowID VARCHAR(20), IN MacCateID VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpScheItem;
    CREATE TEMPORARY TABLE MM_tmpScheItem AS
    SELECT q.*, CAST(q.MasterQty - q.PlannedQty AS DECIMAL(18,4)) AS RemainQty
      FROM (SELECT r.MRowID AS MPMRowID, m.MasterID, m.MasterDate, CONCAT(r.ItemID, '|', r.ColorID, '|', r.SizeID) AS ViewI3ID,
                   r.ItemID, r.ColorID, r.SizeID, IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(i.UMID, '') AS UMID,
                   IFNULL(i.ItemPlanID, '') AS ItemPlanID, IFNULL(p.ItemPlanName1, '') AS ItemPlanName1,
                   IFNULL(MAX(r.SODRowID), '') AS SODRowID, IFNULL(MAX(o.OrderID), '') AS SOID,
                   CAST(SUM(r.QtyUM1) AS DECIMAL(18,4)) AS MasterQty,
                   CAST(IFNULL((SELECT SUM(s.PlanQty) FROM MM_tblMachineSche s WHERE s.MPMRowID = r.MRowID
                                   AND s.ViewI3ID = CONCAT(r.ItemID, '|', r.ColorID, '|', r.SizeID)), 0) AS DECIMAL(18,4)) AS PlannedQty,
                   CAST(GREATEST(IFNULL(m.MasterDate, CURDATE()), CURDATE()) AS DATE) AS PlanDate1,
                   CAST(GREATEST(IFNULL(MIN(r.DevDate), CURDATE() + INTERVAL 30 DAY), GREATEST(IFNULL(m.MasterDate, CURDATE()), CURDATE())) AS DATE) AS PlanDate2,
                   MIN(IF(r.SODRowID = '', NULL, r.DevDate)) AS DevDateSO
              FROM MM_tblMasterR r
              JOIN MM_tblMaster m ON m.MRowID = r.MRowID
              LEFT JOIN CL_tblItemList i ON i.ItemID = r.ItemID
              LEFT JOIN CL_tblItemPlan p ON p.ItemPlanID = i.ItemPlanID
              LEFT JOIN SM_tblOrder o ON o.MRowID = r.SOMRowID
             WHERE m.iClosed = 0 AND m.TransID = 'MP'
               AND IF(IFNULL(MPMRowID, '') = '', IFNULL(p.MacCateID, '') = IFNULL(MacCateID, ''), r.MRowID = MPMRowID)
             GROUP BY r.MRowID, r.ItemID, r.ColorID, r.SizeID) q;
END //

-- The date columns yyyyMMdd from Date1 to Date2 (into @MM_cols): each the quantity of MM_tblMachineSche s on that day where Cond holds.
CREATE PROCEDURE MM_spMachineSche_Cols(IN Date1 DATE, IN Date2 DATE, IN Cond TEXT)
BEGIN
    DECLARE d DATE DEFAULT Date1;
    SET @MM_cols = '';
    WHILE d <= Date2 AND DATEDIFF(d, Date1) < 400 DO
        SET @MM_cols = CONCAT(@MM_cols, ', CAST(IFNULL((SELECT SUM(s.PlanQty) FROM MM_tblMachineSche s WHERE s.PlanDate = ''', d, ''' AND ',
            Cond, '), 0) AS DECIMAL(18,4)) AS `', DATE_FORMAT(d, '%Y%m%d'), '`');
        SET d = d + INTERVAL 1 DAY;
    END WHILE;
END //

-- MS's first page: category MacCateID's machines with their output a day, what is laid on them from Date1 to Date2 and what they
-- made then (MW); with IsItem, what each machine has of each item then.
CREATE PROCEDURE MM_spMachineScheV_Get1(IN MacCateID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IsItem BOOLEAN)
BEGIN
    CALL MM_spMachineSche_Mac(MacCateID, '');
    IF IFNULL(IsItem, 0) = 0 THEN
        SELECT c.MachineID, c.MachineName1, c.HourDay, c.DayMax,
               CAST(IFNULL((SELECT SUM(s.PlanQty) FROM MM_tblMachineSche s WHERE s.MachineID = c.MachineID AND s.PlanDate BETWEEN Date1 AND Date2), 0) AS DECIMAL(18,4)) AS PlanQty,
               CAST(IFNULL((SELECT SUM(i.QtyUM1) FROM MM_tblStatistic t JOIN MM_tblStatisticItem i ON i.MRowID = t.MRowID
                             WHERE t.MachineID = c.MachineID AND i.IsScrap = 0 AND t.DocumentDate BETWEEN Date1 AND Date2), 0) AS DECIMAL(18,4)) AS RealQty,
               CAST(0 AS DECIMAL(18,4)) AS MacCap, CAST(0 AS DECIMAL(18,4)) AS EmptyCap
          FROM MM_tmpScheMac c ORDER BY c.MachineID;
    ELSE
        SELECT c.MachineID, c.MachineName1, s.ViewI3ID, MAX(l.ItemID) AS ItemID, MAX(l.ItemName1) AS ItemName1, MAX(m.MasterID) AS MasterID,
               CAST(SUM(s.PlanQty) AS DECIMAL(18,4)) AS QtyUM1, MIN(s.PlanDate) AS PlanDate1, MAX(s.PlanDate) AS PlanDate2, MAX(m.MasterID) AS Remark1
          FROM MM_tmpScheMac c
          JOIN MM_tblMachineSche s ON s.MachineID = c.MachineID AND s.PlanDate BETWEEN Date1 AND Date2
          LEFT JOIN MM_tblMaster m ON m.MRowID = s.MPMRowID
          LEFT JOIN CL_tblItemList l ON l.ItemID = SUBSTRING_INDEX(s.ViewI3ID, '|', 1)
         GROUP BY c.MachineID, c.MachineName1, s.MPMRowID, s.ViewI3ID
         ORDER BY c.MachineID, MIN(s.PlanDate);
    END IF;
END //

-- MS's detail page: the same machines (or their items, with IsItem) with a column a day from Date1 to Date2 of what is laid on them.
CREATE PROCEDURE MM_spMachineScheV_Get2(IN MacCateID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN IsItem BOOLEAN, IN OutputName VARCHAR(50))
BEGIN
    CALL MM_spMachineSche_Mac(MacCateID, '');
    SET @MM_d1 = Date1, @MM_d2 = Date2;
    IF IFNULL(IsItem, 0) = 0 THEN
        CALL MM_spMachineSche_Cols(Date1, Date2, 's.MachineID = c.MachineID');
        SET @MM_sql = CONCAT('SELECT c.MachineID, c.MachineName1, c.HourDay, c.DayMax, ',
            'CAST(IFNULL((SELECT SUM(s.PlanQty) FROM MM_tblMachineSche s WHERE s.MachineID = c.MachineID AND s.PlanDate BETWEEN ? AND ?), 0) AS DECIMAL(18,4)) AS PlanQty, ',
            'CAST(0 AS DECIMAL(18,4)) AS MacCap, CAST(0 AS DECIMAL(18,4)) AS EmptyCap', @MM_cols,
            ' FROM MM_tmpScheMac c ORDER BY c.MachineID');
    ELSE
        CALL MM_spMachineSche_Cols(Date1, Date2, 's.MachineID = c.MachineID AND s.MPMRowID = c.MPMRowID AND s.ViewI3ID = c.ViewI3ID');
        SET @MM_sql = CONCAT('SELECT c.*', @MM_cols, ' FROM (SELECT DISTINCT c.MachineID, c.MachineName1, s.MPMRowID, s.ViewI3ID, ',
            'IFNULL(l.ItemID, '''') AS ItemID, IFNULL(l.ItemName1, '''') AS ItemName1, IFNULL(m.MasterID, '''') AS MasterID, ',
            '(SELECT SUM(x.PlanQty) FROM MM_tblMachineSche x WHERE x.MachineID = c.MachineID AND x.MPMRowID = s.MPMRowID AND x.ViewI3ID = s.ViewI3ID ',
            'AND x.PlanDate BETWEEN ? AND ?) AS QtyUM1, IFNULL(m.MasterID, '''') AS Remark1 ',
            'FROM MM_tmpScheMac c JOIN MM_tblMachineSche s ON s.MachineID = c.MachineID ',
            'LEFT JOIN MM_tblMaster m ON m.MRowID = s.MPMRowID LEFT JOIN CL_tblItemList l ON l.ItemID = SUBSTRING_INDEX(s.ViewI3ID, ''|'', 1)) c ',
            'WHERE c.QtyUM1 > 0 ORDER BY c.MachineID, c.ItemID');
    END IF;
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt USING @MM_d1, @MM_d2;
    DEALLOCATE PREPARE MM_stmt;
END //

-- MS's last page: the open plans' items that category MacCateID makes, with what is still to lay on machines.
CREATE PROCEDURE MM_spMachineScheV_Get3(IN MacCateID VARCHAR(50))
BEGIN
    CALL MM_spMachineSche_Items('', MacCateID);
    SELECT t.* FROM MM_tmpScheItem t WHERE t.RemainQty > 0 ORDER BY t.MasterDate, t.MasterID, t.ItemID;
END //

-- MP's schedule (MM_frmMachineScheA): plan MPMRowID's items.
CREATE PROCEDURE MM_spMachineScheA_Get3(IN MPMRowID VARCHAR(20))
BEGIN
    CALL MM_spMachineSche_Items(MPMRowID, '');
    SELECT t.* FROM MM_tmpScheItem t ORDER BY t.ItemID, t.ColorID, t.SizeID;
END //

-- With IsItem: the machines that plan MPMRowID's item ViewI3ID is laid on, with their quantity and days. Without: the plan's plan
-- groups with their quantity and what is laid of them (their machines in MM_spMachineScheA_Get2).
CREATE PROCEDURE MM_spMachineScheA_Get1(IN MPMRowID VARCHAR(20), IN ViewI3ID VARCHAR(160), IN IsItem BOOLEAN)
BEGIN
    CALL MM_spMachineSche_Items(MPMRowID, '');
    IF IFNULL(IsItem, 0) = 1 THEN
        SELECT s.MachineID, IFNULL(e.MachineName1, '') AS MachineName1, t.ItemID, t.ItemName1, CAST(SUM(s.PlanQty) AS DECIMAL(18,4)) AS QtyUM1,
               MIN(s.PlanDate) AS PlanDate1, MAX(s.PlanDate) AS PlanDate2, '' AS Remark1
          FROM MM_tblMachineSche s
          JOIN MM_tmpScheItem t ON t.ViewI3ID = s.ViewI3ID
          LEFT JOIN EM_tblMachine e ON e.MachineID = s.MachineID
         WHERE s.MPMRowID = MPMRowID AND s.ViewI3ID = ViewI3ID
         GROUP BY s.MachineID, e.MachineName1, t.ItemID, t.ItemName1 ORDER BY s.MachineID;
    ELSE
        SELECT t.ItemPlanID, MAX(t.ItemPlanName1) AS ItemPlanName1, CAST(SUM(t.MasterQty) AS DECIMAL(18,4)) AS QtyUM1,
               CAST(SUM(t.PlannedQty) AS DECIMAL(18,4)) AS PlannedQty, CAST(SUM(t.RemainQty) AS DECIMAL(18,4)) AS RemainQty
          FROM MM_tmpScheItem t GROUP BY t.ItemPlanID ORDER BY t.ItemPlanID;
    END IF;
END //

CREATE PROCEDURE MM_spMachineScheA_Get2(IN MPMRowID VARCHAR(20))
BEGIN
    CALL MM_spMachineSche_Items(MPMRowID, '');
    SELECT t.ItemPlanID, s.MachineID, IFNULL(e.MachineName1, '') AS MachineName1, t.ItemID, t.ItemName1,
           CAST(SUM(s.PlanQty) AS DECIMAL(18,4)) AS QtyUM1, MIN(s.PlanDate) AS PlanDate1, MAX(s.PlanDate) AS PlanDate2, '' AS Remark1
      FROM MM_tblMachineSche s
      JOIN MM_tmpScheItem t ON t.ViewI3ID = s.ViewI3ID
      LEFT JOIN EM_tblMachine e ON e.MachineID = s.MachineID
     WHERE s.MPMRowID = MPMRowID
     GROUP BY t.ItemPlanID, s.MachineID, e.MachineName1, t.ItemID, t.ItemName1 ORDER BY t.ItemPlanID, s.MachineID;
END //

-- The wizard's machines for plan MPMRowID's item ViewI3ID (those picked under SessionID when it is given): their output an hour and
-- a day of the item, the hours and days that MasterQty takes on each, and a column a day from PlanDate1 to PlanDate2 of what the
-- machine has of other items then (PlannedQty their sum); PlanQty, PlanDay, PlanDate1/2 for the plan the wizard lays.
CREATE PROCEDURE MM_spMachineScheB_Get1(IN SessionID VARCHAR(20), IN MPMRowID VARCHAR(20), IN ViewI3ID VARCHAR(160), IN PlanDate1 DATE,
    IN PlanDate2 DATE, IN MasterQty DECIMAL(18,4), IN OutputName VARCHAR(50))
BEGIN
    DECLARE vPlan VARCHAR(50);
    SELECT IFNULL(MAX(i.ItemPlanID), '') INTO vPlan FROM CL_tblItemList i WHERE i.ItemID = SUBSTRING_INDEX(ViewI3ID, '|', 1);
    CALL MM_spMachineSche_Mac('', vPlan);
    IF IFNULL(SessionID, '') <> '' THEN
        DELETE c FROM MM_tmpScheMac c WHERE NOT EXISTS (SELECT 1 FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID AND l.EntryID = c.MachineID);
    END IF;
    SET @MM_d1 = PlanDate1, @MM_d2 = PlanDate2, @MM_mp = IFNULL(MPMRowID, ''), @MM_vi = IFNULL(ViewI3ID, ''), @MM_q = IFNULL(MasterQty, 0);
    CALL MM_spMachineSche_Cols(PlanDate1, PlanDate2, 's.MachineID = c.MachineID AND NOT (s.MPMRowID = @MM_mp AND s.ViewI3ID = @MM_vi)');
    SET @MM_sql = CONCAT('SELECT c.MachineID, c.MachineName1, c.HourDay, c.HourQty, c.DayMax, ',
        'CAST(IF(c.HourQty > 0, ? / c.HourQty, 0) AS DECIMAL(18,2)) AS EstiHour, CAST(IF(c.DayMax > 0, CEILING(? / c.DayMax), 0) AS DECIMAL(18,0)) AS EstiDay, ',
        'CAST(IFNULL((SELECT SUM(s.PlanQty) FROM MM_tblMachineSche s WHERE s.MachineID = c.MachineID AND s.PlanDate BETWEEN ? AND ? ',
        'AND NOT (s.MPMRowID = @MM_mp AND s.ViewI3ID = @MM_vi)), 0) AS DECIMAL(18,4)) AS PlannedQty, ',
        'CAST(0 AS DECIMAL(18,4)) AS PlanQty, CAST(0 AS DECIMAL(18,0)) AS PlanDay, CAST(NULL AS DATE) AS PlanDate1, CAST(NULL AS DATE) AS PlanDate2',
        @MM_cols, ' FROM MM_tmpScheMac c ORDER BY c.MachineID');
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt USING @MM_q, @MM_q, @MM_d1, @MM_d2;
    DEALLOCATE PREPARE MM_stmt;
END //

-- Stages the wizard's quantity of machine MachineID on PlanDate for item ViewI3ID under SessionID.
CREATE PROCEDURE MM_spMachineScheB_Save(IN SessionID VARCHAR(20), IN ViewI3ID VARCHAR(160), IN MachineID VARCHAR(50), IN PlanDate DATE,
    IN PlanQty DECIMAL(18,4))
BEGIN
    REPLACE INTO MM_tmpMachineSche (SessionID, ViewI3ID, MachineID, PlanDate, PlanQty)
    VALUES (SessionID, IFNULL(ViewI3ID, ''), IFNULL(MachineID, ''), PlanDate, IFNULL(PlanQty, 0));
END //

-- Puts the days staged under SessionID in place of plan MPMRowID's item ViewI3ID's schedule.
CREATE PROCEDURE MM_spMachineScheA_Save(IN SessionID VARCHAR(20), IN MPMRowID VARCHAR(20), IN ViewI3ID VARCHAR(160), IN MasterQty DECIMAL(18,4))
BEGIN
    DELETE s FROM MM_tblMachineSche s WHERE s.MPMRowID = MPMRowID AND s.ViewI3ID = ViewI3ID;
    INSERT INTO MM_tblMachineSche (MPMRowID, ViewI3ID, MachineID, PlanDate, PlanQty)
    SELECT MPMRowID, t.ViewI3ID, t.MachineID, t.PlanDate, t.PlanQty FROM MM_tmpMachineSche t
     WHERE t.SessionID = SessionID AND t.ViewI3ID = ViewI3ID AND t.PlanQty > 0;
    DELETE t FROM MM_tmpMachineSche t WHERE t.SessionID = SessionID AND t.ViewI3ID = ViewI3ID;
END //

-- Moves the schedules of the machines picked under SessionID from MoveDate on by MoveDay days: all of them (Set1), or laying their
-- days in order on the working days (not Sundays) from MoveDate + MoveDay, so that the empty days between them fill (Set2). Nothing
-- moves when a moved day would fall after its plan line's sales order's delivery: those days are returned (IsReturn 0).
CREATE PROCEDURE MM_spMachineScheV_Move(IN SessionID VARCHAR(20), IN MoveDate DATE, IN MoveDay INT, IN IsFill BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpScheMove;
    CREATE TEMPORARY TABLE MM_tmpScheMove AS
    SELECT s.MPMRowID, s.ViewI3ID, s.MachineID, s.PlanDate, s.PlanQty, s.PlanDate AS NewDate,
           DENSE_RANK() OVER (PARTITION BY s.MachineID ORDER BY s.PlanDate) AS iDay
      FROM MM_tblMachineSche s
     WHERE s.PlanDate >= MoveDate AND EXISTS (SELECT 1 FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID AND l.EntryID = s.MachineID);
    IF IFNULL(IsFill, 0) = 0 THEN
        UPDATE MM_tmpScheMove t SET t.NewDate = t.PlanDate + INTERVAL MoveDay DAY;
    ELSE
        DROP TEMPORARY TABLE IF EXISTS MM_tmpScheDays;
        CREATE TEMPORARY TABLE MM_tmpScheDays AS
        WITH RECURSIVE d (WorkDate, n) AS (SELECT MoveDate + INTERVAL MoveDay DAY, 0 UNION ALL SELECT d.WorkDate + INTERVAL 1 DAY, d.n + 1 FROM d WHERE d.n < 1000)
        SELECT d.WorkDate, ROW_NUMBER() OVER (ORDER BY d.WorkDate) AS iDay FROM d WHERE DAYOFWEEK(d.WorkDate) <> 1;
        UPDATE MM_tmpScheMove t JOIN MM_tmpScheDays d ON d.iDay = t.iDay SET t.NewDate = d.WorkDate;
    END IF;
    IF EXISTS (SELECT 1 FROM MM_tmpScheMove t JOIN MM_tblMasterR r ON r.MRowID = t.MPMRowID AND CONCAT(r.ItemID, '|', r.ColorID, '|', r.SizeID) = t.ViewI3ID
                WHERE r.SODRowID <> '' AND r.DevDate IS NOT NULL AND t.NewDate > DATE(r.DevDate)) THEN
        SELECT DISTINCT 0 AS IsReturn, t.MachineID, IFNULL(e.MachineName1, '') AS MachineName1, r.ItemID, IFNULL(i.ItemName1, '') AS ItemName1,
               t.PlanQty AS QtyUM1, t.PlanDate, t.NewDate, r.DevDate, CONCAT(DATE_FORMAT(t.NewDate, '%d/%m/%Y'), ' > ', DATE_FORMAT(r.DevDate, '%d/%m/%Y')) AS Remark1
          FROM MM_tmpScheMove t
          JOIN MM_tblMasterR r ON r.MRowID = t.MPMRowID AND CONCAT(r.ItemID, '|', r.ColorID, '|', r.SizeID) = t.ViewI3ID
          LEFT JOIN EM_tblMachine e ON e.MachineID = t.MachineID
          LEFT JOIN CL_tblItemList i ON i.ItemID = r.ItemID
         WHERE r.SODRowID <> '' AND r.DevDate IS NOT NULL AND t.NewDate > DATE(r.DevDate)
         ORDER BY t.MachineID, t.PlanDate;
    ELSE
        DELETE s FROM MM_tblMachineSche s JOIN MM_tmpScheMove t ON t.MPMRowID = s.MPMRowID AND t.ViewI3ID = s.ViewI3ID
           AND t.MachineID = s.MachineID AND t.PlanDate = s.PlanDate;
        INSERT INTO MM_tblMachineSche (MPMRowID, ViewI3ID, MachineID, PlanDate, PlanQty)
        SELECT t.MPMRowID, t.ViewI3ID, t.MachineID, t.NewDate, t.PlanQty FROM MM_tmpScheMove t
            ON DUPLICATE KEY UPDATE PlanQty = MM_tblMachineSche.PlanQty + VALUES(PlanQty);
        SELECT 1 AS IsReturn, COUNT(*) AS QtyUM1 FROM MM_tmpScheMove t;
    END IF;
END //

CREATE PROCEDURE MM_spMachineScheV_Set1(IN SessionID VARCHAR(20), IN MoveDate DATE, IN MoveDay INT)
BEGIN
    CALL MM_spMachineScheV_Move(SessionID, MoveDate, MoveDay, 0);
END //

CREATE PROCEDURE MM_spMachineScheV_Set2(IN SessionID VARCHAR(20), IN MoveDate DATE, IN MoveDay INT)
BEGIN
    CALL MM_spMachineScheV_Move(SessionID, MoveDate, MoveDay, 1);
END //

DELIMITER ;

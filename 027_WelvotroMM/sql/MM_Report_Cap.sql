-- Machines' capacity (MM56 by category, MM57 by machine; MS's header through EM_spCategory_Find's PlanDayMax): a machine's output a
-- day is its hours a day (MM_tblCapacity, else its model's shifts) times its best output an hour (MM_tblCapacityItem, else its
-- category's standard, MM_tblCapacityCate), as MM_spMachineSche_Mac gives it with no plan group; its working days are those of
-- Date1..Date2 but Sundays; what is laid on it is MM_tblMachineSche's.

DELIMITER //

CREATE FUNCTION MM_fnMacDayMax(pMachineID VARCHAR(50)) RETURNS DECIMAL(18,4) READS SQL DATA
BEGIN
    RETURN IFNULL((SELECT IFNULL(c.ShiftDay, IFNULL(m.WorkShift, 0)) * IFNULL(c.ShiftHour, IFNULL(m.ShiftHour, 0)) *
                          COALESCE((SELECT MAX(i.HourQty) FROM MM_tblCapacityItem i WHERE i.MachineID = e.MachineID),
                                   (SELECT k.PlanHourStd FROM MM_tblCapacityCate k WHERE k.MacCateID = COALESCE(NULLIF(e.MacCateID, ''), m.MacCateID)
                                     ORDER BY k.ItemPlanID LIMIT 1), 0)
                     FROM EM_tblMachine e
                     LEFT JOIN EM_tblModel m ON m.ModelID = e.ModelID
                     LEFT JOIN MM_tblCapacity c ON c.MachineID = e.MachineID
                    WHERE e.MachineID = pMachineID), 0);
END //

-- MM57: each machine picked (EMC, EMM under SessionID) on each working day, its output a day, what is laid on it and what is left.
CREATE PROCEDURE MM_rptMachineCap(IN SessionID VARCHAR(20), IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS EM_tmpRpt;
    CREATE TEMPORARY TABLE EM_tmpRpt AS
    WITH RECURSIVE d AS (SELECT CAST(Date1 AS DATE) AS PlanDate UNION ALL SELECT d.PlanDate + INTERVAL 1 DAY FROM d WHERE d.PlanDate < Date2)
    SELECT q.MachineID, q.MachineName1, q.MacCateID, IFNULL(g.MacCateName1, '') AS MacCateName1, d.PlanDate,
           DATE_FORMAT(d.PlanDate, '%Y/%m') AS PeriodID, q.DayMax,
           CAST(IFNULL((SELECT SUM(s.PlanQty) FROM MM_tblMachineSche s WHERE s.MachineID = q.MachineID AND s.PlanDate = d.PlanDate), 0) AS DECIMAL(18,4)) AS PlanQty,
           CAST(0 AS DECIMAL(18,4)) AS RemainQty
      FROM (SELECT e.MachineID, e.MachineName1, COALESCE(NULLIF(e.MacCateID, ''), m.MacCateID, '') AS MacCateID,
                   MM_fnMacDayMax(e.MachineID) AS DayMax
              FROM EM_tblMachine e LEFT JOIN EM_tblModel m ON m.ModelID = e.ModelID
             WHERE e.IsLocked = 0 AND EM_fnInPick(SessionID, 'EMM', e.MachineID)) q
      JOIN d ON DAYOFWEEK(d.PlanDate) <> 1
      LEFT JOIN EM_tblCategory g ON g.MacCateID = q.MacCateID
     WHERE EM_fnInPick(SessionID, 'EMC', q.MacCateID)
     ORDER BY q.MacCateID, q.MachineID, d.PlanDate;
    UPDATE EM_tmpRpt t SET t.RemainQty = t.DayMax - t.PlanQty;
    CALL EM_spRptOut(OutputName, 'MM_rptMachineCap', IsReturn);
END //

-- MM56: each category picked, its machines' output a day, working days and capacity over the period, what is laid and what is left.
CREATE PROCEDURE MM_rptMacCateCap(IN SessionID VARCHAR(20), IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL MM_rptMachineCap(SessionID, BranchID, Date1, Date2, 0, OutputName);
    SET @MM_sql = CONCAT('CREATE TEMPORARY TABLE EM_tmpRpt AS SELECT r.MacCateID, MAX(r.MacCateName1) AS MacCateName1, ',
        'COUNT(DISTINCT r.MachineID) AS MachineNum, CAST(SUM(r.DayMax) / COUNT(DISTINCT r.PlanDate) AS DECIMAL(18,4)) AS PlanDayMax, ',
        'COUNT(DISTINCT r.PlanDate) AS WorkDay, CAST(SUM(r.DayMax) AS DECIMAL(18,4)) AS Capacity, CAST(SUM(r.PlanQty) AS DECIMAL(18,4)) AS PlanQty, ',
        'CAST(SUM(r.RemainQty) AS DECIMAL(18,4)) AS RemainQty FROM `z', REPLACE(IFNULL(OutputName, ''), '`', '``'),
        '_MM_rptMachineCap` r GROUP BY r.MacCateID ORDER BY r.MacCateID');
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    CALL EM_spRptOut(OutputName, 'MM_rptMacCateCap', IsReturn);
END //

DELIMITER ;

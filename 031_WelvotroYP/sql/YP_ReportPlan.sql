-- YP's reports on the shift schedules (YP_tblDailySche) against the production orders and the daily reports: each schedule line
-- with its line (StageID: the plan's TransID), customer's sales order, production order and item, the order's quantity, the
-- quantity put on the schedule and what the daily report of the same plan (same header) made of that item on that machine (its
-- stock-in, on the weaving line its end-of-shift and weighed quantities, plus the adjustment).
-- 61: the plans of TransID ('' every line) from PlanDate1 to PlanDate2 (1: by line, 2: by order); 62: one plan's lines; 63: one
-- plan's production orders with what is left to put on a schedule; 91: every open order's lines by line (StageID '' every one).
-- Each order line's quantity counts once; 61 adds a column a day (yyyyMMdd) from PlanDate1 to PlanDate2 of the quantity put on
-- the schedules of that day.

DELIMITER //

CREATE PROCEDURE YP_spRptPlan(IN SessionID VARCHAR(50), IN TransID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN MRowID VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS
    SELECT d.TransID AS StageID, d.WorkDate, d.ShiftCode, d.DepartID, s.MachineID, IFNULL(so.ObjectID, '') AS ObjectID,
           IFNULL(c.ObjectName1, '') AS ObjectName1, IFNULL(so.OrderID, '') AS SOID, IFNULL(o.OrderID, '') AS OrderID,
           IFNULL(f.FItemID, '') AS RItemID, IFNULL(f.FItemID, '') AS FItemID, IFNULL(f.FItemID, '') AS ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, s.MOfRowID, IFNULL(f.QtyUM1, 0) AS QtyOrder, s.QtyUM1 AS QtySche,
           IFNULL((SELECT SUM(IF(d.TransID = 'YPW', w.QtyUM1SS + w.QtyUM1EB, w.QtyUM1IV) + w.AdjQty1) FROM YP_tblDailyWork w
                    WHERE w.MRowID = d.MRowID AND w.MachineID = s.MachineID AND w.ViewI3ID = f.FItemID), 0) AS QtyDone,
           s.Time1, s.Time2, s.Remark
      FROM YP_tblDailySche s
      JOIN YP_tblDailyList d ON d.MRowID = s.MRowID
      LEFT JOIN MM_tblOrderF f ON f.RowID = s.MOfRowID
      LEFT JOIN MM_tblOrder o ON o.MRowID = f.MRowID
      LEFT JOIN SM_tblOrder so ON so.MRowID = f.SOMRowID
      LEFT JOIN CL_tblObjectList c ON c.ObjectID = so.ObjectID
      LEFT JOIN CL_tblItemList i ON i.ItemID = f.FItemID
     WHERE (IFNULL(MRowID, '') = '' OR d.MRowID = MRowID) AND YP_fnPick(SessionID, 'CLXMS', TransID, d.TransID)
       AND d.WorkDate BETWEEN IFNULL(Date1, '1900-01-01') AND IFNULL(Date2, '9999-12-31')
     ORDER BY d.TransID, d.WorkDate, s.MachineID, s.Time1;
END //

-- The rows of YP_tmpOut summed by line (into z..1) and by customer, order and item (z..2), with a column a day from Date1 to Date2.
CREATE PROCEDURE YP_spRptPlanOut(IN OutputName VARCHAR(100), IN Name1 VARCHAR(50), IN Name2 VARCHAR(50), IN Date1 DATE, IN Date2 DATE)
BEGIN
    CALL YP_spDayCols(Date1, Date2, 'SUM(IF(p.WorkDate = @D, p.QtySche, 0))');
    DROP TEMPORARY TABLE IF EXISTS YP_tmpPlan;
    CREATE TEMPORARY TABLE YP_tmpPlan AS SELECT o.* FROM YP_tmpOut o;
    DROP TEMPORARY TABLE YP_tmpOut;
    SET @YP_sql = CONCAT('CREATE TEMPORARY TABLE YP_tmpOut AS SELECT p.StageID, SUM(p.QtySche) AS QtySche, SUM(p.QtyDone) AS QtyDone, ',
        'SUM(p.QtySche - p.QtyDone) AS QtyLeft', @YP_cols, ' FROM YP_tmpPlan p GROUP BY p.StageID');
    PREPARE YP_stmt FROM @YP_sql; EXECUTE YP_stmt; DEALLOCATE PREPARE YP_stmt;
    CALL YP_spOut(OutputName, Name1, 0);
    SET @YP_sql = CONCAT('CREATE TEMPORARY TABLE YP_tmpOut AS SELECT p.ObjectID, MAX(p.ObjectName1) AS ObjectName1, p.SOID, p.OrderID, p.RItemID, ',
        'p.StageID, p.FItemID, p.ItemID, MAX(p.ItemName1) AS ItemName1, ',
        'MAX(p.QtyOrder) AS QtyOrder, ',
        'SUM(p.QtySche) AS QtySche, SUM(p.QtyDone) AS QtyDone, SUM(p.QtySche - p.QtyDone) AS QtyLeft', @YP_cols,
        ' FROM YP_tmpPlan p GROUP BY p.ObjectID, p.SOID, p.OrderID, p.RItemID, p.StageID, p.FItemID, p.ItemID');
    PREPARE YP_stmt FROM @YP_sql; EXECUTE YP_stmt; DEALLOCATE PREPARE YP_stmt;
    UPDATE YP_tmpOut o
       SET o.QtyOrder = IFNULL((SELECT SUM(f.QtyUM1) FROM MM_tblOrderF f WHERE f.RowID IN (SELECT p.MOfRowID FROM YP_tmpPlan p
                          WHERE p.ObjectID = o.ObjectID AND p.SOID = o.SOID AND p.OrderID = o.OrderID AND p.RItemID = o.RItemID
                            AND p.StageID = o.StageID AND p.FItemID = o.FItemID AND p.ItemID = o.ItemID)), 0);
    CALL YP_spOut(OutputName, Name2, 0);
    DROP TEMPORARY TABLE YP_tmpPlan;
END //

CREATE PROCEDURE YP_rpt61General(IN TransID VARCHAR(10), IN PlanDate1 DATE, IN PlanDate2 DATE, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptPlan('', TransID, PlanDate1, PlanDate2, '');
    CALL YP_spRptPlanOut(OutputName, 'tmp61General1', 'tmp61General2', PlanDate1, PlanDate2);
END //

CREATE PROCEDURE YP_rpt62General(IN MenuID VARCHAR(20), IN MRowID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptPlan('', '', NULL, NULL, IF(IFNULL(MRowID, '') = '', '~', MRowID));
    CALL YP_spOut(OutputName, 'tmp62General2', 0);
END //

CREATE PROCEDURE YP_rpt63General(IN MenuID VARCHAR(20), IN MRowID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS
    SELECT o.OrderID, o.ObjectID, IFNULL(i.ItemGrpID, '') AS ItemGrpID, f.FItemID AS MItemID, f.FItemID AS ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, f.QtyUM1 AS QtyOrder,
           IFNULL((SELECT SUM(s.QtyUM1) FROM YP_tblDailySche s WHERE s.MOfRowID = f.RowID AND s.MRowID = MRowID), 0) AS QtySche,
           f.QtyUM1 - IFNULL((SELECT SUM(s.QtyUM1) FROM YP_tblDailySche s WHERE s.MOfRowID = f.RowID), 0) AS QtyLeft
      FROM MM_tblOrderF f
      JOIN MM_tblOrder o ON o.MRowID = f.MRowID AND o.TransID = 'MO'
      LEFT JOIN CL_tblItemList i ON i.ItemID = f.FItemID
     WHERE EXISTS (SELECT 1 FROM YP_tblDailySche s WHERE s.MOfRowID = f.RowID AND s.MRowID = MRowID)
     ORDER BY o.OrderID, f.FItemID;
    CALL YP_spOut(OutputName, 'tmp63General', 0);
END //

CREATE PROCEDURE YP_rpt91General(IN SessionID VARCHAR(50), IN StageID VARCHAR(10), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptPlan(SessionID, StageID, NULL, NULL, '');
    CALL YP_spRptPlanOut(OutputName, 'tmp91General1', 'tmp91General2', NULL, NULL);
END //

DELIMITER ;

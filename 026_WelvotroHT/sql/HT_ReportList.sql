-- The report screens on HT_rptBase (HT63-HT67 time, HT71-HT79 piece work, HT81 annual leave): each runs the procedure named as its class
-- with the period's dates and the department and employee filters, writes its rows to z<OutputName>_HT_tmp<Name> and returns them.

DELIMITER //

-- The pieces of the staff in scope between the dates into HT_tmpItemLine: an employee's own lines (HT21/HT22) and their share of the group
-- sheets (HT24/HT25) by the hours they worked on it; rate sheets (HTP) are no pieces.
CREATE PROCEDURE HT_spItemLines(IN SessionID VARCHAR(50), IN DepartID VARCHAR(250), IN EmpID VARCHAR(250), IN Date1 DATE, IN Date2 DATE)
BEGIN
    CALL HT_spEmpScope(SessionID, DepartID, EmpID, Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItemLine;
    CREATE TEMPORARY TABLE HT_tmpItemLine AS
    SELECT q.MenuID, q.MRowID, t.EmpRowID, t.EmpID, t.EmpName, t.DepartID3 AS DepartID, t.DepartName, q.WorkDate, q.MachineID, q.SeriesID,
           IFNULL(s.SeriesName1, '') AS SeriesName1, q.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, q.StepID, q.UMID, q.QtyUM
      FROM (SELECT h.MenuID, h.MRowID, d.EmpRowID, IFNULL(d.WorkDate, h.WorkDate) AS WorkDate, d.MachineID, d.SeriesID, d.ItemID, d.StepID, d.UMID, d.QtyUM
              FROM HT_tblItemDetail d JOIN HT_tblItem h ON h.MRowID = d.MRowID WHERE h.MenuID <> 'HTP' AND d.EmpRowID <> ''
            UNION ALL
            SELECT h.MenuID, h.MRowID, e.EmpRowID, IFNULL(d.WorkDate, h.WorkDate), d.MachineID, d.SeriesID, d.ItemID, d.StepID, d.UMID,
                   ROUND(d.QtyUM * e.WorkHour / (SELECT SUM(e2.WorkHour) FROM HT_tblItemEmp e2 WHERE e2.MRowID = h.MRowID), 4)
              FROM HT_tblItemDetail d JOIN HT_tblItem h ON h.MRowID = d.MRowID JOIN HT_tblItemEmp e ON e.MRowID = h.MRowID
             WHERE h.MenuID <> 'HTP' AND d.EmpRowID = '' AND e.WorkHour > 0) q
      JOIN HT_tmpEmp t ON t.EmpRowID = q.EmpRowID
      LEFT JOIN CL_tblItemSeries s ON s.SeriesID = q.SeriesID LEFT JOIN CL_tblItemList i ON i.ItemID = q.ItemID
     WHERE q.WorkDate BETWEEN Date1 AND Date2;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

-- HT63: the overtime an employee worked (time sheets) and registered (HTO).
CREATE PROCEDURE HT_rptTimeOverT(IN SessionID VARCHAR(50), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN EmpID VARCHAR(250),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_spTimeLines(SessionID, DepartID, EmpID, Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT t.EmpRowID, t.EmpID, t.EmpName, t.DepartName, IFNULL(SUM(l.WorkHourT1), 0) AS WorkHourT1, IFNULL(SUM(l.WorkHourT2), 0) AS WorkHourT2,
           IFNULL(SUM(l.WorkHourT1 + l.WorkHourT2), 0) AS WorkHourT,
           IFNULL((SELECT SUM(o.OverHour) FROM HT_tblTimeOverDetail o WHERE o.EmpRowID = t.EmpRowID AND o.MRowID <> '' AND o.WorkDate BETWEEN Date1 AND Date2), 0) AS OverHour
      FROM HT_tmpEmp t LEFT JOIN HT_tmpLine l ON l.EmpRowID = t.EmpRowID
     GROUP BY t.EmpRowID, t.EmpID, t.EmpName, t.DepartName
    HAVING WorkHourT <> 0 OR OverHour <> 0 ORDER BY t.EmpID;
    CALL HT_spOutput(OutputName, 'HT_tmpTimeOverT', IsReturn);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpLine;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

-- HT64: the overtime registered (HTO), a line an employee and day.
CREATE PROCEDURE HT_rptTimeOverR(IN SessionID VARCHAR(50), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN EmpID VARCHAR(250),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_spEmpScope(SessionID, DepartID, EmpID, Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT t.EmpRowID, t.EmpID, t.EmpName, t.DepartName, o.WorkDate, o.ShiftID, o.OverID, o.Date1 AS TimeFrom, o.Date2 AS TimeTo, o.OverHour, o.Remark, h.Memo1
      FROM HT_tblTimeOverDetail o JOIN HT_tblTimeOver h ON h.MRowID = o.MRowID JOIN HT_tmpEmp t ON t.EmpRowID = o.EmpRowID
     WHERE o.WorkDate BETWEEN Date1 AND Date2 ORDER BY t.EmpID, o.WorkDate;
    CALL HT_spOutput(OutputName, 'HT_tmpTimeOverR', IsReturn);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

-- HT65: the shifts planned (HTW), a line an employee and day.
CREATE PROCEDURE HT_rptTimeShift(IN SessionID VARCHAR(50), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN EmpID VARCHAR(250),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_spEmpScope(SessionID, DepartID, EmpID, Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT t.EmpRowID, t.EmpID, t.EmpName, t.DepartName, d.WorkDate, d.ShiftID, IFNULL(s.ShiftName1, '') AS ShiftName1, IFNULL(s.ShiftHour, 0) AS ShiftHour, d.Remark
      FROM HT_tblShiftVertDetail d JOIN HT_tblShiftVert h ON h.MRowID = d.MRowID JOIN HT_tmpEmp t ON t.EmpRowID = d.EmpRowID
      LEFT JOIN HT_tblShiftList s ON s.ShiftID = d.ShiftID
     WHERE d.WorkDate BETWEEN Date1 AND Date2 AND d.ShiftID <> '' ORDER BY t.EmpID, d.WorkDate;
    CALL HT_spOutput(OutputName, 'HT_tmpTimeShift', IsReturn);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

-- HT66: the days off an employee and rest shift, unpaid (OffDay1) and paid (OffDay2).
CREATE PROCEDURE HT_rptTimeOff(IN SessionID VARCHAR(50), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN EmpID VARCHAR(250),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_spTimeLines(SessionID, DepartID, EmpID, Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT l.EmpRowID, l.EmpID, l.EmpName, l.DepartName, l.ShiftID, l.ShiftName1, COUNT(DISTINCT l.WorkDate) AS DayCount,
           ROUND(SUM(IF(l.ShiftHour = 0, 0, l.OffHour1 / l.ShiftHour * l.ShiftWork)), 4) AS OffDay1,
           ROUND(SUM(IF(l.ShiftHour = 0, 0, l.OffHour2 / l.ShiftHour * l.ShiftWork)), 4) AS OffDay2, SUM(l.OffHour1 + l.OffHour2) AS OffHour
      FROM HT_tmpLine l WHERE l.OffHour1 + l.OffHour2 > 0
     GROUP BY l.EmpRowID, l.EmpID, l.EmpName, l.DepartName, l.ShiftID, l.ShiftName1 ORDER BY l.EmpID, l.ShiftID;
    CALL HT_spOutput(OutputName, 'HT_tmpTimeOff', IsReturn);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpLine;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

-- HT67: the time sheets' lines on another shift than the one planned for that employee and day (HTW).
CREATE PROCEDURE HT_rptShiftOut(IN SessionID VARCHAR(50), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN EmpID VARCHAR(250),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_spTimeLines(SessionID, DepartID, EmpID, Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT l.EmpRowID, l.EmpID, l.EmpName, l.DepartName, l.WorkDate, p.ShiftID AS PlanShiftID, l.ShiftID, l.ShiftName1, l.WorkHour1 + l.WorkHour2 AS WorkHour,
           l.WorkHourT1 + l.WorkHourT2 AS WorkHourT, l.MenuID
      FROM HT_tmpLine l JOIN (SELECT d.EmpRowID, d.WorkDate, MAX(d.ShiftID) AS ShiftID FROM HT_tblShiftVertDetail d
                               WHERE d.MRowID <> '' AND d.ShiftID <> '' AND d.WorkDate BETWEEN Date1 AND Date2 GROUP BY d.EmpRowID, d.WorkDate) p
        ON p.EmpRowID = l.EmpRowID AND p.WorkDate = l.WorkDate
     WHERE l.ShiftID <> p.ShiftID AND l.OffHour1 + l.OffHour2 = 0 ORDER BY l.EmpID, l.WorkDate;
    CALL HT_spOutput(OutputName, 'HT_tmpShiftOut', IsReturn);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpLine;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

-- HT71: the pieces an employee and item for the period.
CREATE PROCEDURE HT_rptItemSheet(IN SessionID VARCHAR(50), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN EmpID VARCHAR(250),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_spItemLines(SessionID, DepartID, EmpID, Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT l.EmpRowID, l.EmpID, l.EmpName, l.DepartName, l.SeriesID, l.SeriesName1, l.ItemID, l.ItemName1, l.StepID, l.UMID, SUM(l.QtyUM) AS QtyUM
      FROM HT_tmpItemLine l
     GROUP BY l.EmpRowID, l.EmpID, l.EmpName, l.DepartName, l.SeriesID, l.SeriesName1, l.ItemID, l.ItemName1, l.StepID, l.UMID ORDER BY l.EmpID, l.SeriesID, l.ItemID;
    CALL HT_spOutput(OutputName, 'HT_tmpItemSheet', IsReturn);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItemLine;
END //

-- HT73: the piece lines an employee and day, with the sheet each stands on.
CREATE PROCEDURE HT_rptItemCard(IN SessionID VARCHAR(50), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN EmpID VARCHAR(250),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_spItemLines(SessionID, DepartID, EmpID, Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT l.* FROM HT_tmpItemLine l ORDER BY l.EmpID, l.WorkDate, l.SeriesID, l.ItemID;
    CALL HT_spOutput(OutputName, 'HT_tmpItemCard', IsReturn);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItemLine;
END //

-- HT76: the pieces an employee and series, converted by the series' ratio (HTCS) to the series it counts as.
CREATE PROCEDURE HT_rptItemConvert(IN SessionID VARCHAR(50), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN EmpID VARCHAR(250),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_spItemLines(SessionID, DepartID, EmpID, Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT l.EmpRowID, l.EmpID, l.EmpName, l.DepartName, l.SeriesID, l.SeriesName1, SUM(l.QtyUM) AS QtyUM,
           IFNULL(NULLIF(c.SeriesID2, ''), l.SeriesID) AS SeriesID2, IFNULL(c.Ratio, 1) AS Ratio, ROUND(SUM(l.QtyUM) * IFNULL(c.Ratio, 1), 4) AS QtyConvert
      FROM HT_tmpItemLine l LEFT JOIN HT_tblConvertSeries c ON c.SeriesID1 = l.SeriesID
     GROUP BY l.EmpRowID, l.EmpID, l.EmpName, l.DepartName, l.SeriesID, l.SeriesName1, c.SeriesID2, c.Ratio ORDER BY l.EmpID, l.SeriesID;
    CALL HT_spOutput(OutputName, 'HT_tmpItemConvert', IsReturn);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItemLine;
END //

-- HT77: the pieces an item (series, step, unit), all staff in scope together.
CREATE PROCEDURE HT_rptItemStore(IN SessionID VARCHAR(50), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN EmpID VARCHAR(250),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_spItemLines(SessionID, DepartID, EmpID, Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT l.SeriesID, l.SeriesName1, l.ItemID, l.ItemName1, l.StepID, l.UMID, SUM(l.QtyUM) AS QtyUM, COUNT(DISTINCT l.EmpRowID) AS EmpCount
      FROM HT_tmpItemLine l GROUP BY l.SeriesID, l.SeriesName1, l.ItemID, l.ItemName1, l.StepID, l.UMID ORDER BY l.SeriesID, l.ItemID, l.StepID;
    CALL HT_spOutput(OutputName, 'HT_tmpItemStore', IsReturn);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpItemLine;
END //

-- HT78: the rates of the rate sheets (HTP) in force in the period, a line a rate.
CREATE PROCEDURE HT_rptItemPriceList(IN SessionID VARCHAR(50), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN EmpID VARCHAR(250),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT h.MRowID, h.KindID, h.DepartID, IFNULL(o.ObjectName1, '') AS DepartName, h.Date1, h.Date2, d.MachineID, d.SeriesID, IFNULL(s.SeriesName1, '') AS SeriesName1,
           d.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, d.StepID, d.UMID, d.Price1, d.Price2, d.Price3, h.Memo1
      FROM HT_tblItemDetail d JOIN HT_tblItem h ON h.MRowID = d.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = h.DepartID
      LEFT JOIN CL_tblItemSeries s ON s.SeriesID = d.SeriesID LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     WHERE h.MenuID = 'HTP' AND IFNULL(h.Date1, Date1) <= Date2 AND IFNULL(h.Date2, Date2) >= Date1 AND HT_fnIn(SessionID, 'ADD', h.DepartID, DepartID)
       AND CZ_fnBranch(SessionID, 'ADB', h.BranchID)
     ORDER BY d.SeriesID, d.ItemID, d.StepID, h.Date1;
    CALL HT_spOutput(OutputName, 'HT_tmpItemPriceList', IsReturn);
END //

-- HT79: the rate sheets (HTP) in force in the period with the staff each is for and their rates.
CREATE PROCEDURE HT_rptItemPriceSet(IN SessionID VARCHAR(50), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN EmpID VARCHAR(250),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL HT_spEmpScope(SessionID, DepartID, EmpID, Date1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT h.MRowID, h.KindID, h.Date1, h.Date2, h.Memo1, t.EmpRowID, t.EmpID, t.EmpName, t.DepartName, e.SkillRate, e.AbcRate, e.IsNone,
           (SELECT COUNT(*) FROM HT_tblItemDetail d WHERE d.MRowID = h.MRowID) AS PriceCount
      FROM HT_tblItemEmp e JOIN HT_tblItem h ON h.MRowID = e.MRowID JOIN HT_tmpEmp t ON t.EmpRowID = e.EmpRowID
     WHERE h.MenuID = 'HTP' AND IFNULL(h.Date1, Date1) <= Date2 AND IFNULL(h.Date2, Date2) >= Date1
     ORDER BY h.Date1, t.EmpID;
    CALL HT_spOutput(OutputName, 'HT_tmpItemPriceSet', IsReturn);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

-- HT81: the year's annual leave an employee: the days for their job title and months of service (HT59), the adjustments (HT58), the paid
-- days off taken up to Date2 and what is left.
CREATE PROCEDURE HT_rptDayOff(IN SessionID VARCHAR(50), IN PeriodID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(250), IN EmpID VARCHAR(250),
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vY1 DATE DEFAULT MAKEDATE(YEAR(Date2), 1);
    CALL HT_spTimeLines(SessionID, DepartID, EmpID, vY1, Date2);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpOut;
    CREATE TEMPORARY TABLE HT_tmpOut AS
    SELECT q.*, q.DayOff + q.DayAdj - q.DayUsed AS DayLeft
      FROM (SELECT t.EmpRowID, t.EmpID, t.EmpName, t.DepartName, t.JobTitleName1, t.EnterDate, YEAR(Date2) AS YearID,
                   IFNULL((SELECT MAX(s.DayOff) FROM HT_tblSeniorDay s WHERE s.JobTitleID = t.JobTitleID3
                              AND TIMESTAMPDIFF(MONTH, t.EnterDate, Date2) BETWEEN s.Month1 AND s.Month2), 0) AS DayOff,
                   IFNULL((SELECT SUM(a.DayAdj) FROM HT_tblSeniorAdj a WHERE a.EmpID = t.EmpID AND a.YearID = YEAR(Date2)), 0) AS DayAdj,
                   IFNULL((SELECT ROUND(SUM(IF(l.ShiftHour = 0, 0, l.OffHour2 / l.ShiftHour * l.ShiftWork)), 4) FROM HT_tmpLine l WHERE l.EmpRowID = t.EmpRowID), 0) AS DayUsed
              FROM HT_tmpEmp t) q
     ORDER BY q.EmpID;
    CALL HT_spOutput(OutputName, 'HT_tmpDayOff', IsReturn);
    DROP TEMPORARY TABLE IF EXISTS HT_tmpLine;
    DROP TEMPORARY TABLE IF EXISTS HT_tmpEmp;
END //

DELIMITER ;

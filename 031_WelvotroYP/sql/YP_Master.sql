-- The wage calculation of a production line (YP_frmMaster_Calc; menu YP?9) over a period: each daily report's machine line
-- earns its wage quantity (first unit: stock-in plus adjustment, unless the report gives it) times the standard wage price
-- of the line's price sheet in force on the work day (the latest sheet dated on or before it; its line for the machine, else
-- for the machine's model, else for its production line, else the line with none of them), and its workers share the amount by
-- their hours (equally when no hours are entered): the report's workers of that sub-shift (YP_tblDailyEmp, where the yarn,
-- coated, flexo, membrane and recycle screens keep them) and those on the machine line itself (EmpRow1ID..EmpRow4ID, where
-- the weaving, split, end and packing screens keep them). Results go to YP_tblWageCalc by period; a
-- period that overlaps another calculated one without being the same is shown and kept unless the user asks to delete it.

CREATE TABLE YP_tblWageCalc (
    RowID     BIGINT        NOT NULL AUTO_INCREMENT PRIMARY KEY,
    TransID   VARCHAR(10)   NOT NULL,
    Date1     DATE          NOT NULL,
    Date2     DATE          NOT NULL,
    iFunc     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    WorkDate  DATE          NOT NULL,
    ShiftSub  VARCHAR(5)    NOT NULL DEFAULT '',
    DRowID    VARCHAR(40)   NOT NULL DEFAULT '',
    MachineID VARCHAR(25)   NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    SalaQty   DECIMAL(18,4) NOT NULL DEFAULT 0,
    Price     DECIMAL(18,4) NOT NULL DEFAULT 0,
    SalaHour  DECIMAL(18,4) NOT NULL DEFAULT 0,
    SalaAmt   DECIMAL(18,2) NOT NULL DEFAULT 0,
    CreatorID VARCHAR(20)   NOT NULL DEFAULT '',
    KEY (TransID, Date1, Date2)
);

DELIMITER //

CREATE PROCEDURE YP_spMaster_Del(IN MenuID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN IsDel BOOLEAN, IN UserID VARCHAR(20))
BEGIN
    DECLARE t VARCHAR(10) DEFAULT LEFT(IFNULL(MenuID, ''), 3);
    IF IFNULL(IsDel, 0) = 1 THEN
        DELETE c FROM YP_tblWageCalc c WHERE c.TransID = t AND c.Date1 <= Date2 AND c.Date2 >= Date1;
    ELSE
        DELETE c FROM YP_tblWageCalc c WHERE c.TransID = t AND c.Date1 = Date1 AND c.Date2 = Date2;
    END IF;
    SELECT c.TransID, c.Date1, c.Date2, COUNT(*) AS iRows, SUM(c.SalaAmt) AS SalaAmt, MAX(c.CreatorID) AS CreatorID
      FROM YP_tblWageCalc c
     WHERE c.TransID = t AND c.Date1 <= Date2 AND c.Date2 >= Date1
     GROUP BY c.TransID, c.Date1, c.Date2;
END //

CREATE PROCEDURE YP_spMaster_Calc(IN MenuID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN iFunc TINYINT, IN UserID VARCHAR(20))
BEGIN
    DECLARE t VARCHAR(10) DEFAULT LEFT(IFNULL(MenuID, ''), 3);
    DROP TEMPORARY TABLE IF EXISTS YP_tmpCalc;
    CREATE TEMPORARY TABLE YP_tmpCalc AS
    SELECT w.RowID AS DRowID, w.MRowID, w.ShiftSub, w.MachineID, d.WorkDate, w.SalaQty1 AS SalaQty,
           IFNULL((SELECT i.PriceStd FROM YP_tblWagePriceItem i JOIN YP_tblWagePrice p ON p.MRowID = i.MRowID
                    WHERE p.TransID = t AND p.ApplyDate <= d.WorkDate
                      AND (i.MachineID = w.MachineID OR (i.MachineID = '' AND (i.ModelID = m.ModelID OR (i.ModelID = '' AND (i.ProdLineID = m.ProdLineID OR i.ProdLineID = '')))))
                    ORDER BY p.ApplyDate DESC, i.MachineID DESC, i.ModelID DESC, i.ProdLineID DESC LIMIT 1), 0) AS Price
      FROM YP_tblDailyWork w
      JOIN YP_tblDailyList d ON d.MRowID = w.MRowID
      LEFT JOIN EM_tblMachine m ON m.MachineID = w.MachineID
     WHERE d.TransID = t AND d.WorkDate BETWEEN Date1 AND Date2;
    DROP TEMPORARY TABLE IF EXISTS YP_tmpEmp;
    CREATE TEMPORARY TABLE YP_tmpEmp AS
    SELECT c.DRowID, e.EmpRowID, e.SalaHour
      FROM YP_tmpCalc c JOIN YP_tblDailyEmp e ON e.MRowID = c.MRowID AND e.ShiftSub = c.ShiftSub;
    INSERT INTO YP_tmpEmp (DRowID, EmpRowID, SalaHour)
    SELECT c.DRowID, ELT(n.i, w.EmpRow1ID, w.EmpRow2ID, w.EmpRow3ID, w.EmpRow4ID), 0
      FROM YP_tmpCalc c JOIN YP_tblDailyWork w ON w.RowID = c.DRowID
      JOIN (SELECT 1 AS i UNION ALL SELECT 2 UNION ALL SELECT 3 UNION ALL SELECT 4) n
     WHERE ELT(n.i, w.EmpRow1ID, w.EmpRow2ID, w.EmpRow3ID, w.EmpRow4ID) <> '';
    DROP TEMPORARY TABLE IF EXISTS YP_tmpShare;
    CREATE TEMPORARY TABLE YP_tmpShare AS
    SELECT x.DRowID, SUM(x.SalaHour) AS Hours, COUNT(*) AS Emps FROM YP_tmpEmp x GROUP BY x.DRowID;
    INSERT INTO YP_tblWageCalc (TransID, Date1, Date2, iFunc, WorkDate, ShiftSub, DRowID, MachineID, EmpRowID, SalaQty, Price, SalaHour, SalaAmt, CreatorID)
    SELECT t, Date1, Date2, IFNULL(iFunc, 0), c.WorkDate, c.ShiftSub, c.DRowID, c.MachineID, e.EmpRowID, c.SalaQty, c.Price, e.SalaHour,
           ROUND(c.SalaQty * c.Price * IF(s.Hours > 0, e.SalaHour / s.Hours, 1 / s.Emps), 2), IFNULL(UserID, '')
      FROM YP_tmpCalc c
      JOIN YP_tmpEmp e ON e.DRowID = c.DRowID
      JOIN YP_tmpShare s ON s.DRowID = c.DRowID;
    DROP TEMPORARY TABLE YP_tmpShare;
    DROP TEMPORARY TABLE YP_tmpEmp;
    DROP TEMPORARY TABLE YP_tmpCalc;
END //

DELIMITER ;

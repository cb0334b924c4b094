-- The shift schedule of a line (YP?S): for the day's plan header (YP_tblDailyList, as the daily report keys it) the
-- production order lines (MM_tblOrderF of an MO) put on each machine, with their times and quantity (YP_tblDailySche).

CREATE TABLE YP_tblDailySche (
    RowID       VARCHAR(40)   NOT NULL PRIMARY KEY,
    MRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    MachineID   VARCHAR(25)   NOT NULL DEFAULT '',
    MOfRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    Time1       DATETIME      NULL,
    Time2       DATETIME      NULL,
    QtyUM1      DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark      VARCHAR(250)  NOT NULL DEFAULT '',
    Noted1      VARCHAR(100)  NOT NULL DEFAULT '',
    Noted2      VARCHAR(100)  NOT NULL DEFAULT '',
    Noted3      VARCHAR(100)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (MRowID),
    KEY (MOfRowID)
);

DELIMITER //

-- The lines of the plan, and a blank line for each machine of the choice that has none (the screen adds on a machine's line).
CREATE PROCEDURE YP_spDailySche_Load(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25))
BEGIN
    SELECT IFNULL(s.RowID, '') AS RowID, d.MRowID, c.MachineID, c.MachineName1, c.ProdLineID, IFNULL(s.MOfRowID, '') AS MOfRowID,
           IFNULL(o.OrderID, '') AS MOID, IFNULL(f.FItemID, '') AS FItemID, IFNULL(f.FItemID, '') AS ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(f.AbcID, '') AS AbcID, IFNULL(i.UMID1, '') AS UMID1,
           s.Time1, s.Time2, IFNULL(s.QtyUM1, 0) AS QtyUM1,
           CAST(IF(IFNULL(f.QtyUM1, 0) = 0, 0, IFNULL(s.QtyUM1, 0) * f.QtyUM2 / f.QtyUM1) AS DECIMAL(18,4)) AS QtyUM2,
           IFNULL(s.Remark, '') AS Remark, IFNULL(s.Noted1, '') AS Noted1, IFNULL(s.Noted2, '') AS Noted2,
           IFNULL(s.Noted3, '') AS Noted3
      FROM YP_tblDailyList d
      JOIN EM_tblMachine c ON c.IsLocked = 0 AND YP_fnDailyMac(d.MRowID, c.MachineID, ModelID, ProdLineID, MachineID)
      LEFT JOIN YP_tblDailySche s ON s.MRowID = d.MRowID AND s.MachineID = c.MachineID
      LEFT JOIN MM_tblOrderF f ON f.RowID = s.MOfRowID
      LEFT JOIN MM_tblOrder o ON o.MRowID = f.MRowID
      LEFT JOIN CL_tblItemList i ON i.ItemID = f.FItemID
     WHERE d.MRowID = MRowID
     ORDER BY c.MachineID, s.Time1;
END //

-- The open production order lines that the search picks (sales order, production order, item), with what is left to plan.
CREATE PROCEDURE YP_spDailySche_Get(IN DepartID VARCHAR(20), IN SOID VARCHAR(50), IN MOID VARCHAR(50), IN ItemID VARCHAR(50))
BEGIN
    SELECT f.RowID AS MOfRowID, o.OrderID AS MOID, IFNULL(so.OrderID, '') AS SOID, f.FItemID, f.FItemID AS ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, f.AbcID, f.MachineID, IFNULL(m.MachineName1, '') AS MachineName1,
           f.QtyUM1 - IFNULL((SELECT SUM(s.QtyUM1) FROM YP_tblDailySche s WHERE s.MOfRowID = f.RowID), 0) AS QtyUM1,
           f.QtyUM2, '' AS RowID
      FROM MM_tblOrderF f
      JOIN MM_tblOrder o ON o.MRowID = f.MRowID AND o.TransID = 'MO' AND o.iClosed = 0
      LEFT JOIN SM_tblOrder so ON so.MRowID = f.SOMRowID
      LEFT JOIN CL_tblItemList i ON i.ItemID = f.FItemID
      LEFT JOIN EM_tblMachine m ON m.MachineID = f.MachineID
     WHERE (IFNULL(SOID, '') = '' OR so.OrderID = SOID)
       AND (IFNULL(MOID, '') = '' OR o.OrderID = MOID)
       AND (IFNULL(ItemID, '') = '' OR f.FItemID = ItemID)
     ORDER BY o.OrderID, f.iRow;
END //

-- iSave 2 adds the line, 3 writes over it.
CREATE PROCEDURE YP_spDailySche_Save(IN RowID VARCHAR(40), IN MachineID VARCHAR(25), IN MOfRowID VARCHAR(20), IN Time1 DATETIME,
    IN Time2 DATETIME, IN QtyUM1 DECIMAL(18,4), IN Remark VARCHAR(250), IN Noted1 VARCHAR(100), IN Noted2 VARCHAR(100),
    IN Noted3 VARCHAR(100), IN MRowID VARCHAR(20), IN WorkDate DATE, IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF iSave = 2 OR IFNULL(RowID, '') = '' THEN
        INSERT INTO YP_tblDailySche (RowID, MRowID, MachineID, MOfRowID, Time1, Time2, QtyUM1, Remark, Noted1, Noted2, Noted3, CreatorID)
        VALUES (REPLACE(UUID(), '-', ''), MRowID, IFNULL(MachineID, ''), IFNULL(MOfRowID, ''), Time1, Time2, IFNULL(QtyUM1, 0),
                IFNULL(Remark, ''), IFNULL(Noted1, ''), IFNULL(Noted2, ''), IFNULL(Noted3, ''), IFNULL(CreatorID, ''));
    ELSE
        UPDATE YP_tblDailySche s
           SET s.MOfRowID = IFNULL(MOfRowID, ''), s.Time1 = Time1, s.Time2 = Time2, s.QtyUM1 = IFNULL(QtyUM1, 0),
               s.Remark = IFNULL(Remark, ''), s.Noted1 = IFNULL(Noted1, ''), s.Noted2 = IFNULL(Noted2, ''), s.Noted3 = IFNULL(Noted3, '')
         WHERE s.RowID = RowID;
    END IF;
END //

CREATE PROCEDURE YP_spDailySche_Del(IN MenuID VARCHAR(20), IN RowID VARCHAR(40), IN UserID VARCHAR(20))
BEGIN
    DELETE s FROM YP_tblDailySche s WHERE s.RowID = RowID;
END //

-- The other lines of the machine, on any plan, whose time span holds the line's start.
CREATE PROCEDURE YP_spDailySche_Err(IN RowID VARCHAR(40), IN MRowID VARCHAR(20), IN MachineID VARCHAR(25), IN MOfRowID VARCHAR(20),
    IN Time1 DATETIME)
BEGIN
    SELECT s.MachineID, IFNULL(c.MachineName1, '') AS MachineName1, IFNULL(f.FItemID, '') AS ItemID, IFNULL(i.ItemName1, '') AS ItemName1,
           s.Time1, s.Time2, s.QtyUM1, s.RowID
      FROM YP_tblDailySche s
      LEFT JOIN EM_tblMachine c ON c.MachineID = s.MachineID
      LEFT JOIN MM_tblOrderF f ON f.RowID = s.MOfRowID
      LEFT JOIN CL_tblItemList i ON i.ItemID = f.FItemID
     WHERE s.MachineID = MachineID AND s.RowID <> IFNULL(RowID, '') AND Time1 >= s.Time1 AND Time1 < s.Time2;
END //

-- What a machine makes from Time1 to Time2: the daily quantity of its category's capacity (the most specific item pattern
-- that fits) over the hours.
CREATE PROCEDURE YP_spDailySche_Capa(IN MachineID VARCHAR(25), IN ItemID VARCHAR(50), IN Time1 DATETIME, IN Time2 DATETIME)
BEGIN
    SELECT CAST(IFNULL((SELECT p.DailyQty1 FROM YP_tblCapacity p JOIN EM_tblMachine c ON c.MachineID = MachineID
                         JOIN EM_tblModel o ON o.ModelID = c.ModelID
                        WHERE p.CodeID = o.MacCateID AND IFNULL(ItemID, '') LIKE IF(p.Pattern = '', '%', p.Pattern)
                        ORDER BY LENGTH(p.Pattern) DESC LIMIT 1), 0)
                * TIMESTAMPDIFF(MINUTE, Time1, Time2) / 1440 AS DECIMAL(18,4)) AS QtyUM1;
END //

-- An empty plan takes the lines of the latest earlier plan of the same line, department and category that has some,
-- moved by the time between the two shifts' starts (day shift 1N at 06:00, night shift at 18:00).
CREATE PROCEDURE YP_spDailySche_Copy(IN MRowID2 VARCHAR(20), IN CreatorID VARCHAR(20))
BEGIN
    DECLARE src VARCHAR(20);
    DECLARE gap INT;
    SELECT p.MRowID,
           TIMESTAMPDIFF(MINUTE, TIMESTAMPADD(HOUR, IF(p.ShiftCode = '1N', 6, 18), p.WorkDate),
                                 TIMESTAMPADD(HOUR, IF(d.ShiftCode = '1N', 6, 18), d.WorkDate))
      INTO src, gap
      FROM YP_tblDailyList d
      JOIN YP_tblDailyList p ON p.TransID = d.TransID AND p.DepartID = d.DepartID AND p.MacCateID = d.MacCateID
       AND (p.WorkDate < d.WorkDate OR (p.WorkDate = d.WorkDate AND p.ShiftCode < d.ShiftCode))
     WHERE d.MRowID = MRowID2 AND EXISTS (SELECT 1 FROM YP_tblDailySche s WHERE s.MRowID = p.MRowID)
     ORDER BY p.WorkDate DESC, p.ShiftCode DESC LIMIT 1;
    IF src IS NOT NULL AND NOT EXISTS (SELECT 1 FROM YP_tblDailySche s WHERE s.MRowID = MRowID2 AND s.QtyUM1 > 0) THEN
        DELETE s FROM YP_tblDailySche s WHERE s.MRowID = MRowID2;
        INSERT INTO YP_tblDailySche (RowID, MRowID, MachineID, MOfRowID, Time1, Time2, QtyUM1, Remark, Noted1, Noted2, Noted3, CreatorID)
        SELECT REPLACE(UUID(), '-', ''), MRowID2, s.MachineID, s.MOfRowID, TIMESTAMPADD(MINUTE, gap, s.Time1),
               TIMESTAMPADD(MINUTE, gap, s.Time2), s.QtyUM1, s.Remark, s.Noted1, s.Noted2, s.Noted3, IFNULL(CreatorID, '')
          FROM YP_tblDailySche s WHERE s.MRowID = src;
    END IF;
END //

-- The sheet imported as z<OutputName>_YP_tmpDailySche (MachineID, MOID, ItemID, Time1, Time2, QtyUM1, Remark, Noted1-3): each
-- line of a machine of the choice goes on the plan, on the first open line of that production order and item.
CREATE PROCEDURE YP_spDailySche_Excel(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE tmp VARCHAR(200) DEFAULT REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_YP_tmpDailySche'), '`', '``');
    SET @YP_sql = CONCAT('INSERT INTO YP_tblDailySche (RowID, MRowID, MachineID, MOfRowID, Time1, Time2, QtyUM1, Remark, Noted1, Noted2, Noted3, CreatorID) ',
        'SELECT REPLACE(UUID(), ''-'', ''''), ?, t.MachineID, (SELECT f.RowID FROM MM_tblOrderF f JOIN MM_tblOrder o ON o.MRowID = f.MRowID ',
        'WHERE o.TransID = ''MO'' AND o.OrderID = t.MOID AND f.FItemID = t.ItemID ORDER BY f.iRow LIMIT 1), t.Time1, t.Time2, IFNULL(t.QtyUM1, 0), ',
        'IFNULL(t.Remark, ''''), IFNULL(t.Noted1, ''''), IFNULL(t.Noted2, ''''), IFNULL(t.Noted3, ''''), ? FROM `', tmp, '` t ',
        'WHERE YP_fnDailyMac(?, t.MachineID, ?, ?, ?) AND EXISTS (SELECT 1 FROM MM_tblOrderF f JOIN MM_tblOrder o ON o.MRowID = f.MRowID ',
        'WHERE o.TransID = ''MO'' AND o.OrderID = t.MOID AND f.FItemID = t.ItemID)');
    SET @YP_m = MRowID, @YP_c = IFNULL(CreatorID, ''), @YP_o = IFNULL(ModelID, ''), @YP_p = IFNULL(ProdLineID, ''), @YP_k = IFNULL(MachineID, '');
    PREPARE YP_stmt FROM @YP_sql;
    EXECUTE YP_stmt USING @YP_m, @YP_c, @YP_m, @YP_o, @YP_p, @YP_k;
    DEALLOCATE PREPARE YP_stmt;
END //

-- What is left to plan of the open production orders after every plan, by item.
CREATE PROCEDURE YP_spDailyList_Bal(IN MRowID VARCHAR(20))
BEGIN
    SELECT b.ItemID, IFNULL(MAX(i.ItemName1), '') AS ItemName1, SUM(b.QtyUM1) AS QtyUM1, SUM(b.QtyUM2) AS QtyUM2
      FROM (SELECT f.FItemID AS ItemID, f.QtyUM1 - IFNULL((SELECT SUM(s.QtyUM1) FROM YP_tblDailySche s WHERE s.MOfRowID = f.RowID), 0) AS QtyUM1,
                   f.QtyUM2
              FROM MM_tblOrderF f JOIN MM_tblOrder o ON o.MRowID = f.MRowID AND o.TransID = 'MO' AND o.iClosed = 0) b
      LEFT JOIN CL_tblItemList i ON i.ItemID = b.ItemID
     GROUP BY b.ItemID
    HAVING SUM(b.QtyUM1) > 0
     ORDER BY b.ItemID;
END //

DELIMITER ;

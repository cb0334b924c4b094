-- YP's reports on the orders: 41-43 what the coating line still owes of the open production orders (each order line's quantity
-- against what the line's daily reports made on that order line, MOfRowID); 51 the open sales order lines with the print
-- condition that the printing lines set on them (YP_tblTracking; TrackName1 ready or not).

DELIMITER //

CREATE PROCEDURE YP_spRptOwed(IN TransID VARCHAR(10))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS
    SELECT o.OrderID, o.OrderDate, f.FItemID AS ItemID, IFNULL(i.ItemName1, '') AS ItemName1, f.QtyUM1 AS QtyOrder,
           IFNULL((SELECT SUM(w.QtyUM1IV + w.AdjQty1) FROM YP_tblDailyWork w JOIN YP_tblDailyList d ON d.MRowID = w.MRowID
                    WHERE d.TransID = TransID AND w.MOfRowID = f.RowID), 0) AS QtyDone,
           CAST(0 AS DECIMAL(18,4)) AS QtyOwed
      FROM MM_tblOrderF f
      JOIN MM_tblOrder o ON o.MRowID = f.MRowID AND o.TransID = 'MO' AND o.iClosed = 0
      LEFT JOIN CL_tblItemList i ON i.ItemID = f.FItemID
     ORDER BY o.OrderDate, o.OrderID, f.iRow;
    UPDATE YP_tmpOut o SET o.QtyOwed = GREATEST(o.QtyOrder - o.QtyDone, 0);
    DELETE o FROM YP_tmpOut o WHERE o.QtyOwed = 0;
END //

CREATE PROCEDURE YP_rpt41Coated(IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptOwed('YPC');
    CALL YP_spOut(OutputName, 'tmp41Coated', IsReturn);
END //

CREATE PROCEDURE YP_rpt42Coated(IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptOwed('YPC');
    CALL YP_spOut(OutputName, 'tmp42Coated', IsReturn);
END //

CREATE PROCEDURE YP_rpt43Coated(IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptOwed('YPC');
    CALL YP_spOut(OutputName, 'tmp43Coated', IsReturn);
END //

-- The open sales order lines with line TransID's print condition into z..<Name>, with three columns a production stage
-- (Dyn<StageID>1 planned: the production orders' quantity of the line at that stage, 2 made: the daily reports on those order lines,
-- 3 left), and into z..<Name>2 the stages the grid adds those columns for.
CREATE PROCEDURE YP_spRptTrack(IN TransID VARCHAR(10), IN Name VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpStage;
    CREATE TEMPORARY TABLE YP_tmpStage AS
    SELECT f.SODRowID, m.StageID, SUM(f.QtyUM1) AS Q1,
           SUM(IFNULL((SELECT SUM(w.QtyUM1IV + w.AdjQty1) FROM YP_tblDailyWork w WHERE w.MOfRowID = f.RowID), 0)) AS Q2
      FROM MM_tblOrderF f
      JOIN MM_tblOrder m ON m.MRowID = f.MRowID
     WHERE f.SODRowID <> '' AND m.StageID <> ''
     GROUP BY f.SODRowID, m.StageID;
    DROP TEMPORARY TABLE IF EXISTS YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS SELECT DISTINCT s.StageID FROM YP_tmpStage s;
    SET SESSION group_concat_max_len = 1000000;
    SELECT IFNULL(GROUP_CONCAT(CONCAT(', SUM(CASE WHEN s.StageID = ', QUOTE(o.StageID), ' THEN s.Q1 ELSE 0 END) AS `Dyn',
                  REPLACE(o.StageID, '`', '``'), '1`, SUM(CASE WHEN s.StageID = ', QUOTE(o.StageID), ' THEN s.Q2 ELSE 0 END) AS `Dyn',
                  REPLACE(o.StageID, '`', '``'), '2`, SUM(CASE WHEN s.StageID = ', QUOTE(o.StageID), ' THEN s.Q1 - s.Q2 ELSE 0 END) AS `Dyn',
                  REPLACE(o.StageID, '`', '``'), '3`') ORDER BY o.StageID SEPARATOR ''), '') INTO @YP_cols FROM YP_tmpOut o;
    CALL YP_spOut(OutputName, CONCAT(Name, '2'), 0);
    DROP TEMPORARY TABLE IF EXISTS YP_tmpBase;
    CREATE TEMPORARY TABLE YP_tmpBase AS
    SELECT d.RowID AS SOdRowID, o.OrderID AS SOID, o.OrderDate, o.ObjectID, IFNULL(c.ObjectName1, '') AS ObjectName1, d.ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, d.QtyUM1, d.DevDate, IFNULL(t.TrackID, '') AS TrackID,
           CASE IFNULL(t.TrackID, '') WHEN 'YS' THEN N'Đủ điều kiện in' WHEN 'NO' THEN N'Chưa đủ điều kiện in' ELSE '' END AS TrackName1,
           IFNULL(t.Remark1, '') AS TrackRemark1, IFNULL(t.Remark2, '') AS TrackRemark2
      FROM SM_tblOrder o
      JOIN SM_tblOrderItem d ON d.MRowID = o.MRowID
      LEFT JOIN YP_tblTracking t ON t.TransID = TransID AND t.SOdRowID = d.RowID
      LEFT JOIN CL_tblObjectList c ON c.ObjectID = o.ObjectID
      LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     WHERE o.iClosed = 0;
    SET @YP_sql = CONCAT('CREATE TEMPORARY TABLE YP_tmpOut AS SELECT b.*', @YP_cols, ' FROM YP_tmpBase b ',
                         'LEFT JOIN YP_tmpStage s ON s.SODRowID = b.SOdRowID GROUP BY b.SOdRowID ORDER BY b.OrderDate, b.SOID, b.SOdRowID');
    PREPARE YP_stmt FROM @YP_sql; EXECUTE YP_stmt; DEALLOCATE PREPARE YP_stmt;
    DROP TEMPORARY TABLE YP_tmpBase;
    DROP TEMPORARY TABLE YP_tmpStage;
    CALL YP_spOut(OutputName, Name, IsReturn);
END //

CREATE PROCEDURE YP_rpt51Flexo(IN SessionID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptTrack('YPF', 'tmp51Flexo', IsReturn, OutputName);
END //

CREATE PROCEDURE YP_rpt51Mbrane(IN SessionID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptTrack('YPM', 'tmp51Mbrane', IsReturn, OutputName);
END //

DELIMITER ;

-- YP's reports on the orders: 41-43 what the coating line still owes of the open production orders (each order line's quantity
-- against what the line's daily reports made of its item since the order's date); 51 the open sales order lines with the print
-- condition that the printing lines set on them (YP_tblTracking; TrackName1 ready or not).

DELIMITER //

CREATE PROCEDURE YP_spRptOwed(IN TransID VARCHAR(10))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS
    SELECT o.OrderID, o.OrderDate, f.FItemID AS ItemID, IFNULL(i.ItemName1, '') AS ItemName1, f.QtyUM1 AS QtyOrder,
           IFNULL((SELECT SUM(w.QtyUM1IV + w.AdjQty1) FROM YP_tblDailyWork w JOIN YP_tblDailyList d ON d.MRowID = w.MRowID
                    WHERE d.TransID = TransID AND w.ViewI3ID = f.FItemID AND d.WorkDate >= IFNULL(o.OrderDate, '1900-01-01')), 0) AS QtyDone,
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

-- The open sales order lines with line TransID's print condition into z..<Name> (and z..<Name>2, the stages the grid adds columns
-- for: none kept here).
CREATE PROCEDURE YP_spRptTrack(IN TransID VARCHAR(10), IN Name VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS SELECT CAST('' AS CHAR(50)) AS StageID FROM DUAL WHERE 0;
    CALL YP_spOut(OutputName, CONCAT(Name, '2'), 0);
    CREATE TEMPORARY TABLE YP_tmpOut AS
    SELECT d.RowID AS SOdRowID, o.OrderID AS SOID, o.OrderDate, o.ObjectID, IFNULL(c.ObjectName1, '') AS ObjectName1, d.ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, d.QtyUM1, d.DevDate, IFNULL(t.TrackID, '') AS TrackID,
           CASE IFNULL(t.TrackID, '') WHEN 'YS' THEN N'Đủ điều kiện in' WHEN 'NO' THEN N'Chưa đủ điều kiện in' ELSE '' END AS TrackName1,
           IFNULL(t.Remark1, '') AS TrackRemark1, IFNULL(t.Remark2, '') AS TrackRemark2
      FROM SM_tblOrder o
      JOIN SM_tblOrderItem d ON d.MRowID = o.MRowID
      LEFT JOIN YP_tblTracking t ON t.TransID = TransID AND t.SOdRowID = d.RowID
      LEFT JOIN CL_tblObjectList c ON c.ObjectID = o.ObjectID
      LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     WHERE o.iClosed = 0
     ORDER BY o.OrderDate, o.OrderID, d.RowID;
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

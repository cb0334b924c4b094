-- The delivery orders (YPVR): the lines of the stock requisitions (IM_tblRequire, IM_tblRequireItem) that a voucher of TransIV
-- carries out, due on or before the day, with the truck, trip number and times that the screen sets on each requisition.

DELIMITER //

-- The lines of the customers, trucks and branches picked (CZ_tblPrintListed under SessionID when '<Listed>'); closed ones too
-- when IsClosed. A trip number above 0 takes that trip's lines alone. IsPrint puts the rows in z<OutputName>_YP_tmpDeliveryRequire
-- for the printed form.
CREATE PROCEDURE YP_spDeliveryRequire_Load(IN SessionID VARCHAR(20), IN DevDate DATE, IN TransIV VARCHAR(10), IN ObjectID VARCHAR(50),
    IN DevTruckID VARCHAR(50), IN DevShipNo TINYINT UNSIGNED, IN IsClosed BOOLEAN, IN IsPrint BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpDeliveryRequire;
    CREATE TEMPORARY TABLE YP_tmpDeliveryRequire AS
    SELECT i.RowID, e.MRowID, e.DocumentID AS EntryID, e.DocumentDate, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           q.DevDate, q.DevDate2, q.DevTruckID, IF(q.DevShipNo = '', '0', q.DevShipNo) AS DevShipNo, i.ItemID,
           IFNULL(t.ItemName1, '') AS ItemName1, i.QtyUM1, i.QtyUM2, i.Remark1, q.DevAddr, e.iClosed,
           CAST(IFNULL(LEAST(100, ROUND(100 * IM_fnQtyRS(i.RowID) / NULLIF(i.QtyUM1, 0))), 0) AS DECIMAL(18,4)) AS ProgrRS,
           CONCAT(e.DocumentID, ' ', IFNULL(o.ObjectName1, '')) AS CellHint
      FROM GA_tblEntry e
      JOIN IM_tblRequire q ON q.MRowID = e.MRowID
      JOIN IM_tblRequireItem i ON i.MRowID = e.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
      LEFT JOIN CL_tblItemList t ON t.ItemID = i.ItemID
     WHERE q.TransIV = TransIV AND IFNULL(q.DevDate, e.DocumentDate) <= DevDate
       AND (IFNULL(IsClosed, 0) = 1 OR e.iClosed = 0)
       AND YP_fnIn(SessionID, 'CLO', e.ObjectID, ObjectID) AND YP_fnIn(SessionID, 'CLT', q.DevTruckID, DevTruckID)
       AND (IFNULL(DevShipNo, 0) = 0 OR q.DevShipNo = CAST(DevShipNo AS CHAR));
    IF IFNULL(IsPrint, 0) = 1 THEN
        SET @YP_tbl = REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_YP_tmpDeliveryRequire'), '`', '``');
        SET @YP_sql = CONCAT('DROP TABLE IF EXISTS `', @YP_tbl, '`');
        PREPARE YP_stmt FROM @YP_sql; EXECUTE YP_stmt; DEALLOCATE PREPARE YP_stmt;
        SET @YP_sql = CONCAT('CREATE TABLE `', @YP_tbl, '` AS SELECT * FROM YP_tmpDeliveryRequire');
        PREPARE YP_stmt FROM @YP_sql; EXECUTE YP_stmt; DEALLOCATE PREPARE YP_stmt;
    END IF;
    SELECT r.* FROM YP_tmpDeliveryRequire r ORDER BY r.DevDate, r.DevTruckID, r.EntryID, r.RowID;
    DROP TEMPORARY TABLE YP_tmpDeliveryRequire;
END //

-- Each line sets its requisition's delivery date, time, truck and trip, and its own remark.
CREATE PROCEDURE YP_spDeliveryRequire_Save(IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN DevDate DATETIME, IN DevDate2 DATETIME,
    IN DevTruckID VARCHAR(20), IN DevShipNo TINYINT UNSIGNED, IN Remark1 VARCHAR(250), IN MenuID VARCHAR(20), IN LoginID VARCHAR(20))
BEGIN
    UPDATE IM_tblRequire q
       SET q.DevDate = DATE(DevDate), q.DevDate2 = DevDate2, q.DevTruckID = IFNULL(DevTruckID, ''),
           q.DevShipNo = IF(IFNULL(DevShipNo, 0) = 0, '', CAST(DevShipNo AS CHAR))
     WHERE q.MRowID = MRowID;
    UPDATE IM_tblRequireItem i SET i.Remark1 = IFNULL(Remark1, '') WHERE i.RowID = RowID;
END //

-- Whether a value passes a picker's filter: '' or '%' takes all, '<Listed>' the codes picked under SessionID for the list, else LIKE
-- (a typed '*' as '%').
CREATE FUNCTION YP_fnIn(pSessionID VARCHAR(50), pListID VARCHAR(20), pValue VARCHAR(50), pFilter VARCHAR(50)) RETURNS BOOLEAN
    READS SQL DATA
BEGIN
    IF IFNULL(pFilter, '') IN ('', '%') THEN RETURN TRUE; END IF;
    IF pFilter = '<Listed>' THEN
        RETURN EXISTS (SELECT 1 FROM CZ_tblPrintListed p WHERE p.SessionID = pSessionID AND p.ListID = pListID AND p.PrintID = pValue);
    END IF;
    RETURN IFNULL(pValue, '') LIKE REPLACE(pFilter, '*', '%');
END //

DELIMITER ;

DELIMITER //

-- The trucks' deliveries (YPV41): the delivery orders' lines due from Date1 to Date2, of the vouchers (TransIV), customers, trucks'
-- owners and trucks picked; IsMdd: those with a trip number alone.
CREATE PROCEDURE YP_rpt41Truck(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN TransID VARCHAR(10), IN ObjectID VARCHAR(50),
    IN ObjTruckID VARCHAR(50), IN TruckID VARCHAR(50), IN IsMdd BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS
    SELECT q.DevDate, q.DevTruckID, q.DevShipNo, q.TransIV, e.DocumentID AS EntryID, e.DocumentID, e.DocumentDate, e.ObjectID,
           IFNULL(o.ObjectName1, '') AS ObjectName1, i.ItemID, IFNULL(t.ItemName1, '') AS ItemName1, i.QtyUM1, i.QtyUM2,
           IM_fnQtyRS(i.RowID) AS QtyUM1RS, q.DevAddr, i.Remark1
      FROM GA_tblEntry e
      JOIN IM_tblRequire q ON q.MRowID = e.MRowID
      JOIN IM_tblRequireItem i ON i.MRowID = e.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
      LEFT JOIN CL_tblItemList t ON t.ItemID = i.ItemID
     WHERE IFNULL(q.DevDate, e.DocumentDate) BETWEEN Date1 AND Date2 AND YP_fnIn(SessionID, 'ADT', q.TransIV, TransID)
       AND CZ_fnBranch(SessionID, 'ADB', e.BranchID)
       AND YP_fnIn(SessionID, 'CLO', e.ObjectID, ObjectID) AND YP_fnIn(SessionID, 'CLT', q.DevTruckID, TruckID)
       AND (IFNULL(ObjTruckID, '') IN ('', '%') OR EXISTS (SELECT 1 FROM CL_tblTruckList k WHERE k.TruckID = q.DevTruckID
                                                            AND YP_fnIn(SessionID, 'CLOT', k.ObjectID, ObjTruckID)))
       AND (IFNULL(IsMdd, 0) = 0 OR q.DevShipNo <> '')
     ORDER BY q.DevDate, q.DevTruckID, q.DevShipNo, e.DocumentID;
    CALL YP_spOut(OutputName, 'tmp41Truck1', 0);
END //

DELIMITER ;

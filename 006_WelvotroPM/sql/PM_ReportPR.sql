-- Purchase request, comparison, price list and order reports: PM61 PM_rptPRtrack (each request line with what orders took of it),
-- PM62 PM_rptPRcomp (the comparison lines with the vendors' prices), PM69 PM_rptPPmatrix (the prices in force on Date2), PM85
-- PM_rptPOparent (the parent orders with what child orders took), PM86 PM_rptPOservice (the order lines), PM89 PM_rptPOAssess (each
-- vendor's deliveries: on time, returned, missing), PM56 PM_rptViewPivot (the receipt lines for the pivot). Output as PM_Report.sql's.

DELIMITER //

-- Tình trạng yêu cầu mua hàng: iPR 1 not closed up to Date2, 2 dated Date1..Date2, 3 not closed; QtyUM1RI what is left to order.
CREATE PROCEDURE PM_rptPRtrack(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(250), IN MPID VARCHAR(250),
    IN PRID VARCHAR(250), IN CreatorID VARCHAR(250), IN RItemID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250),
    IN SizeID VARCHAR(250), IN iPR TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS
    SELECT q.MRowID, q.RequestID AS PRID, q.RequestDate, q.BranchID, q.DepartID, q.StaffID, q.Memo1, q.CreatorID, d.RowID, d.DevDate, d.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, d.ColorID, d.SizeID, IFNULL(c.UMID1, '') AS UMID1, d.QtyUM1, IFNULL(k.QtyOrd, 0) AS QtyOrd,
           d.QtyUM1 - IFNULL(k.QtyOrd, 0) AS QtyBal, d.QtyUM1 - IFNULL(k.QtyOrd, 0) AS QtyUM1RI, IFNULL(s.OrderID, '') AS SOID
      FROM PM_tblRequest q JOIN PM_tblRequestItem d ON d.MRowID = q.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID LEFT JOIN SM_tblOrder s ON s.MRowID = d.SOMRowID
      LEFT JOIN (SELECT i.PRDRowID, SUM(i.QtyUM1) AS QtyOrd FROM PM_tblOrderItem i WHERE i.PRDRowID <> '' GROUP BY i.PRDRowID) k ON k.PRDRowID = d.RowID
     WHERE CASE IFNULL(iPR, 1) WHEN 2 THEN q.RequestDate BETWEEN Date1 AND Date2 WHEN 3 THEN q.iClosed = 0
                                ELSE q.RequestDate <= Date2 AND q.iClosed = 0 END
       AND CZ_fnBranch(SessionID, 'ADB', q.BranchID)
       AND PM_fnPick(SessionID, 'SO', SOID, IFNULL(s.OrderID, '')) AND PM_fnPick(SessionID, 'PR', PRID, q.RequestID)
       AND PM_fnPick(SessionID, 'ADU', CreatorID, q.CreatorID) AND PM_fnPick(SessionID, 'CLI', ItemID, d.ItemID)
       AND PM_fnPick(SessionID, 'CLIC', ColorID, d.ColorID) AND PM_fnPick(SessionID, 'CLIZ', SizeID, d.SizeID)
     ORDER BY q.RequestDate, q.RequestID, d.iRow;
    CALL PM_spReport_Output(OutputName, 'PM_tmpPRTrial', IsReturn);
END //

-- Bảng kê phiếu so sánh giá: iPC as iPR (EntryID the comparison a row opens); the sales order, product (its sales order line's item, else its own), colour and size of the
-- request line compared.
CREATE PROCEDURE PM_rptPRcomp(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(250), IN PRID VARCHAR(250),
    IN PCID VARCHAR(250), IN CreatorID VARCHAR(250), IN RItemID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250),
    IN SizeID VARCHAR(250), IN iPC TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS
    SELECT p.MRowID, p.EntryID AS PCID, p.EntryID, p.EntryDate, p.BranchID, p.Memo1, p.CreatorID, IFNULL(q.RequestID, '') AS PRID, r.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, r.ColorID, r.SizeID, d.UMID, d.QtyUM, d.iVendorGet, d.Vendor0ID, d.Unit0Cost, d.Vendor1ID,
           d.Unit1Cost, d.Vendor2ID, d.Unit2Cost, d.Vendor3ID, d.Unit3Cost, d.Remark
      FROM PM_tblCompare p JOIN PM_tblCompareItem d ON d.MRowID = p.MRowID
      LEFT JOIN PM_tblRequestItem r ON r.RowID = d.PRDRowID LEFT JOIN PM_tblRequest q ON q.MRowID = r.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = r.ItemID
      LEFT JOIN SM_tblOrder s ON s.MRowID = r.SOMRowID LEFT JOIN SM_tblOrderItem si ON si.RowID = r.SODRowID
     WHERE CASE IFNULL(iPC, 1) WHEN 2 THEN p.EntryDate BETWEEN Date1 AND Date2 WHEN 3 THEN p.iClosed = 0
                                ELSE p.EntryDate <= Date2 AND p.iClosed = 0 END
       AND CZ_fnBranch(SessionID, 'ADB', p.BranchID) AND PM_fnPick(SessionID, 'SO', SOID, IFNULL(s.OrderID, ''))
       AND PM_fnPick(SessionID, 'CLIR', RItemID, IFNULL(si.ItemID, IFNULL(r.ItemID, ''))) AND PM_fnPick(SessionID, 'CLIC', ColorID, IFNULL(r.ColorID, ''))
       AND PM_fnPick(SessionID, 'CLIZ', SizeID, IFNULL(r.SizeID, ''))
       AND PM_fnPick(SessionID, 'PR', PRID, IFNULL(q.RequestID, '')) AND PM_fnPick(SessionID, 'PC', PCID, p.EntryID)
       AND PM_fnPick(SessionID, 'ADU', CreatorID, p.CreatorID) AND PM_fnPick(SessionID, 'CLI', ItemID, IFNULL(r.ItemID, ''))
     ORDER BY p.EntryDate, p.EntryID, d.RowID;
    CALL PM_spReport_Output(OutputName, 'PM_tmpPRcomp', IsReturn);
END //

-- Bảng kê bảng chào giá: the prices of the approved price lists in force on Date2.
CREATE PROCEDURE PM_rptPPmatrix(IN SessionID VARCHAR(50), IN Date2 DATE, IN ObjectID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS
    SELECT m.MRowID, m.MatrixID, m.ObjectID, IFNULL(b.ObjectName1, '') AS ObjectName1, m.OrglID, m.Date1, m.Date2, m.Memo1, i.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemGrpID, '') AS ItemGrpID, i.ColorID, i.SizeID, i.UMID, i.QtyUM, i.UnitUM
      FROM PM_tblPriceMatrix m JOIN PM_tblPriceMatrixItem i ON i.MRowID = m.MRowID
      LEFT JOIN CL_tblObjectList b ON b.ObjectID = m.ObjectID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE Date2 BETWEEN m.Date1 AND m.Date2 AND m.iApp >= 3
       AND PM_fnPick(SessionID, 'CLO', ObjectID, m.ObjectID) AND PM_fnPick(SessionID, 'CLIG', ItemGrpID, IFNULL(c.ItemGrpID, ''))
       AND PM_fnPick(SessionID, 'CLI', ItemID, i.ItemID) AND PM_fnPick(SessionID, 'CLIC', ColorID, i.ColorID)
       AND PM_fnPick(SessionID, 'CLIZ', SizeID, i.SizeID)
     ORDER BY m.ObjectID, i.ItemID, i.QtyUM;
    CALL PM_spReport_Output(OutputName, 'PM_tmpPPmatrix', IsReturn);
END //

-- Đơn đặt hàng tổng: each parent order line (M), what child orders took of it (P) and what is left (R), in its units.
CREATE PROCEDURE PM_rptPOparent(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN POID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iPO TINYINT, IN iObject TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(250), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS
    SELECT o.MRowID, o.OrderID AS POID, o.OrderID, o.OrderDate, o.ObjectID, IFNULL(b.ObjectName1, '') AS ObjectName1, o.Memo1, o.CreatorID,
           o.CreatedDate,
           d.RowID, d.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, d.ColorID, d.SizeID, d.UMID, IFNULL(u.UMName1, d.UMID) AS UMName,
           d.QtyUM AS QtyUMPOM, IFNULL(k.QtyUM, 0) AS QtyUMPOP, d.QtyUM - IFNULL(k.QtyUM, 0) AS QtyUMPOR, IFNULL(c.UMID1, '') AS UM1Name,
           d.QtyUM1 AS QtyUM1POM, IFNULL(k.QtyUM1, 0) AS QtyUM1POP, d.QtyUM1 - IFNULL(k.QtyUM1, 0) AS QtyUM1POR, IFNULL(c.UMID2, '') AS UM2Name,
           d.QtyUM2 AS QtyUM2POM, IFNULL(k.QtyUM2, 0) AS QtyUM2POP, d.QtyUM2 - IFNULL(k.QtyUM2, 0) AS QtyUM2POR
      FROM PM_tblOrder o JOIN PM_tblOrderItem d ON d.MRowID = o.MRowID
      LEFT JOIN CL_tblObjectList b ON b.ObjectID = o.ObjectID LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
      LEFT JOIN CL_tblItemUM u ON u.UMID = d.UMID
      LEFT JOIN (SELECT i.PODRowID, SUM(i.QtyUM) AS QtyUM, SUM(i.QtyUM1) AS QtyUM1, SUM(i.QtyUM2) AS QtyUM2 FROM PM_tblOrderItem i
                  WHERE i.PODRowID <> '' GROUP BY i.PODRowID) k ON k.PODRowID = d.RowID
     WHERE o.IsParent = 1
       AND CASE IFNULL(iPO, 1) WHEN 2 THEN o.OrderDate BETWEEN Date1 AND Date2 WHEN 3 THEN o.iClosed = 0
                                ELSE o.OrderDate <= Date2 AND o.iClosed = 0 END
       AND PM_fnPick(SessionID, 'PO', POID, o.OrderID) AND PM_fnPick(SessionID, 'CLO', ObjectID, o.ObjectID)
       AND PM_fnPick(SessionID, 'CLIG', ItemGrpID, IFNULL(c.ItemGrpID, '')) AND PM_fnPick(SessionID, 'CLI', ItemID, d.ItemID)
       AND PM_fnPick(SessionID, 'CLIC', ColorID, d.ColorID) AND PM_fnPick(SessionID, 'CLIZ', SizeID, d.SizeID)
       AND PM_fnPick(SessionID, 'ADU', CreatorID, o.CreatorID)
     ORDER BY o.OrderDate, o.OrderID, d.iRow;
    CALL PM_spReport_Output(OutputName, 'PM_tmpPOparent', IsReturn);
END //

-- Quản lý đơn đặt dịch vụ: the order lines (those of non-stock items: iItem 0 or none) with what was received.
CREATE PROCEDURE PM_rptPOservice(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN PRID VARCHAR(250), IN POID VARCHAR(250),
    IN ObjectID VARCHAR(250), IN iPO TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spReport_POLines(SessionID, Date1, Date2, '', '', PRID, POID, '', ObjectID, '', '', '', '', iPO, 1, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS
    SELECT p.* FROM PM_tmpPO p LEFT JOIN CL_tblItemList c ON c.ItemID = p.ItemID WHERE IFNULL(c.iItem, 0) = 0
     ORDER BY p.OrderDate, p.POID, p.RowID;
    DROP TEMPORARY TABLE PM_tmpPO;
    CALL PM_spReport_Output(OutputName, 'PM_tmpPOservice', IsReturn);
END //

-- Đánh giá năng lực nhà cung cấp: each vendor's order lines due in the period (of the branches picked; iObject 2 domestic vendors, 3
-- overseas): delivered (QtyUMPIC, in unit 1 when iUM is 1), the
-- deliveries (iDelivery), returned (iReturnQty, iReturnPer %), missing (iMissQty, iMissPer %) and late (iOverDue, iOverPer %).
CREATE PROCEDURE PM_rptPOAssess(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN iObject TINYINT, IN iUM TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS
    SELECT x.ObjectID, x.ObjectName1, SUM(x.QtyPO) AS QtyUMPO, SUM(x.QtyRec) AS QtyUMPIC, SUM(x.nRec) AS iDelivery, SUM(x.QtyRet) AS iReturnQty,
           IF(SUM(x.QtyRec) = 0, 0, 100 * SUM(x.QtyRet) / SUM(x.QtyRec)) AS iReturnPer, SUM(GREATEST(x.QtyPO - x.QtyRec, 0)) AS iMissQty,
           IF(SUM(x.QtyPO) = 0, 0, 100 * SUM(GREATEST(x.QtyPO - x.QtyRec, 0)) / SUM(x.QtyPO)) AS iMissPer, SUM(x.nLate) AS iOverDue,
           IF(SUM(x.nRec) = 0, 0, 100 * SUM(x.nLate) / SUM(x.nRec)) AS iOverPer
      FROM (SELECT o.ObjectID, IFNULL(b.ObjectName1, '') AS ObjectName1, IF(iUM = 1, d.QtyUM1, d.QtyUM) AS QtyPO,
                   IFNULL((SELECT SUM(IF(iUM = 1, i.QtyUM1, i.QtyUM)) FROM PM_tblReceiveItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
                            WHERE e.TransID = 'PI' AND i.PODRowID = d.RowID), 0) AS QtyRec,
                   (SELECT COUNT(*) FROM PM_tblReceiveItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID WHERE e.TransID = 'PI' AND i.PODRowID = d.RowID) AS nRec,
                   (SELECT COUNT(*) FROM PM_tblReceiveItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
                     WHERE e.TransID = 'PI' AND i.PODRowID = d.RowID AND d.DevDate IS NOT NULL AND e.DocumentDate > d.DevDate) AS nLate,
                   IFNULL((SELECT SUM(IF(iUM = 1, t.QtyUM1, t.QtyUM)) FROM PM_tblReceiveItem t JOIN GA_tblEntry e ON e.MRowID = t.MRowID
                            JOIN PM_tblReceiveItem i ON i.RowID = t.PODRowID WHERE e.TransID = 'PT' AND i.PODRowID = d.RowID), 0) AS QtyRet
              FROM PM_tblOrder o JOIN PM_tblOrderItem d ON d.MRowID = o.MRowID
              LEFT JOIN CL_tblObjectList b ON b.ObjectID = o.ObjectID LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
             WHERE IFNULL(d.DevDate, o.OrderDate) BETWEEN Date1 AND Date2 AND o.IsParent = 0 AND CZ_fnBranch(SessionID, 'ADB', o.BranchID)
               AND (IFNULL(iObject, 1) NOT IN (2, 3) OR IFNULL(b.IsOversea, 0) = (iObject = 3))
               AND PM_fnPick(SessionID, 'CLO', ObjectID, o.ObjectID) AND PM_fnPick(SessionID, 'CLIG', ItemGrpID, IFNULL(c.ItemGrpID, ''))
               AND PM_fnPick(SessionID, 'CLI', ItemID, d.ItemID)) x
     GROUP BY x.ObjectID, x.ObjectName1
     ORDER BY x.ObjectID;
    CALL PM_spReport_Output(OutputName, 'PM_tmpPOAssess', IsReturn);
END //

-- Whether a receipt line passes PM56's box of a grouping level (ListID G1, G2, G3) whose option is OptionID: the line's store (G2),
-- vendor group (G3), vendor (G4), invoice vendor (G5), buyer (G6), item group (G7), series (G8, G13), item (G9), order (G10) or
-- receipt (G12), as PM_fnPick reads the box; the other options' boxes filter nothing.
CREATE FUNCTION PM_fnGroupIn(SessionID VARCHAR(50), ListID VARCHAR(20), OptionID VARCHAR(10), Filter VARCHAR(250), StoreID VARCHAR(50),
    ObjGrpID VARCHAR(50), ObjectID VARCHAR(50), DebtObjID VARCHAR(50), StaffID VARCHAR(50), ItemGrpID VARCHAR(50), SeriesID VARCHAR(50),
    ItemID VARCHAR(50), POID VARCHAR(50), DocumentID VARCHAR(50)) RETURNS BOOLEAN
    READS SQL DATA
BEGIN
    DECLARE v VARCHAR(50) DEFAULT CASE OptionID WHEN 'G2' THEN StoreID WHEN 'G3' THEN ObjGrpID WHEN 'G4' THEN ObjectID WHEN 'G5' THEN DebtObjID
        WHEN 'G6' THEN StaffID WHEN 'G7' THEN ItemGrpID WHEN 'G8' THEN SeriesID WHEN 'G13' THEN SeriesID WHEN 'G9' THEN ItemID
        WHEN 'G10' THEN POID WHEN 'G12' THEN DocumentID END;
    RETURN v IS NULL OR PM_fnPick(SessionID, ListID, Filter, v);
END //

-- Báo cáo mua hàng đa chiều: the period's receipt and return lines (signed) that the three levels' boxes take (PM_fnGroupIn), for the
-- pivot the options group.
CREATE PROCEDURE PM_rptViewPivot(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN Option1ID VARCHAR(50), IN Option2ID VARCHAR(50),
    IN Option3ID VARCHAR(50), IN Group1ID VARCHAR(50), IN Group2ID VARCHAR(50), IN Group3ID VARCHAR(50), IN iObject TINYINT, IN iData TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spReport_Lines(SessionID, 'PI,PT', Date1, Date2, '', '', '', '', '', '', '', iData, iObject, IsBranch, '');
    DELETE l FROM PM_tmpLine l JOIN PM_tblReceive r ON r.MRowID = l.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.ObjectID LEFT JOIN CL_tblItemList c ON c.ItemID = l.ItemID
     WHERE NOT (PM_fnGroupIn(SessionID, 'G1', Option1ID, Group1ID, l.StoreID, IFNULL(o.ObjGrpID, ''), l.ObjectID, r.DebtObjID, r.StaffID,
                             l.ItemGrpID, IFNULL(c.SeriesID, ''), l.ItemID, l.POID, l.DocumentID)
            AND PM_fnGroupIn(SessionID, 'G2', Option2ID, Group2ID, l.StoreID, IFNULL(o.ObjGrpID, ''), l.ObjectID, r.DebtObjID, r.StaffID,
                             l.ItemGrpID, IFNULL(c.SeriesID, ''), l.ItemID, l.POID, l.DocumentID)
            AND PM_fnGroupIn(SessionID, 'G3', Option3ID, Group3ID, l.StoreID, IFNULL(o.ObjGrpID, ''), l.ObjectID, r.DebtObjID, r.StaffID,
                             l.ItemGrpID, IFNULL(c.SeriesID, ''), l.ItemID, l.POID, l.DocumentID));
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS
    SELECT l.TransID, l.DocumentID, l.DocumentDate, DATE_FORMAT(l.DocumentDate, '%Y/%m') AS PeriodID, l.BranchID, l.ObjectID, l.ObjectName1,
           l.ItemGrpID, l.ItemID, l.ItemName1, l.StoreID, l.UMID1, IF(l.TransID = 'PT', -1, 1) * l.QtyUM1 AS QtyUM1,
           IF(l.TransID = 'PT', -1, 1) * l.BaseAmtBefVat AS BaseAmtBefVat, IF(l.TransID = 'PT', -1, 1) * l.BaseAmtVat AS BaseAmtVat
      FROM PM_tmpLine l ORDER BY l.DocumentDate, l.DocumentID;
    -- The screen's pivot reads the lines under the name without a number.
    SET @PM_sql = CONCAT('CREATE OR REPLACE TABLE `z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_PM_tmpViewPivot'), '`', '``'), '` AS SELECT o.* FROM PM_tmpOut o');
    PREPARE PM_stmt FROM @PM_sql; EXECUTE PM_stmt; DEALLOCATE PREPARE PM_stmt;
    CALL PM_spReport_Output(OutputName, 'PM_tmpViewPivot', IsReturn);
END //

DELIMITER ;

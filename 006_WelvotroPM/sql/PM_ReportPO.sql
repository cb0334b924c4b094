-- Purchase order reports: PM81 PM_rptPOTrial (what each order line received), PM83 PM_rptPOLogs (the receipts against the orders), PM84
-- PM_rptPOSchd (what is still to come, by delivery date), PM63 PM_rptPRorder (the order lines); and on the receipt lines PM29
-- PM_rptPriceCalc (each item's cost a unit) and PM59 PM_rptAnalysis (by vendor and item). Output as PM_Report.sql's.

DELIMITER //

-- PM_tmpPO: the order lines that the filters take, with what receipts took of them (QtyRec, AmtRec) and the balance. iPO 1: not closed
-- and dated up to Date2; 2: dated Date1..Date2; 3: not closed. SOID, MPID, PRID, POID: the sales order, production plan, request and
-- order numbers (OrderID the order's, that a row opens; ProgrPO the percent received); RItemID the product the line is for (its sales order line's item, else its own); iObject 2 domestic vendors, 3 overseas.
CREATE PROCEDURE PM_spReport_POLines(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(250), IN MPID VARCHAR(250),
    IN PRID VARCHAR(250), IN POID VARCHAR(250), IN CreatorID VARCHAR(250), IN ObjectID VARCHAR(250), IN RItemID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iPO TINYINT, IN iObject TINYINT, IN IsBranch BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpPO;
    CREATE TEMPORARY TABLE PM_tmpPO AS
    SELECT o.MRowID, o.OrderID AS POID, o.OrderID, o.OrderDate, o.BranchID, o.ObjectID, IFNULL(b.ObjectName1, '') AS ObjectName1, o.Memo1, o.OrglID,
           o.iClosed, o.CreatorID, o.CreatedDate, IFNULL(s.OrderID, '') AS SOID, IFNULL(q.RequestID, '') AS PRID,
           IFNULL(m.MasterID, '') AS MPID, d.RowID, d.DevDate, d.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemGrpID, '') AS ItemGrpID, d.ColorID, d.SizeID, d.UMID,
           IFNULL(u.UMName1, d.UMID) AS UMName, d.QtyUM, d.QtyUM1, d.CostUM, d.BaseAmtBefVat, d.BaseAmtVat, IFNULL(r.QtyRec, 0) AS QtyRec,
           IFNULL(r.AmtRec, 0) AS AmtRec, d.QtyUM - IFNULL(r.QtyRec, 0) AS QtyBal, r.LastDate,
           IF(d.QtyUM = 0, 0, 100 * IFNULL(r.QtyRec, 0) / d.QtyUM) AS ProgrPO
      FROM PM_tblOrder o JOIN PM_tblOrderItem d ON d.MRowID = o.MRowID
      LEFT JOIN CL_tblObjectList b ON b.ObjectID = o.ObjectID LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
      LEFT JOIN CL_tblItemUM u ON u.UMID = d.UMID LEFT JOIN SM_tblOrder s ON s.MRowID = d.SOMRowID LEFT JOIN PM_tblRequest q ON q.MRowID = d.PRMRowID
      LEFT JOIN MM_tblMaster m ON m.MRowID = d.MPMRowID LEFT JOIN SM_tblOrderItem si ON si.RowID = d.SODRowID
      LEFT JOIN (SELECT i.PODRowID, SUM(i.QtyUM) AS QtyRec, SUM(i.BaseAmtBefVat) AS AmtRec, MAX(e.DocumentDate) AS LastDate
                   FROM PM_tblReceiveItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
                  WHERE e.TransID = 'PI' AND i.PODRowID <> '' AND e.DocumentDate <= Date2 GROUP BY i.PODRowID) r ON r.PODRowID = d.RowID
     WHERE CASE IFNULL(iPO, 1) WHEN 2 THEN o.OrderDate BETWEEN Date1 AND Date2 WHEN 3 THEN o.iClosed = 0
                                ELSE o.OrderDate <= Date2 AND o.iClosed = 0 END
       AND CZ_fnBranch(SessionID, 'ADB', o.BranchID)
       AND (IFNULL(iObject, 1) NOT IN (2, 3) OR IFNULL(b.IsOversea, 0) = (iObject = 3))
       AND PM_fnPick(SessionID, 'SO', SOID, IFNULL(s.OrderID, '')) AND PM_fnPick(SessionID, 'PR', PRID, IFNULL(q.RequestID, ''))
       AND PM_fnPick(SessionID, 'MP', MPID, IFNULL(m.MasterID, '')) AND PM_fnPick(SessionID, 'CLIR', RItemID, IFNULL(si.ItemID, d.ItemID))
       AND PM_fnPick(SessionID, 'PO', POID, o.OrderID) AND PM_fnPick(SessionID, 'ADU', CreatorID, o.CreatorID)
       AND PM_fnPick(SessionID, 'CLO', ObjectID, o.ObjectID) AND PM_fnPick(SessionID, 'CLI', ItemID, d.ItemID)
       AND PM_fnPick(SessionID, 'CLIC', ColorID, d.ColorID) AND PM_fnPick(SessionID, 'CLIZ', SizeID, d.SizeID);
END //

-- Đơn đặt hàng: tình trạng nhận hàng.
CREATE PROCEDURE PM_rptPOTrial(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(250), IN MPID VARCHAR(250),
    IN PRID VARCHAR(250), IN POID VARCHAR(250), IN CreatorID VARCHAR(250), IN ObjectID VARCHAR(250), IN RItemID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iPO TINYINT, IN iObject TINYINT, IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spReport_POLines(SessionID, Date1, Date2, SOID, MPID, PRID, POID, CreatorID, ObjectID, RItemID, ItemID, ColorID, SizeID, iPO, iObject,
                             IsBranch);
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS SELECT p.* FROM PM_tmpPO p ORDER BY p.OrderDate, p.POID, p.RowID;
    DROP TEMPORARY TABLE PM_tmpPO;
    CALL PM_spReport_Output(OutputName, 'PM_tmpPOTrial', IsReturn);
END //

-- Đơn đặt hàng: lịch hẹn nhận hàng (the lines with something still to receive, by delivery date): a column a day from the day before
-- Date1 (the late ones) to Date2 with the quantity still to receive.
CREATE PROCEDURE PM_rptPOSchd(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(250), IN MPID VARCHAR(250),
    IN PRID VARCHAR(250), IN POID VARCHAR(250), IN CreatorID VARCHAR(250), IN ObjectID VARCHAR(250), IN RItemID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iPO TINYINT, IN iObject TINYINT, IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spReport_POLines(SessionID, Date1, Date2, SOID, MPID, PRID, POID, CreatorID, ObjectID, RItemID, ItemID, ColorID, SizeID, iPO, iObject,
                             IsBranch);
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS SELECT p.* FROM PM_tmpPO p WHERE p.QtyBal > 0 ORDER BY p.DevDate, p.POID, p.RowID;
    DROP TEMPORARY TABLE PM_tmpPO;
    CALL PM_spReport_Days('PM_tmpOut', 'DevDate', 'QtyBal', Date1 - INTERVAL 1 DAY, Date2);
    CALL PM_spReport_Output(OutputName, 'PM_tmpPOSchd', IsReturn);
END //

-- Đơn đặt hàng: phiếu mua hàng (each receipt line against an order line of the filters, in the period).
CREATE PROCEDURE PM_rptPOLogs(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(250), IN MPID VARCHAR(250),
    IN PRID VARCHAR(250), IN POID VARCHAR(250), IN ObjectID VARCHAR(250), IN CreatorID VARCHAR(250), IN RItemID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iPO TINYINT, IN iObject TINYINT, IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spReport_POLines(SessionID, Date1, Date2, SOID, MPID, PRID, POID, CreatorID, ObjectID, RItemID, ItemID, ColorID, SizeID, iPO, iObject,
                             IsBranch);
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS
    SELECT e.TransID, e.MRowID, e.DocumentID, e.DocumentDate, e.Memo1, p.ObjectID, p.ObjectName1, p.POID, p.OrderDate AS PODate, p.MPID,
           p.SOID, p.PRID, p.ItemID, p.ItemName1, p.ItemGrpID, i.ColorID, i.SizeID, i.UMID, p.UMName, i.QtyUM, IFNULL(c.UMID1, '') AS UM1Name,
           i.QtyUM1, IFNULL(c.UMID2, '') AS UM2Name, i.QtyUM2, i.BaseAmtBefVat, i.BaseAmtVat, i.BaseAmtBefVat + i.BaseAmtVat AS BaseAmtAftVat, e.CreatorID, e.CreatedDate
      FROM PM_tmpPO p JOIN PM_tblReceiveItem i ON i.PODRowID = p.RowID JOIN GA_tblEntry e ON e.MRowID = i.MRowID AND e.TransID = 'PI'
      LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE e.DocumentDate BETWEEN Date1 AND Date2
     ORDER BY e.DocumentDate, e.DocumentID;
    DROP TEMPORARY TABLE PM_tmpPO;
    CALL PM_spReport_Output(OutputName, 'PM_tmpPOLogs', IsReturn);
END //

-- Bảng kê đơn đặt hàng: the order lines dated in the period (iPR as iPO).
CREATE PROCEDURE PM_rptPRorder(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(250), IN MPID VARCHAR(250),
    IN PRID VARCHAR(250), IN CreatorID VARCHAR(250), IN RItemID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250),
    IN SizeID VARCHAR(250), IN iPR TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spReport_POLines(SessionID, Date1, Date2, SOID, MPID, PRID, '', CreatorID, '', RItemID, ItemID, ColorID, SizeID, iPR, 1, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS SELECT p.* FROM PM_tmpPO p ORDER BY p.OrderDate, p.POID, p.RowID;
    DROP TEMPORARY TABLE PM_tmpPO;
    CALL PM_spReport_Output(OutputName, 'PM_tmpPRorder', IsReturn);
END //

-- Bảng tính giá mua hàng: each item of each receipt (TransID, DocumentID: the one a row opens) in the period with its amounts and its cost a unit 1 and 2, before VAT.
CREATE PROCEDURE PM_rptPriceCalc(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spReport_Lines(SessionID, 'PI', Date1, Date2, '', ObjectID, '', ItemGrpID, ItemID, ColorID, SizeID, iData, iObject, IsBranch, '');
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS
    SELECT l.TransID, l.DocumentID, l.ItemID, l.ItemName1, l.ColorID, l.SizeID, l.UM1Name, l.UM2Name, SUM(l.QtyUM1) AS QtyUM1, SUM(l.QtyUM2) AS QtyUM2,
           SUM(l.BaseAmt) AS BaseAmt, SUM(l.BaseAmtDis) AS BaseAmtDis, SUM(l.BaseAmtTax) AS BaseAmtTax, SUM(l.BaseAmtEcs) AS BaseAmtEcs,
           SUM(l.BaseAmtTax + l.BaseAmtEcs) AS BaseAmtPA, SUM(l.BaseAmtBefVat) AS BaseAmtBefVat,
           IF(SUM(l.QtyUM1) = 0, 0, SUM(l.BaseAmtBefVat + l.BaseAmtTax + l.BaseAmtEcs) / SUM(l.QtyUM1)) AS BaseCost1BefVat,
           IF(SUM(l.QtyUM2) = 0, 0, SUM(l.BaseAmtBefVat + l.BaseAmtTax + l.BaseAmtEcs) / SUM(l.QtyUM2)) AS BaseCost2BefVat
      FROM PM_tmpLine l
     GROUP BY l.TransID, l.DocumentID, l.ItemID, l.ItemName1, l.ColorID, l.SizeID, l.UM1Name, l.UM2Name
     ORDER BY l.ItemID, l.ColorID, l.SizeID, l.DocumentID;
    CALL PM_spReport_Output(OutputName, 'PM_tmpPriceCalc', IsReturn);
END //

-- Phân tích mua hàng: the period's receipts less returns by vendor (the debt partner when IsDebtObj) and item, a row a document (TransID,
-- DocumentID: the one a row opens).
CREATE PROCEDURE PM_rptAnalysis(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(250), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT,
    IN IsDebtObj BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spReport_Lines(SessionID, 'PI,PT', Date1, Date2, '', ObjectID, StoreID, ItemGrpID, ItemID, ColorID, SizeID, iData, iObject,
                           IsBranch, '');
    DROP TEMPORARY TABLE IF EXISTS PM_tmpOut;
    CREATE TEMPORARY TABLE PM_tmpOut AS
    SELECT l.TransID, l.DocumentID, IF(IFNULL(IsDebtObj, 0), r.DebtObjID, l.ObjectID) AS ObjectID, l.ItemID, l.ItemName1, l.ItemGrpID, l.UMID1, l.UM1Name,
           SUM(IF(l.TransID = 'PT', -1, 1) * l.QtyUM1) AS QtyUM1, SUM(IF(l.TransID = 'PT', -1, 1) * l.BaseAmtBefVat) AS BaseAmtBefVat,
           SUM(IF(l.TransID = 'PT', -1, 1) * l.BaseAmtVat) AS BaseAmtVat, SUM(IF(l.TransID = 'PT', -1, 1) * l.BaseAmtAftVat) AS BaseAmtAftVat
      FROM PM_tmpLine l JOIN PM_tblReceive r ON r.MRowID = l.MRowID
     GROUP BY l.TransID, l.DocumentID, IF(IFNULL(IsDebtObj, 0), r.DebtObjID, l.ObjectID), l.ItemID, l.ItemName1, l.ItemGrpID, l.UMID1, l.UM1Name
     ORDER BY 3, l.ItemID, l.DocumentID;
    CALL PM_spReport_Output(OutputName, 'PM_tmpAnalysis', IsReturn);
END //

DELIMITER ;

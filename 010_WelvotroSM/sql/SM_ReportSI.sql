-- SM11's screen (SM_rpt11Journal) runs the procedure of its own name; SM12, SM13, SM15, SM21, SM22, SM43, SM46, SM57, SM58 and SM81 are that
-- screen under their own name. Each takes the notes' and returns' lines as SM_spReport_Lines does (SM_Report.sql), also by creator (ADU) and
-- stock account (CLA), and writes its rows to z<OutputName>_SM_tmp<Name>2, which the pivot and the print read; the rows come back when IsReturn.

DELIMITER //

CREATE PROCEDURE SM_spReport_Journal(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StaffID VARCHAR(250), IN DeliverID VARCHAR(250), IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsDebtObj BOOLEAN,
    IN IsBranch BOOLEAN)
BEGIN
    CALL SM_spReport_Lines(SessionID, Date1, Date2, ObjectID, StaffID, DeliverID, StoreID, ItemGrpID, ItemID, ColorID, SizeID, iData, iObject, 1,
        IsDebtObj, IsBranch);
    DELETE l FROM SM_tmpLine l
     WHERE NOT (PM_fnPick(SessionID, 'ADU', CreatorID, IFNULL((SELECT e.CreatorID FROM GA_tblEntry e WHERE e.MRowID = l.MRowID), ''))
                AND PM_fnPick(SessionID, 'CLA', IvmAcctID, IFNULL((SELECT i.IvmAcctID FROM SM_tblDeliveryItem i WHERE i.RowID = l.RowID), '')));
END //

-- Nhật ký bán hàng: a row a note or return with its totals.
CREATE PROCEDURE SM_rpt11Journal(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StaffID VARCHAR(250), IN DeliverID VARCHAR(250), IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsDebtObj BOOLEAN,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Journal(SessionID, Date1, Date2, CreatorID, ObjectID, StaffID, DeliverID, IvmAcctID, StoreID, ItemGrpID, ItemID, ColorID,
        SizeID, iData, iObject, IsDebtObj, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.TransID, l.MRowID, l.DocumentID, l.DocumentDate, l.ObjectID, MAX(l.ObjectName1) AS ObjectName1, MAX(l.StaffID) AS StaffID,
           MAX(l.Memo1) AS Memo1, SUM(l.QtyUM1) AS QtyUM1, SUM(l.BaseAmt) AS BaseAmt, SUM(l.BaseAmtDis) AS BaseAmtDis,
           SUM(l.BaseAmtBefVat) AS BaseAmtBefVat, SUM(l.BaseAmtVat) AS BaseAmtVat, SUM(l.BaseAmtAftVat) AS BaseAmtAftVat
      FROM SM_tmpLine l GROUP BY l.TransID, l.MRowID, l.DocumentID, l.DocumentDate, l.ObjectID ORDER BY l.DocumentDate, l.DocumentID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp11Journal2', IsReturn);
END //

-- Chi tiết bán hàng: the notes' and returns' lines.
CREATE PROCEDURE SM_rpt12Details(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StaffID VARCHAR(250), IN DeliverID VARCHAR(250), IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsDebtObj BOOLEAN,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Journal(SessionID, Date1, Date2, CreatorID, ObjectID, StaffID, DeliverID, IvmAcctID, StoreID, ItemGrpID, ItemID, ColorID,
        SizeID, iData, iObject, IsDebtObj, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.* FROM SM_tmpLine l ORDER BY l.DocumentDate, l.DocumentID, l.RowID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp12Details2', IsReturn);
END //

-- Tổng hợp bán hàng: each item's quantity, amounts and cost.
CREATE PROCEDURE SM_rpt13Summary(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StaffID VARCHAR(250), IN DeliverID VARCHAR(250), IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsDebtObj BOOLEAN,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Journal(SessionID, Date1, Date2, CreatorID, ObjectID, StaffID, DeliverID, IvmAcctID, StoreID, ItemGrpID, ItemID, ColorID,
        SizeID, iData, iObject, IsDebtObj, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.ItemID, MAX(l.ItemName1) AS ItemName1, MAX(l.ItemGrpID) AS ItemGrpID, SUM(l.QtyUM1) AS QtyUM1, SUM(l.BaseAmt) AS BaseAmt,
           SUM(l.BaseAmtDis) AS BaseAmtDis, SUM(l.BaseAmtBefVat) AS BaseAmtBefVat, SUM(l.BaseAmtVat) AS BaseAmtVat,
           SUM(l.BaseAmtAftVat) AS BaseAmtAftVat, SUM(l.CostAmt) AS CostAmt
      FROM SM_tmpLine l GROUP BY l.ItemID ORDER BY l.ItemID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp13Summary2', IsReturn);
END //

-- Bảng kê hàng bán bị trả lại: the returns' lines, their quantities and amounts as returned.
CREATE PROCEDURE SM_rpt15Return(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StaffID VARCHAR(250), IN DeliverID VARCHAR(250), IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsDebtObj BOOLEAN,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Journal(SessionID, Date1, Date2, CreatorID, ObjectID, StaffID, DeliverID, IvmAcctID, StoreID, ItemGrpID, ItemID, ColorID,
        SizeID, iData, iObject, IsDebtObj, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.TransID, l.MRowID, l.DocumentID, l.DocumentDate, l.ObjectID, l.ObjectName1, l.Memo1, l.ItemID, l.ItemName1, l.UMID, l.StoreID,
           -l.QtyUM AS QtyUM, -l.QtyUM1 AS QtyUM1, l.UnitUM, -l.BaseAmt AS BaseAmt, -l.BaseAmtDis AS BaseAmtDis, -l.BaseAmtBefVat AS BaseAmtBefVat,
           -l.BaseAmtVat AS BaseAmtVat, -l.BaseAmtAftVat AS BaseAmtAftVat
      FROM SM_tmpLine l WHERE l.TransID = 'ST' ORDER BY l.DocumentDate, l.DocumentID, l.RowID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp15Return2', IsReturn);
END //

-- Bảng kê giá bán: each note line's price.
CREATE PROCEDURE SM_rpt21Price(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StaffID VARCHAR(250), IN DeliverID VARCHAR(250), IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsDebtObj BOOLEAN,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Journal(SessionID, Date1, Date2, CreatorID, ObjectID, StaffID, DeliverID, IvmAcctID, StoreID, ItemGrpID, ItemID, ColorID,
        SizeID, iData, iObject, IsDebtObj, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.TransID, l.MRowID, l.DocumentID, l.DocumentDate, l.ObjectID, l.ObjectName1, l.ItemID, l.ItemName1, l.UMID, l.QtyUM, l.UnitUM,
           l.BaseAmt FROM SM_tmpLine l WHERE l.TransID = 'SI' ORDER BY l.ItemID, l.DocumentDate, l.DocumentID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp21Price2', IsReturn);
END //

-- Tổng hợp giá bán: each item's and unit's lowest, highest and average price on the notes.
CREATE PROCEDURE SM_rpt22Price(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StaffID VARCHAR(250), IN DeliverID VARCHAR(250), IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsDebtObj BOOLEAN,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Journal(SessionID, Date1, Date2, CreatorID, ObjectID, StaffID, DeliverID, IvmAcctID, StoreID, ItemGrpID, ItemID, ColorID,
        SizeID, iData, iObject, IsDebtObj, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.ItemID, MAX(l.ItemName1) AS ItemName1, l.UMID, SUM(l.QtyUM) AS QtyUM, MIN(l.UnitUM) AS UnitMin, MAX(l.UnitUM) AS UnitMax,
           IF(SUM(l.QtyUM) = 0, 0, ROUND(SUM(l.BaseAmt) / SUM(l.QtyUM), 2)) AS UnitAvg, SUM(l.BaseAmt) AS BaseAmt
      FROM SM_tmpLine l WHERE l.TransID = 'SI' GROUP BY l.ItemID, l.UMID ORDER BY l.ItemID, l.UMID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp22Price2', IsReturn);
END //

-- Doanh số theo xe giao hàng: the lines by the truck the note's delivery names (GA_tblEntryDev).
CREATE PROCEDURE SM_rpt43Truck(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StaffID VARCHAR(250), IN DeliverID VARCHAR(250), IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsDebtObj BOOLEAN,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Journal(SessionID, Date1, Date2, CreatorID, ObjectID, StaffID, DeliverID, IvmAcctID, StoreID, ItemGrpID, ItemID, ColorID,
        SizeID, iData, iObject, IsDebtObj, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT IFNULL(v.DevTruckID, '') AS TruckID, l.TransID, l.MRowID, l.DocumentID, l.DocumentDate, l.ObjectID, l.ObjectName1, l.ItemID,
           l.ItemName1, l.UMID, l.QtyUM, l.QtyUM1, l.UnitUM, l.BaseAmtBefVat, l.BaseAmtAftVat
      FROM SM_tmpLine l LEFT JOIN GA_tblEntryDev v ON v.MRowID = l.MRowID AND v.SessionID = ''
     ORDER BY IFNULL(v.DevTruckID, ''), l.DocumentDate, l.DocumentID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp43Truck2', IsReturn);
END //

-- Hoa hồng bán hàng: the commissions the notes (and, minus, the returns) give their receivers (SM_tblDeliveryCom).
CREATE PROCEDURE SM_rpt46Roses(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StaffID VARCHAR(250), IN DeliverID VARCHAR(250), IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsDebtObj BOOLEAN,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Journal(SessionID, Date1, Date2, CreatorID, ObjectID, StaffID, DeliverID, IvmAcctID, StoreID, ItemGrpID, ItemID, ColorID,
        SizeID, iData, iObject, IsDebtObj, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT c.ReceiverID, IFNULL(o.ObjectName1, '') AS ReceiverName, d.TransID, d.MRowID, d.DocumentID, d.DocumentDate, d.ObjectID, d.ObjectName1,
           c.ItemID, d.ItemName1, d.k * c.QtyUM1 AS QtyUM1, c.PerCom, d.k * c.BaseAmt AS BaseAmt, d.k * c.ComAmt AS ComAmt
      FROM (SELECT DISTINCT l.TransID, l.MRowID, l.DocumentID, l.DocumentDate, l.ObjectID, l.ObjectName1, l.ItemID, l.ItemName1,
                   IF(l.TransID = 'ST', -1, 1) AS k FROM SM_tmpLine l) d
      JOIN SM_tblDeliveryCom c ON c.MRowID = d.MRowID AND c.ItemID = d.ItemID LEFT JOIN CL_tblObjectList o ON o.ObjectID = c.ReceiverID
     ORDER BY c.ReceiverID, d.DocumentDate, d.DocumentID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp46Roses2', IsReturn);
END //

-- So sánh doanh số bán hàng: each customer's and item's sales of Date1..Date2 beside those of the same days a year before (P).
CREATE PROCEDURE SM_rpt57Compare(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StaffID VARCHAR(250), IN DeliverID VARCHAR(250), IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsDebtObj BOOLEAN,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Journal(SessionID, Date1 - INTERVAL 1 YEAR, Date2, CreatorID, ObjectID, StaffID, DeliverID, IvmAcctID, StoreID, ItemGrpID, ItemID, ColorID,
        SizeID, iData, iObject, IsDebtObj, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.ObjectID, MAX(l.ObjectName1) AS ObjectName1, l.ItemID, MAX(l.ItemName1) AS ItemName1,
           SUM(IF(l.DocumentDate >= Date1, l.QtyUM1, 0)) AS QtyUM1, SUM(IF(l.DocumentDate >= Date1, 0, l.QtyUM1)) AS QtyUM1P,
           SUM(IF(l.DocumentDate >= Date1, l.BaseAmtBefVat, 0)) AS BaseAmtBefVat, SUM(IF(l.DocumentDate >= Date1, 0, l.BaseAmtBefVat)) AS BaseAmtBefVatP,
           SUM(IF(l.DocumentDate >= Date1, 1, -1) * l.BaseAmtBefVat) AS BaseAmtDiff
      FROM SM_tmpLine l WHERE l.DocumentDate >= Date1 OR l.DocumentDate <= Date2 - INTERVAL 1 YEAR
     GROUP BY l.ObjectID, l.ItemID ORDER BY l.ObjectID, l.ItemID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp57Compare2', IsReturn);
END //

-- Doanh số bán hàng: each customer's sales, discounts, VAT and cost.
CREATE PROCEDURE SM_rpt58Sales(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StaffID VARCHAR(250), IN DeliverID VARCHAR(250), IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsDebtObj BOOLEAN,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Journal(SessionID, Date1, Date2, CreatorID, ObjectID, StaffID, DeliverID, IvmAcctID, StoreID, ItemGrpID, ItemID, ColorID,
        SizeID, iData, iObject, IsDebtObj, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.ObjectID, MAX(l.ObjectName1) AS ObjectName1, SUM(l.QtyUM1) AS QtyUM1, SUM(l.BaseAmt) AS BaseAmt, SUM(l.BaseAmtDis) AS BaseAmtDis,
           SUM(l.BaseAmtBefVat) AS BaseAmtBefVat, SUM(l.BaseAmtVat) AS BaseAmtVat, SUM(l.BaseAmtAftVat) AS BaseAmtAftVat, SUM(l.CostAmt) AS CostAmt
      FROM SM_tmpLine l GROUP BY l.ObjectID ORDER BY l.ObjectID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp58Sales2', IsReturn);
END //

-- Bảng kê bán hàng nhà thuốc: the lines with the lot each was sold from.
CREATE PROCEDURE SM_rpt81Pharmacy(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN StaffID VARCHAR(250), IN DeliverID VARCHAR(250), IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250),
    IN ItemID VARCHAR(250), IN ColorID VARCHAR(250), IN SizeID VARCHAR(250), IN iData TINYINT, IN iObject TINYINT, IN IsDebtObj BOOLEAN,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN IsAdmin BOOLEAN, IN LoginID VARCHAR(50), IN MenuID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spReport_Journal(SessionID, Date1, Date2, CreatorID, ObjectID, StaffID, DeliverID, IvmAcctID, StoreID, ItemGrpID, ItemID, ColorID,
        SizeID, iData, iObject, IsDebtObj, IsBranch);
    DROP TEMPORARY TABLE IF EXISTS SM_tmpOut;
    CREATE TEMPORARY TABLE SM_tmpOut AS
    SELECT l.TransID, l.MRowID, l.DocumentID, l.DocumentDate, l.ObjectID, l.ObjectName1, l.ItemID, l.ItemName1, IFNULL(i.LotID, '') AS LotID,
           l.UMID, l.QtyUM, l.UnitUM, l.BaseAmtBefVat, l.BaseAmtVat, l.BaseAmtAftVat
      FROM SM_tmpLine l LEFT JOIN SM_tblDeliveryItem i ON i.RowID = l.RowID ORDER BY l.DocumentDate, l.DocumentID, l.RowID;
    CALL SM_spReport_Output(OutputName, 'SM_tmp81Pharmacy2', IsReturn);
END //

DELIMITER ;

-- The sales orders that SF_SalesOrder fetches from the order-exchange web API: their lines are staged first under the
-- fetch's SessionID (SM_spOrderTmp_Save), then each header is saved here into SM's order (keyed by the API's order_id)
-- and its staged lines replace the order's lines (iSave 2 = created there, 3 = changed there: both add or rewrite).

DELIMITER //

CREATE PROCEDURE SF_spOrder_Save(IN MRowID VARCHAR(20), IN OrderID VARCHAR(50), IN OrderDate DATETIME, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN DebtObjID VARCHAR(50), IN StaffID VARCHAR(50), IN PaymentID VARCHAR(50),
    IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN OrglID VARCHAR(10), IN OrglRate DECIMAL(18,4), IN DeliverID VARCHAR(50),
    IN DevAddrID VARCHAR(50), IN DevObjectPO VARCHAR(100), IN DevDateCount DATETIME, IN DevDateShip DATETIME,
    IN DevPortID VARCHAR(50), IN DevShipper VARCHAR(250), IN DevReceiver VARCHAR(250), IN DevDriver VARCHAR(250),
    IN DevAddr VARCHAR(500), IN DevTel VARCHAR(100), IN DevMobile VARCHAR(100), IN DevRemark VARCHAR(500),
    IN ContractNo VARCHAR(100), IN IsParent BOOLEAN, IN IsWO BOOLEAN, IN iSOType TINYINT UNSIGNED, IN iApp TINYINT UNSIGNED,
    IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM SM_tblOrder x WHERE x.MRowID = MRowID) THEN
        INSERT INTO SM_tblOrder (MRowID, CreatorID) VALUES (MRowID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE SM_tblOrder o
       SET o.OrderID = IFNULL(OrderID, ''), o.OrderDate = OrderDate, o.Memo1 = IFNULL(Memo1, ''), o.Memo2 = IFNULL(Memo2, ''),
           o.ObjectID = IFNULL(ObjectID, ''), o.DebtObjID = IFNULL(DebtObjID, ''), o.StaffID = IFNULL(StaffID, ''),
           o.PaymentID = IFNULL(PaymentID, ''), o.BranchID = IFNULL(BranchID, ''), o.TransID = IFNULL(TransID, 'SO'),
           o.OrglID = IFNULL(OrglID, 'VND'), o.OrglRate = IFNULL(OrglRate, 1), o.DeliverID = IFNULL(DeliverID, ''),
           o.DevAddrID = IFNULL(DevAddrID, ''), o.DevObjectPO = IFNULL(DevObjectPO, ''), o.DevDateCount = DevDateCount,
           o.DevDateShip = DevDateShip, o.DevPortID = IFNULL(DevPortID, ''), o.DevShipper = IFNULL(DevShipper, ''),
           o.DevReceiver = IFNULL(DevReceiver, ''), o.DevDriver = IFNULL(DevDriver, ''), o.DevAddr = IFNULL(DevAddr, ''),
           o.DevTel = IFNULL(DevTel, ''), o.DevMobile = IFNULL(DevMobile, ''), o.DevRemark = IFNULL(DevRemark, ''),
           o.ContractNo = IFNULL(ContractNo, ''), o.IsParent = IFNULL(IsParent, 0), o.IsWO = IFNULL(IsWO, 0),
           o.iSOType = IFNULL(iSOType, 0), o.iApp = IFNULL(iApp, 3)
     WHERE o.MRowID = MRowID;
    DELETE d FROM SM_tblOrderItem d WHERE d.MRowID = MRowID;
    INSERT INTO SM_tblOrderItem (RowID, MRowID, SOMRowID, SQMRowID, SODRowID, SQDRowID, DevDate, LtdDate, StoreID, ItemID, ColorID,
        SizeID, AbcID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, UnitUM, OrglAmt, BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis,
        OrglAmtBefVat, BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat, Margin1, Margin2, Remark1, Remark2, SignalID, IsReserve, Label, iRow)
    SELECT t.RowID, t.MRowID, t.SOMRowID, t.SQMRowID, t.SODRowID, t.SQDRowID, t.DevDate, t.LtdDate, t.StoreID, t.ItemID, t.ColorID,
        t.SizeID, t.AbcID, t.UMID, t.QtyUM, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.UnitUM, t.OrglAmt, t.BaseAmt, t.PercentDis, t.OrglAmtDis,
        t.BaseAmtDis, t.OrglAmtBefVat, t.BaseAmtBefVat, t.VatID, t.OrglAmtVat, t.BaseAmtVat, t.Margin1, t.Margin2, t.Remark1,
        t.Remark2, t.SignalID, t.IsReserve, t.Label, t.iRow
      FROM SM_tblOrderTmp t
     WHERE t.SessionID = SessionID AND t.MRowID = MRowID;
    DELETE t FROM SM_tblOrderTmp t WHERE t.SessionID = SessionID AND t.MRowID = MRowID;
END //

DELIMITER ;

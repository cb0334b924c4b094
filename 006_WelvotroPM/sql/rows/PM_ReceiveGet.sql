-- Layouts of the lines that a receipt takes from its orders (PO2PI, PM_frmReceiveGPO) and a return from its receipts (PI2PT,
-- PM_frmReturnGPI), an order from its requests (PR2PO), parent orders (PO2PO) and sales orders (SO2PO), a request from sales orders
-- (SO2PR), an order from price comparisons (PC2PO), a receipt and a return from stock requirements (IR2PI, IS2PT): the pickers'
-- procedures (PM_spReceiveItem_GPO, _GPI, _GIR, _GIS, PM_spOrderItem_GPR, _GPO, _GSO, _GPC, PM_spRequestItem_GSO) with balances.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('PO2PI', N'Đơn đặt hàng: dòng lấy vào phiếu nhập', 1, 0, 1, 0, 1), ('PI2PT', N'Phiếu nhập mua: dòng lấy vào phiếu trả', 1, 0, 1, 0, 1),
('PR2PO', N'Yêu cầu mua hàng: dòng lấy vào đơn đặt hàng', 1, 0, 1, 0, 1), ('PO2PO', N'Đơn đặt hàng tổng: dòng lấy vào đơn đặt hàng', 1, 0, 1, 0, 1),
('SO2PO', N'Đơn hàng bán: dòng lấy vào đơn đặt hàng', 1, 0, 1, 0, 1), ('SO2PR', N'Đơn hàng bán: dòng lấy vào yêu cầu mua hàng', 1, 0, 1, 0, 1),
('IR2PI', N'Yêu cầu nhập kho: dòng lấy vào phiếu nhập', 1, 0, 1, 0, 1), ('IS2PT', N'Yêu cầu xuất kho: dòng lấy vào phiếu trả', 1, 0, 1, 0, 1),
('PC2PO', N'So sánh giá: dòng lấy vào đơn đặt hàng', 1, 0, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible)
SELECT g.GridID, IF(x.ColName = 'DocID', g.DocID, IF(x.ColName = 'DocDate', g.DocDate, IF(x.ColName = 'QtyDone', g.QtyDone, x.ColName))),
       IF(x.ColName = 'DocID', g.DocID, IF(x.ColName = 'DocDate', g.DocDate, IF(x.ColName = 'QtyDone', g.QtyDone, x.ColName))),
       IF(x.ColName = 'QtyDone', g.DoneCaption, x.Caption), x.ColWidth, x.ColType, 0, x.ColFormat, x.ColIndex, x.IsSum, 0, 1
  FROM (SELECT 'PO2PI' AS GridID, 'POID' AS DocID, 'OrderDate' AS DocDate, 'QtyRec' AS QtyDone, N'Đã nhận' AS DoneCaption
        UNION ALL SELECT 'PI2PT', 'PIID', 'PIDate', 'QtyRet', N'Đã trả' UNION ALL SELECT 'PR2PO', 'PRID', 'RequestDate', 'QtyOrd', N'Đã đặt'
        UNION ALL SELECT 'PO2PO', 'POID', 'OrderDate', 'QtyOrd', N'Đã đặt' UNION ALL SELECT 'SO2PO', 'SOID', 'OrderDate', 'QtyOrd', N'Đã đặt'
        UNION ALL SELECT 'SO2PR', 'SOID', 'OrderDate', 'QtyOrd', N'Đã yêu cầu' UNION ALL SELECT 'IR2PI', 'IRID', 'IRDate', 'QtyRec', N'Đã nhận'
        UNION ALL SELECT 'IS2PT', 'ISID', 'IRDate', 'QtyRec', N'Đã trả' UNION ALL SELECT 'PC2PO', 'PCID', 'EntryDate', 'QtyOrd', N'Đã đặt') g,
       (SELECT 'DocID' AS ColName, N'Số chứng từ' AS Caption, 100 AS ColWidth, 4 AS ColType, '' AS ColFormat, 0 AS ColIndex, 0 AS IsSum
        UNION ALL SELECT 'DocDate', N'Ngày', 80, 3, '', 1, 0 UNION ALL SELECT 'ItemID', N'Mặt hàng', 110, 4, '', 2, 0
        UNION ALL SELECT 'ItemName1', N'Tên mặt hàng', 200, 4, '', 3, 0 UNION ALL SELECT 'UMID', N'Đvt', 60, 4, '', 4, 0
        UNION ALL SELECT 'QtyUM', N'Số lượng', 90, 2, 'Q', 5, 1 UNION ALL SELECT 'QtyDone', '', 90, 2, 'Q', 6, 1
        UNION ALL SELECT 'QtyBal', N'Còn lại', 90, 2, 'Q', 7, 1 UNION ALL SELECT 'CostUM', N'Đơn giá', 100, 2, 'U', 8, 0
        UNION ALL SELECT 'BaseAmt', N'Thành tiền', 110, 2, 'B', 9, 1 UNION ALL SELECT 'VatID', N'Thuế GTGT', 60, 4, '', 10, 0
        UNION ALL SELECT 'StoreID', N'Kho', 70, 4, '', 11, 0 UNION ALL SELECT 'Remark1', N'Ghi chú', 150, 4, '', 12, 0) x
 WHERE g.GridID NOT IN ('PR2PO', 'SO2PO', 'SO2PR', 'IR2PI', 'IS2PT', 'PC2PO') OR x.ColName NOT IN ('QtyUM', 'CostUM', 'BaseAmt', 'VatID');
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('PR2PO', 'QtyUM1', 'QtyUM1', N'Số lượng', 90, 2, 0, 'Q', 5, 1, 0, 1), ('PR2PO', 'CostUM1', 'CostUM1', N'Đơn giá', 100, 2, 0, 'U', 8, 0, 0, 1),
('SO2PO', 'QtyUM1', 'QtyUM1', N'Số lượng', 90, 2, 0, 'Q', 5, 1, 0, 1), ('SO2PR', 'QtyUM1', 'QtyUM1', N'Số lượng', 90, 2, 0, 'Q', 5, 1, 0, 1),
('IR2PI', 'QtyUM1', 'QtyUM1', N'Số lượng', 90, 2, 0, 'Q', 5, 1, 0, 1), ('IS2PT', 'QtyUM1', 'QtyUM1', N'Số lượng', 90, 2, 0, 'Q', 5, 1, 0, 1),
('PC2PO', 'QtyUM1', 'QtyUM1', N'Số lượng', 90, 2, 0, 'Q', 5, 1, 0, 1), ('PC2PO', 'VendorID', 'VendorID', N'Nhà cung cấp', 80, 4, 0, '', 13, 0, 0, 1),
('PC2PO', 'CostUM', 'CostUM', N'Đơn giá', 100, 2, 0, 'U', 8, 0, 0, 1);

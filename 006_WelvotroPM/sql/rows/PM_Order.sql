-- The purchase order's (PO, PM_frmOrder) document map (numbering, entry panel, re-object, debt posting) and grid layouts: the list
-- PO (PM_spOrder_Find), the lines POI and their taxes and dates POX (both bound to PM_spOrderItem_Load), the lines over the limits
-- POLMT (PM_spOrderItem_Limit); combos (ColEditor 6) and lookups (10) where the screen loads a CL list; its find bar PO (iColor:
-- the dashboard tile's click). Its progress (AP_spEntryBar_Get) is PM_fnOrderProgr.
INSERT INTO AP_tblEntryMap (TransID, TblName, IDName, DateName, ProgrFn) VALUES ('PO', 'PM_tblOrder', 'OrderID', 'OrderDate', 'PM_fnOrderProgr');
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('PO', N'Đơn đặt hàng mua', 1, 0, 1, 0, 1), ('POI', N'Đơn đặt hàng mua: mặt hàng', 0, 0, 0, 0, 1),
('POX', N'Đơn đặt hàng mua: thuế, ngày giao', 0, 0, 0, 0, 1), ('POLMT', N'Đơn đặt hàng mua: ngoài giới hạn', 1, 0, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('PO', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('PO', 'OrderID', 'OrderID', N'Số đơn hàng', 100, 4, 0, '', 1, 0, 0, 1),
('PO', 'OrderDate', 'OrderDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1), ('PO', 'ObjectID', 'ObjectID', N'Nhà cung cấp', 80, 4, 0, '', 3, 0, 0, 1),
('PO', 'ObjectName1', 'ObjectName1', N'Tên nhà cung cấp', 200, 4, 0, '', 4, 0, 0, 1), ('PO', 'Memo1', 'Memo1', N'Diễn giải', 200, 4, 0, '', 5, 0, 0, 1),
('PO', 'OrglID', 'OrglID', N'Loại tiền', 50, 4, 0, '', 6, 0, 0, 1), ('PO', 'OrglAmt', 'OrglAmt', N'Nguyên tệ', 110, 2, 0, 'O', 7, 1, 0, 1),
('PO', 'BaseAmt', 'BaseAmt', N'Số tiền', 110, 2, 0, 'B', 8, 1, 0, 1), ('PO', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 9, 0, 0, 1),
('PO', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 10, 0, 0, 1),
('POI', 'ItemID', 'ItemID', N'Mặt hàng', 150, 4, 10, '', 0, 0, 1, 1), ('POI', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 1, 0, 0, 1),
('POI', 'ColorID', 'ColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 0), ('POI', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 0),
('POI', 'AbcID', 'AbcID', N'Phân loại', 60, 4, 10, '', 4, 0, 1, 0), ('POI', 'StoreID', 'StoreID', N'Kho', 70, 4, 6, '', 5, 0, 1, 1),
('POI', 'UMID', 'UMID', N'Đvt', 60, 4, 6, '', 6, 0, 1, 1), ('POI', 'QtyUM', 'QtyUM', N'Số lượng', 90, 2, 2, 'Q', 7, 1, 1, 1),
('POI', 'QtyUM1', 'QtyUM1', N'SL Đvt 1', 90, 2, 2, 'Q', 8, 1, 1, 0), ('POI', 'QtyUM2', 'QtyUM2', N'SL Đvt 2', 90, 2, 2, 'Q', 9, 1, 1, 0),
('POI', 'QtyUM3', 'QtyUM3', N'SL Đvt 3', 90, 2, 2, 'Q', 10, 1, 1, 0), ('POI', 'CostUM', 'CostUM', N'Đơn giá', 100, 2, 2, 'U', 11, 0, 1, 1),
('POI', 'OrglAmt', 'OrglAmt', N'Nguyên tệ', 110, 2, 2, 'O', 12, 1, 1, 1), ('POI', 'BaseAmt', 'BaseAmt', N'Thành tiền', 110, 2, 2, 'B', 13, 1, 1, 1),
('POI', 'OrglAmtBefVat', 'OrglAmtBefVat', N'Nguyên tệ trước thuế', 110, 2, 0, 'O', 14, 1, 0, 0),
('POI', 'BaseAmtBefVat', 'BaseAmtBefVat', N'Tiền trước thuế', 110, 2, 0, 'B', 15, 1, 0, 1), ('POI', 'VatID', 'VatID', N'Thuế GTGT', 60, 4, 6, '', 16, 0, 1, 1),
('POI', 'OrglAmtVat', 'OrglAmtVat', N'Nguyên tệ thuế', 100, 2, 2, 'O', 17, 1, 1, 0), ('POI', 'BaseAmtVat', 'BaseAmtVat', N'Tiền thuế', 100, 2, 2, 'B', 18, 1, 1, 1),
('POI', 'OrglAmtAftVat', 'OrglAmtAftVat', N'Nguyên tệ sau thuế', 110, 2, 0, 'O', 19, 1, 0, 0),
('POI', 'BaseAmtAftVat', 'BaseAmtAftVat', N'Tổng tiền', 110, 2, 0, 'B', 20, 1, 0, 1), ('POI', 'SOID', 'SOID', N'Đơn hàng bán', 100, 4, 7, '', 21, 0, 0, 1),
('POI', 'Remark1', 'Remark1', N'Ghi chú', 150, 4, 0, '', 22, 0, 1, 1),
('POX', 'ItemID', 'ItemID', N'Mặt hàng', 150, 4, 0, '', 0, 0, 0, 1), ('POX', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 1, 0, 0, 1),
('POX', 'PercentDis', 'PercentDis', N'% CK', 60, 2, 2, 'N2', 2, 0, 1, 1), ('POX', 'OrglAmtDis', 'OrglAmtDis', N'Nguyên tệ CK', 100, 2, 2, 'O', 3, 1, 1, 0),
('POX', 'BaseAmtDis', 'BaseAmtDis', N'Tiền CK', 100, 2, 2, 'B', 4, 1, 1, 1), ('POX', 'OrglAmtTax', 'OrglAmtTax', N'Nguyên tệ thuế NK', 100, 2, 2, 'O', 5, 1, 1, 0),
('POX', 'BaseAmtTax', 'BaseAmtTax', N'Thuế NK', 100, 2, 2, 'B', 6, 1, 1, 1), ('POX', 'OrglAmtEcs', 'OrglAmtEcs', N'Nguyên tệ thuế TTĐB', 100, 2, 2, 'O', 7, 1, 1, 0),
('POX', 'BaseAmtEcs', 'BaseAmtEcs', N'Thuế TTĐB', 100, 2, 2, 'B', 8, 1, 1, 1), ('POX', 'DevDate', 'DevDate', N'Ngày giao', 80, 3, 3, '', 9, 0, 1, 1),
('POX', 'ProjID', 'ProjID', N'Công trình', 70, 4, 10, '', 10, 0, 1, 1), ('POX', 'SignalID', 'SignalID', N'Tín hiệu', 60, 4, 6, '', 11, 0, 1, 1),
('POX', 'Remark2', 'Remark2', N'Ghi chú 2', 150, 4, 0, '', 12, 0, 1, 1),
('POLMT', 'ItemID', 'ItemID', N'Mặt hàng', 100, 4, 0, '', 0, 0, 0, 1), ('POLMT', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 1, 0, 0, 1),
('POLMT', 'UMID', 'UMID', N'Đvt', 60, 4, 0, '', 2, 0, 0, 1), ('POLMT', 'QtyUM', 'QtyUM', N'Số lượng', 90, 2, 0, 'Q', 3, 0, 0, 1);
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('PO', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('PO', 'OrderID', 'OrderID', 4, N'Số đơn hàng', 'Number', 'Like', 2),
('PO', 'ObjectID', 'ObjectID', 4, N'Nhà cung cấp', 'Vendor', 'Like', 3), ('PO', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 4),
('PO', 'iColor', 'iColor', 1, N'Màu trạng thái', 'Color', '=', 5);
-- The tools of the order's and the request's lines (POT, PRT: PM_frmOrderTools, PM_frmRequestTools on PM_spOrderTools_Load,
-- PM_spRequestTools_Load), the tool a lookup of the items.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('POT', N'Đơn đặt hàng mua: công cụ', 0, 0, 0, 0, 0), ('PRT', N'Yêu cầu mua hàng: công cụ', 0, 0, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible)
SELECT g.GridID, x.ColName, x.ColName, x.Caption, x.ColWidth, x.ColType, x.ColEditor, x.ColFormat, x.ColIndex, 0, x.ColName = 'ToolsID', 1
  FROM (SELECT 'POT' AS GridID UNION ALL SELECT 'PRT') g,
       (SELECT 'ItemID' AS ColName, N'Mặt hàng' AS Caption, 110 AS ColWidth, 4 AS ColType, 0 AS ColEditor, '' AS ColFormat, 0 AS ColIndex
        UNION ALL SELECT 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 1 UNION ALL SELECT 'UMID', N'Đvt', 60, 4, 0, '', 2
        UNION ALL SELECT 'QtyUM', N'Số lượng', 90, 2, 0, 'Q', 3 UNION ALL SELECT 'UMID1', N'Đvt chuẩn', 60, 4, 0, '', 4
        UNION ALL SELECT 'QtyUM1', N'Số lượng chuẩn', 90, 2, 0, 'Q', 5 UNION ALL SELECT 'ToolsID', N'Công cụ', 120, 4, 10, '', 6) x
 WHERE g.GridID = 'POT' OR x.ColName NOT IN ('UMID', 'QtyUM');

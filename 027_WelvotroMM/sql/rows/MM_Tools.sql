-- The grid of the synchronized stock check (MEQ).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('MEQ', N'Kiểm tra tồn kho đồng bộ', 1, 1, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsAllowEdit, IsVisible) VALUES
('MEQ', 'MItemID', 'MItemID', N'Nguyên liệu', 100, 4, 0, '', 0, 0, 0, 0, 1), ('MEQ', 'ItemName1', 'ItemName1', N'Tên nguyên liệu', 200, 4, 0, '', 1, 0, 0, 0, 1),
('MEQ', 'MColorID', 'MColorID', N'Màu', 60, 4, 0, '', 2, 0, 0, 0, 1), ('MEQ', 'MSizeID', 'MSizeID', N'Cỡ', 60, 4, 0, '', 3, 0, 0, 0, 1),
('MEQ', 'UMID1', 'UMID1', N'ĐVT', 50, 4, 0, '', 4, 0, 0, 0, 1), ('MEQ', 'QtyNorm', 'QtyNorm', N'Định mức', 90, 2, 0, 'N4', 5, 0, 0, 0, 1),
('MEQ', 'QtyUM1RQ', 'QtyUM1RQ', N'Cần dùng', 90, 2, 0, 'N2', 6, 0, 1, 0, 1), ('MEQ', 'QtyUM1ST', 'QtyUM1ST', N'Tồn kho', 90, 2, 0, 'N2', 7, 0, 1, 0, 1),
('MEQ', 'QtyUM1LK', 'QtyUM1LK', N'Thiếu', 90, 2, 0, 'N2', 8, 0, 1, 0, 1), ('MEQ', 'QtyFItem', 'QtyFItem', N'Đủ làm (SP)', 90, 2, 0, 'N0', 9, 0, 0, 0, 1);
-- The data check (MM91): vouchers dated before their order.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('MM91', N'Kiểm tra dữ liệu', 1, 1, 1, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsAllowEdit, IsVisible) VALUES
('MM91', 'OrderID', 'OrderID', N'Lệnh SX/GC', 100, 4, 0, '', 0, 0, 0, 0, 1), ('MM91', 'OrderDate', 'OrderDate', N'Ngày lệnh', 80, 3, 0, '', 1, 0, 0, 0, 1),
('MM91', 'TransGA', 'TransGA', N'Loại CT', 50, 4, 0, '', 2, 0, 0, 0, 1), ('MM91', 'DocumentID', 'DocumentID', N'Số CT', 100, 4, 0, '', 3, 0, 0, 0, 1),
('MM91', 'DocumentDate', 'DocumentDate', N'Ngày CT', 80, 3, 0, '', 4, 0, 0, 0, 1), ('MM91', 'DayDiff', 'DayDiff', N'Lệch (ngày)', 70, 2, 0, 'N0', 5, 0, 0, 0, 1);
-- Following the orders' production (MM80, MOTR): the product lines with their fifteen steps and remark.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('MM80', N'Giám sát tiến độ sản xuất', 0, 1, 1, 0, 1), ('MOTR', N'Giám sát tiến độ sản xuất', 0, 1, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsAllowEdit, IsVisible) VALUES
('MM80', 'OrderID', 'OrderID', N'Lệnh SX/GC', 100, 4, 0, '', 0, 0, 0, 0, 1), ('MM80', 'OrderDate', 'OrderDate', N'Ngày lệnh', 80, 3, 0, '', 1, 0, 0, 0, 1),
('MM80', 'ObjectName1', 'ObjectName1', N'Bộ phận/Đơn vị', 160, 4, 0, '', 2, 0, 0, 0, 1), ('MM80', 'FItemID', 'FItemID', N'Sản phẩm', 100, 4, 0, '', 3, 0, 0, 0, 1),
('MM80', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 4, 0, 0, 0, 1), ('MM80', 'FColorID', 'FColorID', N'Màu', 60, 4, 0, '', 5, 0, 0, 0, 1),
('MM80', 'FSizeID', 'FSizeID', N'Cỡ', 60, 4, 0, '', 6, 0, 0, 0, 1), ('MM80', 'UMID1', 'UMID1', N'ĐVT', 50, 4, 0, '', 7, 0, 0, 0, 1),
('MM80', 'QtyUM1', 'QtyUM1', N'SL lệnh', 90, 2, 0, 'N2', 8, 0, 1, 0, 1), ('MM80', 'QtyMF', 'QtyMF', N'SL đã nhập', 90, 2, 0, 'N2', 9, 0, 1, 0, 1),
('MM80', 'Track01', 'Track01', N'B1', 45, 1, 5, '', 10, 0, 0, 1, 1), ('MM80', 'Track02', 'Track02', N'B2', 45, 1, 5, '', 11, 0, 0, 1, 1),
('MM80', 'Track03', 'Track03', N'B3', 45, 1, 5, '', 12, 0, 0, 1, 1), ('MM80', 'Track04', 'Track04', N'B4', 45, 1, 5, '', 13, 0, 0, 1, 1),
('MM80', 'Track05', 'Track05', N'B5', 45, 1, 5, '', 14, 0, 0, 1, 1), ('MM80', 'Track06', 'Track06', N'B6', 45, 1, 5, '', 15, 0, 0, 1, 1),
('MM80', 'Track07', 'Track07', N'B7', 45, 1, 5, '', 16, 0, 0, 1, 1), ('MM80', 'Track08', 'Track08', N'B8', 45, 1, 5, '', 17, 0, 0, 1, 1),
('MM80', 'Track09', 'Track09', N'B9', 45, 1, 5, '', 18, 0, 0, 1, 1), ('MM80', 'Track10', 'Track10', N'B10', 45, 1, 5, '', 19, 0, 0, 1, 1),
('MM80', 'Track11', 'Track11', N'B11', 45, 1, 5, '', 20, 0, 0, 1, 1), ('MM80', 'Track12', 'Track12', N'B12', 45, 1, 5, '', 21, 0, 0, 1, 1),
('MM80', 'Track13', 'Track13', N'B13', 45, 1, 5, '', 22, 0, 0, 1, 1), ('MM80', 'Track14', 'Track14', N'B14', 45, 1, 5, '', 23, 0, 0, 1, 1),
('MM80', 'Track15', 'Track15', N'B15', 45, 1, 5, '', 24, 0, 0, 1, 1), ('MM80', 'Remark', 'Remark', N'Ghi chú', 200, 4, 0, '', 25, 0, 0, 1, 1),
('MOTR', 'OrderID', 'OrderID', N'Lệnh SX/GC', 100, 4, 0, '', 0, 0, 0, 0, 1), ('MOTR', 'OrderDate', 'OrderDate', N'Ngày lệnh', 80, 3, 0, '', 1, 0, 0, 0, 1),
('MOTR', 'ObjectName1', 'ObjectName1', N'Bộ phận/Đơn vị', 160, 4, 0, '', 2, 0, 0, 0, 1), ('MOTR', 'FItemID', 'FItemID', N'Sản phẩm', 100, 4, 0, '', 3, 0, 0, 0, 1),
('MOTR', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 4, 0, 0, 0, 1), ('MOTR', 'FColorID', 'FColorID', N'Màu', 60, 4, 0, '', 5, 0, 0, 0, 1),
('MOTR', 'FSizeID', 'FSizeID', N'Cỡ', 60, 4, 0, '', 6, 0, 0, 0, 1), ('MOTR', 'UMID1', 'UMID1', N'ĐVT', 50, 4, 0, '', 7, 0, 0, 0, 1),
('MOTR', 'QtyUM1', 'QtyUM1', N'SL lệnh', 90, 2, 0, 'N2', 8, 0, 1, 0, 1), ('MOTR', 'QtyMF', 'QtyMF', N'SL đã nhập', 90, 2, 0, 'N2', 9, 0, 1, 0, 1),
('MOTR', 'Track01', 'Track01', N'B1', 45, 1, 5, '', 10, 0, 0, 1, 1), ('MOTR', 'Track02', 'Track02', N'B2', 45, 1, 5, '', 11, 0, 0, 1, 1),
('MOTR', 'Track03', 'Track03', N'B3', 45, 1, 5, '', 12, 0, 0, 1, 1), ('MOTR', 'Track04', 'Track04', N'B4', 45, 1, 5, '', 13, 0, 0, 1, 1),
('MOTR', 'Track05', 'Track05', N'B5', 45, 1, 5, '', 14, 0, 0, 1, 1), ('MOTR', 'Track06', 'Track06', N'B6', 45, 1, 5, '', 15, 0, 0, 1, 1),
('MOTR', 'Track07', 'Track07', N'B7', 45, 1, 5, '', 16, 0, 0, 1, 1), ('MOTR', 'Track08', 'Track08', N'B8', 45, 1, 5, '', 17, 0, 0, 1, 1),
('MOTR', 'Track09', 'Track09', N'B9', 45, 1, 5, '', 18, 0, 0, 1, 1), ('MOTR', 'Track10', 'Track10', N'B10', 45, 1, 5, '', 19, 0, 0, 1, 1),
('MOTR', 'Track11', 'Track11', N'B11', 45, 1, 5, '', 20, 0, 0, 1, 1), ('MOTR', 'Track12', 'Track12', N'B12', 45, 1, 5, '', 21, 0, 0, 1, 1),
('MOTR', 'Track13', 'Track13', N'B13', 45, 1, 5, '', 22, 0, 0, 1, 1), ('MOTR', 'Track14', 'Track14', N'B14', 45, 1, 5, '', 23, 0, 0, 1, 1),
('MOTR', 'Track15', 'Track15', N'B15', 45, 1, 5, '', 24, 0, 0, 1, 1), ('MOTR', 'Remark', 'Remark', N'Ghi chú', 200, 4, 0, '', 25, 0, 0, 1, 1);
-- The order lines a product receipt takes (MM_frmProductGMO: MO2MF production, OO2MF outsourcing orders, IR2MF receive requisitions).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('MO2MF', N'Lệnh sản xuất: sản phẩm còn phải nhập', 1, 1, 1, 0, 1), ('OO2MF', N'Đơn gia công: sản phẩm còn phải nhập', 1, 1, 1, 0, 1),
('IR2MF', N'Yêu cầu nhập kho: sản phẩm còn phải nhập', 1, 1, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsAllowEdit, IsVisible) VALUES
('MO2MF', 'MOID', 'MOID', N'Lệnh SX/GC', 100, 4, 0, '', 0, 0, 0, 0, 1), ('MO2MF', 'OrderDate', 'OrderDate', N'Ngày lệnh', 80, 3, 0, '', 1, 0, 0, 0, 1),
('MO2MF', 'FItemID', 'FItemID', N'Sản phẩm', 100, 4, 0, '', 2, 0, 0, 0, 1), ('MO2MF', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 3, 0, 0, 0, 1),
('MO2MF', 'FColorID', 'FColorID', N'Màu', 60, 4, 0, '', 4, 0, 0, 0, 1), ('MO2MF', 'FSizeID', 'FSizeID', N'Cỡ', 60, 4, 0, '', 5, 0, 0, 0, 1),
('MO2MF', 'UMID1', 'UMID1', N'ĐVT', 50, 4, 0, '', 6, 0, 0, 0, 1), ('MO2MF', 'QtyUM1MO', 'QtyUM1MO', N'SL lệnh', 90, 2, 0, 'N2', 7, 0, 1, 0, 1),
('MO2MF', 'QtyUM1MF', 'QtyUM1MF', N'SL đã nhập', 90, 2, 0, 'N2', 8, 0, 1, 0, 1), ('MO2MF', 'QtyUM1', 'QtyUM1', N'SL còn lại', 90, 2, 0, 'N2', 9, 0, 1, 0, 1),
('OO2MF', 'MOID', 'MOID', N'Lệnh SX/GC', 100, 4, 0, '', 0, 0, 0, 0, 1), ('OO2MF', 'OrderDate', 'OrderDate', N'Ngày lệnh', 80, 3, 0, '', 1, 0, 0, 0, 1),
('OO2MF', 'FItemID', 'FItemID', N'Sản phẩm', 100, 4, 0, '', 2, 0, 0, 0, 1), ('OO2MF', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 3, 0, 0, 0, 1),
('OO2MF', 'FColorID', 'FColorID', N'Màu', 60, 4, 0, '', 4, 0, 0, 0, 1), ('OO2MF', 'FSizeID', 'FSizeID', N'Cỡ', 60, 4, 0, '', 5, 0, 0, 0, 1),
('OO2MF', 'UMID1', 'UMID1', N'ĐVT', 50, 4, 0, '', 6, 0, 0, 0, 1), ('OO2MF', 'QtyUM1MO', 'QtyUM1MO', N'SL lệnh', 90, 2, 0, 'N2', 7, 0, 1, 0, 1),
('OO2MF', 'QtyUM1MF', 'QtyUM1MF', N'SL đã nhập', 90, 2, 0, 'N2', 8, 0, 1, 0, 1), ('OO2MF', 'QtyUM1', 'QtyUM1', N'SL còn lại', 90, 2, 0, 'N2', 9, 0, 1, 0, 1),
('IR2MF', 'RSID', 'RSID', N'Yêu cầu', 100, 4, 0, '', 0, 0, 0, 0, 1), ('IR2MF', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 1, 0, 0, 0, 1),
('IR2MF', 'MOID', 'MOID', N'Lệnh SX/GC', 100, 4, 0, '', 2, 0, 0, 0, 1), ('IR2MF', 'ItemID', 'ItemID', N'Sản phẩm', 100, 4, 0, '', 3, 0, 0, 0, 1),
('IR2MF', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 4, 0, 0, 0, 1), ('IR2MF', 'ColorID', 'ColorID', N'Màu', 60, 4, 0, '', 5, 0, 0, 0, 1),
('IR2MF', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 0, '', 6, 0, 0, 0, 1), ('IR2MF', 'UMID1', 'UMID1', N'ĐVT', 50, 4, 0, '', 7, 0, 0, 0, 1),
('IR2MF', 'QtyUM1RS', 'QtyUM1RS', N'SL yêu cầu', 90, 2, 0, 'N2', 8, 0, 1, 0, 1), ('IR2MF', 'QtyUM1DN', 'QtyUM1DN', N'SL đã nhập', 90, 2, 0, 'N2', 9, 0, 1, 0, 1),
('IR2MF', 'QtyUM1', 'QtyUM1', N'SL còn lại', 90, 2, 0, 'N2', 10, 0, 1, 0, 1);
-- The order lines an issue to or a return from orders takes (MM_frmMaterialGMO: MO2ME).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('MO2ME', N'Lệnh SX/GC: nguyên liệu còn phải xuất', 1, 1, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsAllowEdit, IsVisible) VALUES
('MO2ME', 'MOID', 'MOID', N'Lệnh SX/GC', 100, 4, 0, '', 0, 0, 0, 0, 1), ('MO2ME', 'ItemID', 'ItemID', N'Nguyên liệu', 100, 4, 0, '', 1, 0, 0, 0, 1),
('MO2ME', 'ItemName1', 'ItemName1', N'Tên nguyên liệu', 200, 4, 0, '', 2, 0, 0, 0, 1), ('MO2ME', 'ColorID', 'ColorID', N'Màu', 60, 4, 0, '', 3, 0, 0, 0, 1),
('MO2ME', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 0, '', 4, 0, 0, 0, 1), ('MO2ME', 'UMID1', 'UMID1', N'ĐVT', 50, 4, 0, '', 5, 0, 0, 0, 1),
('MO2ME', 'QtyUM1MO', 'QtyUM1MO', N'SL lệnh', 90, 2, 0, 'N2', 6, 0, 1, 0, 1), ('MO2ME', 'QtyUM1ME', 'QtyUM1ME', N'SL đã xuất', 90, 2, 0, 'N2', 7, 0, 1, 0, 1),
('MO2ME', 'QtyUM1', 'QtyUM1', N'SL còn lại', 90, 2, 0, 'N2', 8, 0, 1, 0, 1);
-- The plan lines (MP2MO) and sales order lines (SO2MO) an order takes.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('MP2MO', N'Kế hoạch: sản phẩm còn phải lập lệnh', 1, 1, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsAllowEdit, IsVisible) VALUES
('MP2MO', 'MPID', 'MPID', N'Kế hoạch', 100, 4, 0, '', 0, 0, 0, 0, 1), ('MP2MO', 'FItemID', 'FItemID', N'Sản phẩm', 100, 4, 0, '', 1, 0, 0, 0, 1),
('MP2MO', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 2, 0, 0, 0, 1), ('MP2MO', 'FColorID', 'FColorID', N'Màu', 60, 4, 0, '', 3, 0, 0, 0, 1),
('MP2MO', 'FSizeID', 'FSizeID', N'Cỡ', 60, 4, 0, '', 4, 0, 0, 0, 1), ('MP2MO', 'VerID', 'VerID', N'Phiên bản', 60, 4, 0, '', 5, 0, 0, 0, 1),
('MP2MO', 'UMID1', 'UMID1', N'ĐVT', 50, 4, 0, '', 6, 0, 0, 0, 1), ('MP2MO', 'QtyUM1MP', 'QtyUM1MP', N'SL kế hoạch', 90, 2, 0, 'N2', 7, 0, 1, 0, 1),
('MP2MO', 'QtyUM1MO', 'QtyUM1MO', N'SL đã lập lệnh', 90, 2, 0, 'N2', 8, 0, 1, 0, 1), ('MP2MO', 'QtyUM1', 'QtyUM1', N'SL còn lại', 90, 2, 0, 'N2', 9, 0, 1, 0, 1),
('MP2MO', 'DevDate', 'DevDate', N'Ngày giao', 80, 3, 0, '', 10, 0, 0, 0, 1),
('MP2MO', 'QtyUM1RM', 'QtyUM1RM', N'SL còn lại', 90, 2, 0, 'N2', 11, 0, 1, 0, 1), ('MP2MO', 'QtyUM1MP1', 'QtyUM1MP1', N'SL kế hoạch SX', 90, 2, 0, 'N2', 12, 0, 1, 0, 1),
('MP2MO', 'QtyUM1MO1', 'QtyUM1MO1', N'SL đã lập SX', 90, 2, 0, 'N2', 13, 0, 1, 0, 1), ('MP2MO', 'QtyUM1RM1', 'QtyUM1RM1', N'SL còn lại SX', 90, 2, 0, 'N2', 14, 0, 1, 0, 1),
('MP2MO', 'QtyUM1MP2', 'QtyUM1MP2', N'SL kế hoạch GC', 90, 2, 0, 'N2', 15, 0, 1, 0, 1), ('MP2MO', 'QtyUM1MO2', 'QtyUM1MO2', N'SL đã lập GC', 90, 2, 0, 'N2', 16, 0, 1, 0, 1),
('MP2MO', 'QtyUM1RM2', 'QtyUM1RM2', N'SL còn lại GC', 90, 2, 0, 'N2', 17, 0, 1, 0, 1), ('MP2MO', 'SOID', 'SOID', N'Đơn hàng', 100, 4, 0, '', 18, 0, 0, 0, 1),
('MP2MO', 'StageID', 'StageID', N'Công đoạn', 100, 4, 0, '', 19, 0, 0, 0, 1), ('MP2MO', 'RItemID', 'RItemID', N'Mã hàng gốc', 100, 4, 0, '', 20, 0, 0, 0, 1);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('SO2MO', N'Đơn hàng: sản phẩm còn phải lập lệnh', 1, 1, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsAllowEdit, IsVisible) VALUES
('SO2MO', 'SOID', 'SOID', N'Đơn hàng', 100, 4, 0, '', 0, 0, 0, 0, 1), ('SO2MO', 'ItemID', 'ItemID', N'Sản phẩm', 100, 4, 0, '', 1, 0, 0, 0, 1),
('SO2MO', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 2, 0, 0, 0, 1), ('SO2MO', 'ColorID', 'ColorID', N'Màu', 60, 4, 0, '', 3, 0, 0, 0, 1),
('SO2MO', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 0, '', 4, 0, 0, 0, 1), ('SO2MO', 'UMID1', 'UMID1', N'ĐVT', 50, 4, 0, '', 5, 0, 0, 0, 1),
('SO2MO', 'QtyUM1', 'QtyUM1', N'SL đơn hàng', 90, 2, 0, 'N2', 6, 0, 1, 0, 1), ('SO2MO', 'QtyUM1MO', 'QtyUM1MO', N'SL đã lập lệnh', 90, 2, 0, 'N2', 7, 0, 1, 0, 1),
('SO2MO', 'QtyUM1RM', 'QtyUM1RM', N'SL còn lại', 90, 2, 0, 'N2', 8, 0, 1, 0, 1), ('SO2MO', 'DevDate', 'DevDate', N'Ngày giao', 80, 3, 0, '', 9, 0, 0, 0, 1);
-- The plan lines (MP2MR) and sales order lines (SO2MR) a request takes, the request lines an order takes (MR2MO), and the lines over
-- their plan (MRoMP).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('MP2MR', N'Kế hoạch: sản phẩm còn phải yêu cầu', 1, 1, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsAllowEdit, IsVisible) VALUES
('MP2MR', 'MPID', 'MPID', N'Kế hoạch', 100, 4, 0, '', 0, 0, 0, 0, 1), ('MP2MR', 'FItemID', 'FItemID', N'Sản phẩm', 100, 4, 0, '', 1, 0, 0, 0, 1),
('MP2MR', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 2, 0, 0, 0, 1), ('MP2MR', 'FColorID', 'FColorID', N'Màu', 60, 4, 0, '', 3, 0, 0, 0, 1),
('MP2MR', 'FSizeID', 'FSizeID', N'Cỡ', 60, 4, 0, '', 4, 0, 0, 0, 1), ('MP2MR', 'VerID', 'VerID', N'Phiên bản', 60, 4, 0, '', 5, 0, 0, 0, 1),
('MP2MR', 'QtyUM1MP', 'QtyUM1MP', N'SL kế hoạch', 90, 2, 0, 'N2', 6, 0, 1, 0, 1), ('MP2MR', 'QtyUM1MR', 'QtyUM1MR', N'SL đã yêu cầu', 90, 2, 0, 'N2', 7, 0, 1, 0, 1),
('MP2MR', 'QtyUM1', 'QtyUM1', N'SL còn lại', 90, 2, 0, 'N2', 8, 0, 1, 0, 1), ('MP2MR', 'DevDate', 'DevDate', N'Ngày giao', 80, 3, 0, '', 9, 0, 0, 0, 1),
('MP2MR', 'QtyUM1RM', 'QtyUM1RM', N'SL còn lại', 90, 2, 0, 'N2', 10, 0, 1, 0, 1), ('MP2MR', 'QtyUM1MP1', 'QtyUM1MP1', N'SL kế hoạch SX', 90, 2, 0, 'N2', 11, 0, 1, 0, 1),
('MP2MR', 'QtyUM1MR1', 'QtyUM1MR1', N'SL đã lập SX', 90, 2, 0, 'N2', 12, 0, 1, 0, 1), ('MP2MR', 'QtyUM1RM1', 'QtyUM1RM1', N'SL còn lại SX', 90, 2, 0, 'N2', 13, 0, 1, 0, 1),
('MP2MR', 'QtyUM1MP2', 'QtyUM1MP2', N'SL kế hoạch GC', 90, 2, 0, 'N2', 14, 0, 1, 0, 1), ('MP2MR', 'QtyUM1MR2', 'QtyUM1MR2', N'SL đã lập GC', 90, 2, 0, 'N2', 15, 0, 1, 0, 1),
('MP2MR', 'QtyUM1RM2', 'QtyUM1RM2', N'SL còn lại GC', 90, 2, 0, 'N2', 16, 0, 1, 0, 1), ('MP2MR', 'SOID', 'SOID', N'Đơn hàng', 100, 4, 0, '', 17, 0, 0, 0, 1),
('MP2MR', 'StageID', 'StageID', N'Công đoạn', 100, 4, 0, '', 18, 0, 0, 0, 1), ('MP2MR', 'RItemID', 'RItemID', N'Mã hàng gốc', 100, 4, 0, '', 19, 0, 0, 0, 1);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('SO2MR', N'Đơn hàng: sản phẩm còn phải yêu cầu', 1, 1, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsAllowEdit, IsVisible) VALUES
('SO2MR', 'SOID', 'SOID', N'Đơn hàng', 100, 4, 0, '', 0, 0, 0, 0, 1), ('SO2MR', 'ItemID', 'ItemID', N'Sản phẩm', 100, 4, 0, '', 1, 0, 0, 0, 1),
('SO2MR', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 2, 0, 0, 0, 1), ('SO2MR', 'ColorID', 'ColorID', N'Màu', 60, 4, 0, '', 3, 0, 0, 0, 1),
('SO2MR', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 0, '', 4, 0, 0, 0, 1), ('SO2MR', 'QtyUM1', 'QtyUM1', N'SL đơn hàng', 90, 2, 0, 'N2', 5, 0, 1, 0, 1),
('SO2MR', 'QtyUM1MR', 'QtyUM1MR', N'SL đã yêu cầu', 90, 2, 0, 'N2', 6, 0, 1, 0, 1), ('SO2MR', 'QtyUM1RM', 'QtyUM1RM', N'SL còn lại', 90, 2, 0, 'N2', 7, 0, 1, 0, 1),
('SO2MR', 'DevDate', 'DevDate', N'Ngày giao', 80, 3, 0, '', 8, 0, 0, 0, 1);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('MR2MO', N'Yêu cầu: sản phẩm còn phải lập lệnh', 1, 1, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsAllowEdit, IsVisible) VALUES
('MR2MO', 'MRID', 'MRID', N'Yêu cầu', 100, 4, 0, '', 0, 0, 0, 0, 1), ('MR2MO', 'FItemID', 'FItemID', N'Sản phẩm', 100, 4, 0, '', 1, 0, 0, 0, 1),
('MR2MO', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 2, 0, 0, 0, 1), ('MR2MO', 'FColorID', 'FColorID', N'Màu', 60, 4, 0, '', 3, 0, 0, 0, 1),
('MR2MO', 'FSizeID', 'FSizeID', N'Cỡ', 60, 4, 0, '', 4, 0, 0, 0, 1), ('MR2MO', 'VerID', 'VerID', N'Phiên bản', 60, 4, 0, '', 5, 0, 0, 0, 1),
('MR2MO', 'QtyUM1MR', 'QtyUM1MR', N'SL yêu cầu', 90, 2, 0, 'N2', 6, 0, 1, 0, 1), ('MR2MO', 'QtyUM1MO', 'QtyUM1MO', N'SL đã lập lệnh', 90, 2, 0, 'N2', 7, 0, 1, 0, 1),
('MR2MO', 'QtyUM1', 'QtyUM1', N'SL còn lại', 90, 2, 0, 'N2', 8, 0, 1, 0, 1), ('MR2MO', 'DevDate', 'DevDate', N'Ngày giao', 80, 3, 0, '', 9, 0, 0, 0, 1);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('MRoMP', N'Yêu cầu quá số lượng kế hoạch', 1, 1, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsAllowEdit, IsVisible) VALUES
('MRoMP', 'MPID', 'MPID', N'Kế hoạch', 100, 4, 0, '', 0, 0, 0, 0, 1), ('MRoMP', 'FItemID', 'FItemID', N'Sản phẩm', 100, 4, 0, '', 1, 0, 0, 0, 1),
('MRoMP', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 2, 0, 0, 0, 1), ('MRoMP', 'FColorID', 'FColorID', N'Màu', 60, 4, 0, '', 3, 0, 0, 0, 1),
('MRoMP', 'FSizeID', 'FSizeID', N'Cỡ', 60, 4, 0, '', 4, 0, 0, 0, 1), ('MRoMP', 'QtyUM1MP', 'QtyUM1MP', N'SL kế hoạch', 90, 2, 0, 'N2', 5, 0, 1, 0, 1),
('MRoMP', 'QtyUM1MR', 'QtyUM1MR', N'SL đã yêu cầu', 90, 2, 0, 'N2', 6, 0, 1, 0, 1), ('MRoMP', 'QtyUM1', 'QtyUM1', N'SL yêu cầu này', 90, 2, 0, 'N2', 7, 0, 1, 0, 1);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('MOoMR', N'Lệnh quá số lượng yêu cầu', 1, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsAllowEdit, IsVisible) VALUES
('MOoMR', 'MRID', 'MRID', N'Yêu cầu', 90, 4, 0, '', 0, 0, 0, 0, 1), ('MOoMR', 'FItemID', 'FItemID', N'Sản phẩm', 100, 4, 0, '', 1, 0, 0, 0, 1),
('MOoMR', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 2, 0, 0, 0, 1), ('MOoMR', 'QtyUM1MR', 'QtyUM1MR', N'SL yêu cầu', 90, 2, 0, 'N2', 3, 0, 0, 0, 1),
('MOoMR', 'QtyUM1MO', 'QtyUM1MO', N'SL đã lập lệnh', 90, 2, 0, 'N2', 4, 0, 0, 0, 1), ('MOoMR', 'QtyUM1', 'QtyUM1', N'SL lệnh này', 90, 2, 0, 'N2', 5, 0, 0, 0, 1);
-- An issue by products (MM_frmMaterialCMO): the orders' products (MO4ME1) and their materials (MO4ME2).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('MO4ME1', N'Lệnh SX/GC: sản phẩm', 0, 1, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsAllowEdit, IsVisible) VALUES
('MO4ME1', 'MOID', 'MOID', N'Lệnh SX/GC', 100, 4, 0, '', 0, 0, 0, 0, 1), ('MO4ME1', 'FItemID', 'FItemID', N'Sản phẩm', 100, 4, 0, '', 1, 0, 0, 0, 1),
('MO4ME1', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 2, 0, 0, 0, 1), ('MO4ME1', 'FColorID', 'FColorID', N'Màu', 60, 4, 0, '', 3, 0, 0, 0, 1),
('MO4ME1', 'FSizeID', 'FSizeID', N'Cỡ', 60, 4, 0, '', 4, 0, 0, 0, 1), ('MO4ME1', 'UMID1', 'UMID1', N'ĐVT', 50, 4, 0, '', 5, 0, 0, 0, 1),
('MO4ME1', 'QtyUM1MO', 'QtyUM1MO', N'SL lệnh', 90, 2, 0, 'N2', 6, 0, 1, 0, 1), ('MO4ME1', 'QtyUM1MF', 'QtyUM1MF', N'SL đã nhập', 90, 2, 0, 'N2', 7, 0, 1, 0, 1),
('MO4ME1', 'QtyUM1RM', 'QtyUM1RM', N'SL còn lại', 90, 2, 0, 'N2', 8, 0, 1, 0, 1), ('MO4ME1', 'QtyUM1', 'QtyUM1', N'SL làm lần này', 90, 2, 2, 'N2', 9, 0, 1, 1, 1);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('MO4ME2', N'Lệnh SX/GC: nguyên liệu theo sản phẩm', 0, 1, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsAllowEdit, IsVisible) VALUES
('MO4ME2', 'MOID', 'MOID', N'Lệnh SX/GC', 100, 4, 0, '', 0, 0, 0, 0, 1), ('MO4ME2', 'ItemID', 'ItemID', N'Nguyên liệu', 100, 4, 0, '', 1, 0, 0, 0, 1),
('MO4ME2', 'ItemName1', 'ItemName1', N'Tên nguyên liệu', 200, 4, 0, '', 2, 0, 0, 0, 1), ('MO4ME2', 'ColorID', 'ColorID', N'Màu', 60, 4, 0, '', 3, 0, 0, 0, 1),
('MO4ME2', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 0, '', 4, 0, 0, 0, 1), ('MO4ME2', 'UMID1', 'UMID1', N'ĐVT', 50, 4, 0, '', 5, 0, 0, 0, 1),
('MO4ME2', 'QtyUM1MO', 'QtyUM1MO', N'SL lệnh', 90, 2, 0, 'N2', 6, 0, 1, 0, 1), ('MO4ME2', 'QtyUM1', 'QtyUM1', N'SL xuất', 90, 2, 2, 'N2', 7, 0, 1, 1, 1);

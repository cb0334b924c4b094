-- WM's screens: the material price list WMU (find bar, list, materials WMUI, vendors WMUO; WM_spNormCost_Find and the
-- _Load procedures' columns), its repricing WMZ1 (WM_spNormCostReset_Get), and the norm lines of an order (WO) and an
-- invoice (WI) that SM's screens open, with the lines WOIC that hold no material (WM_spNormTmp_Chk).
-- ColEditor 10 is a search box the screen fills with its list. The reports' order picker lists the sales orders (SO).
-- The price lists' 'applies to' list (ApplyID; M01, the one code that a new list takes: the vendors listed on it), shared with OM's.
INSERT IGNORE INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES ('ApplyID', 'M01', N'Nhà cung cấp trong danh sách', 'Listed vendors', 1);
INSERT IGNORE INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES ('SO', 'SM_tblOrder', 'OrderID', 'Memo1');
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('WMU', 'MatrixID', 'MatrixID', 4, N'Số bảng giá', 'Price list', 'Like', 1), ('WMU', 'Date1', 'Date1', 3, N'Từ ngày', 'From', '>=', 2),
('WMU', 'Date2', 'Date2', 3, N'Đến ngày', 'To', '>=', 3), ('WMU', 'BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 4),
('WMU', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 5);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('WMU', N'Bảng giá nguyên liệu', 1, 1, 1, 0, 1), ('WMUI', N'Bảng giá nguyên liệu: nguyên liệu', 0, 0, 0, 0, 1),
('WMUO', N'Bảng giá nguyên liệu: nhà cung cấp', 0, 0, 0, 0, 1), ('WMZ1', N'Áp giá nguyên liệu theo bảng giá', 0, 1, 1, 0, 1),
('WOI', N'Định mức đơn hàng', 0, 0, 0, 0, 1), ('WII', N'Định mức xuất bán', 0, 0, 0, 0, 1),
('WOIC', N'Sản phẩm chưa có nguyên liệu', 1, 1, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('WMU', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('WMU', 'MatrixID', 'MatrixID', N'Số bảng giá', 100, 4, 0, '', 1, 0, 0, 1),
('WMU', 'Date1', 'Date1', N'Từ ngày', 80, 3, 0, '', 2, 0, 0, 1), ('WMU', 'Date2', 'Date2', N'Đến ngày', 80, 3, 0, '', 3, 0, 0, 1),
('WMU', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 4, 0, 0, 1), ('WMU', 'BranchID', 'BranchID', N'Đơn vị', 60, 4, 0, '', 5, 0, 0, 1),
('WMU', 'ApplyID', 'ApplyID', N'Áp dụng', 60, 4, 0, '', 6, 0, 0, 1), ('WMU', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 7, 0, 0, 1),
('WMUI', 'ItemID', 'ItemID', N'Nguyên liệu', 150, 4, 10, '', 0, 0, 1, 1), ('WMUI', 'ItemName1', 'ItemName1', N'Tên nguyên liệu', 250, 4, 0, '', 1, 0, 0, 1),
('WMUI', 'ColorID', 'ColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 1), ('WMUI', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 1),
('WMUI', 'UMID1', 'UMID1', N'ĐVT 1', 50, 4, 0, '', 4, 0, 0, 1), ('WMUI', 'CostUM1', 'CostUM1', N'Giá ĐVT 1', 100, 2, 2, 'N2', 5, 0, 1, 1),
('WMUI', 'UMID2', 'UMID2', N'ĐVT 2', 50, 4, 0, '', 6, 0, 0, 1), ('WMUI', 'CostUM2', 'CostUM2', N'Giá ĐVT 2', 100, 2, 2, 'N2', 7, 0, 0, 1),
('WMUO', 'ObjectID', 'ObjectID', N'Nhà cung cấp', 150, 4, 10, '', 0, 0, 1, 1), ('WMUO', 'ObjectName1', 'ObjectName1', N'Tên nhà cung cấp', 300, 4, 0, '', 1, 0, 0, 1),
('WMZ1', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 0, 0, 0, 1), ('WMZ1', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 1, 0, 0, 1),
('WMZ1', 'ObjectID', 'ObjectID', N'Khách hàng', 80, 4, 0, '', 2, 0, 0, 1), ('WMZ1', 'ItemID', 'ItemID', N'Nguyên liệu', 100, 4, 0, '', 3, 0, 0, 1),
('WMZ1', 'ItemName1', 'ItemName1', N'Tên nguyên liệu', 200, 4, 0, '', 4, 0, 0, 1), ('WMZ1', 'ColorID', 'ColorID', N'Màu', 50, 4, 0, '', 5, 0, 0, 1),
('WMZ1', 'SizeID', 'SizeID', N'Cỡ', 50, 4, 0, '', 6, 0, 0, 1), ('WMZ1', 'UMID1', 'UMID1', N'ĐVT', 50, 4, 0, '', 7, 0, 0, 1),
('WMZ1', 'QtyUM1', 'QtyUM1', N'Số lượng', 90, 2, 0, 'N2', 8, 1, 0, 1), ('WMZ1', 'CostUM1W', 'CostUM1W', N'Giá đang dùng', 90, 2, 0, 'N2', 9, 0, 0, 1),
('WMZ1', 'CostUM1', 'CostUM1', N'Giá bảng giá', 90, 2, 2, 'N2', 10, 0, 1, 1), ('WMZ1', 'CostAmt', 'CostAmt', N'Thành tiền', 110, 2, 0, 'N0', 11, 1, 0, 1),
('WMZ1', 'MatrixID', 'MatrixID', N'Bảng giá', 90, 4, 0, '', 12, 0, 0, 1),
('WOI', 'SODRowID', 'SODRowID', 'SODRowID', 80, 4, 0, '', 0, 0, 0, 0), ('WOI', 'ItemID', 'ItemID', N'Nguyên liệu', 120, 4, 6, '', 1, 0, 1, 1),
('WOI', 'ItemName1', 'ItemName1', N'Tên nguyên liệu', 200, 4, 0, '', 2, 0, 0, 1), ('WOI', 'ColorID', 'ColorID', N'Màu', 50, 4, 6, '', 3, 0, 1, 1),
('WOI', 'SizeID', 'SizeID', N'Cỡ', 50, 4, 6, '', 4, 0, 1, 1), ('WOI', 'AbcID', 'AbcID', N'Phân loại', 50, 4, 6, '', 5, 0, 1, 1),
('WOI', 'UMID1', 'UMID1', N'ĐVT 1', 50, 4, 0, '', 6, 0, 0, 1), ('WOI', 'QtyUM1', 'QtyUM1', N'Số lượng 1', 90, 2, 2, 'N2', 7, 1, 1, 1),
('WOI', 'UMID2', 'UMID2', N'ĐVT 2', 50, 4, 0, '', 8, 0, 0, 1), ('WOI', 'QtyUM2', 'QtyUM2', N'Số lượng 2', 90, 2, 2, 'N2', 9, 1, 1, 1),
('WOI', 'CostUM1', 'CostUM1', N'Giá 1', 90, 2, 2, 'N2', 10, 0, 1, 1), ('WOI', 'CostAmt', 'CostAmt', N'Thành tiền', 110, 2, 2, 'N0', 11, 1, 1, 1),
('WOI', 'Remark1', 'Remark1', N'Sản phẩm', 120, 4, 0, '', 12, 0, 0, 1),
('WII', 'SODRowID', 'SODRowID', 'SODRowID', 80, 4, 0, '', 0, 0, 0, 0), ('WII', 'ItemID', 'ItemID', N'Nguyên liệu', 120, 4, 0, '', 1, 0, 0, 1),
('WII', 'ItemName1', 'ItemName1', N'Tên nguyên liệu', 200, 4, 0, '', 2, 0, 0, 1), ('WII', 'ColorID', 'ColorID', N'Màu', 50, 4, 0, '', 3, 0, 0, 1),
('WII', 'SizeID', 'SizeID', N'Cỡ', 50, 4, 0, '', 4, 0, 0, 1), ('WII', 'UMID1', 'UMID1', N'ĐVT 1', 50, 4, 0, '', 5, 0, 0, 1),
('WII', 'QtyUM1', 'QtyUM1', N'Số lượng 1', 90, 2, 2, 'N2', 6, 1, 1, 1), ('WII', 'UMID2', 'UMID2', N'ĐVT 2', 50, 4, 0, '', 7, 0, 0, 1),
('WII', 'QtyUM2', 'QtyUM2', N'Số lượng 2', 90, 2, 2, 'N2', 8, 1, 1, 1), ('WII', 'CostUM1', 'CostUM1', N'Giá 1', 90, 2, 2, 'N2', 9, 0, 1, 1),
('WII', 'CostAmt', 'CostAmt', N'Thành tiền', 110, 2, 2, 'N0', 10, 1, 1, 1), ('WII', 'Remark1', 'Remark1', N'Sản phẩm', 120, 4, 0, '', 11, 0, 0, 1),
('WOIC', 'SODRowID', 'SODRowID', N'Dòng đơn hàng', 120, 4, 0, '', 0, 0, 0, 1), ('WOIC', 'iLines', 'iLines', N'Số dòng', 70, 1, 0, '', 1, 0, 0, 1);

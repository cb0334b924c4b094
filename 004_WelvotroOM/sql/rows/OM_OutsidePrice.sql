-- The outsourcing price sheet (OM_frmOutsidePrice, OP): find bar, list OP, priced items OPI and vendors OPO on OM_spOutsidePrice_Find's,
-- OM_spOutsidePriceItem_Load's and OM_spOutsidePriceObj_Load's columns (6 combo, 10 search), and the sheet's "applies to" list.
-- IGNORE: WM's norm-cost sheet reads the same ApplyID list.
INSERT IGNORE INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES
('ApplyID', 'M01', N'Áp dụng chung', 'General', 1);
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('OP', 'PriceID', 'PriceID', 4, N'Số bảng giá', 'Number', 'Like', 1), ('OP', 'Date1', 'Date1', 3, N'Từ ngày', 'From', '>=', 2),
('OP', 'Date2', 'Date2', 3, N'Đến ngày', 'To', '>=', 3), ('OP', 'BranchID', 'BranchID', 4, N'Chi nhánh', 'Branch', 'Like', 4),
('OP', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 5);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('OP', N'Bảng giá gửi gia công', 1, 1, 1, 0, 1), ('OPI', N'Bảng giá gửi gia công: mặt hàng', 0, 0, 0, 0, 1),
('OPO', N'Bảng giá gửi gia công: nhà gia công', 0, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('OP', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('OP', 'PriceID', 'PriceID', N'Số bảng giá', 100, 4, 0, '', 1, 0, 0, 1),
('OP', 'Date1', 'Date1', N'Từ ngày', 80, 3, 0, '', 2, 0, 0, 1), ('OP', 'Date2', 'Date2', N'Đến ngày', 80, 3, 0, '', 3, 0, 0, 1),
('OP', 'ApplyID', 'ApplyID', N'Áp dụng', 60, 4, 0, '', 4, 0, 0, 1), ('OP', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 5, 0, 0, 1),
('OP', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 6, 0, 0, 1), ('OP', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 7, 0, 0, 1),
('OPI', 'ItemID', 'ItemID', N'Mặt hàng', 150, 4, 10, '', 0, 0, 1, 1), ('OPI', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 220, 4, 0, '', 1, 0, 0, 1),
('OPI', 'ColorID', 'ColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 1), ('OPI', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 1),
('OPI', 'UMID', 'UMID', N'ĐVT', 60, 4, 6, '', 4, 0, 1, 1), ('OPI', 'QtyUM', 'QtyUM', N'Số lượng từ', 90, 2, 2, 'N2', 5, 0, 1, 1),
('OPI', 'UnitUM', 'UnitUM', N'Đơn giá gia công', 110, 2, 2, 'N2', 6, 0, 1, 1),
('OPO', 'ObjectID', 'ObjectID', N'Nhà gia công', 120, 4, 10, '', 0, 0, 1, 1), ('OPO', 'ObjectName1', 'ObjectName1', N'Tên nhà gia công', 250, 4, 0, '', 1, 0, 0, 1);

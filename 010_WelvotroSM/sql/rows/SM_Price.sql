-- The price sheets' find bars, lists (SPR, SPS, SPM), lines (…I) and customers (SPMO) on their _Find/_Load procedures' columns
-- (6 combo, 10 search), and the policy's "applies to" and "calculated by" lists (FilterID ApplyID, CalcIDP).
INSERT IGNORE INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES
('ApplyID', 'M01', N'Áp dụng chung', 'General', 1), ('ApplyID', 'M02', N'Khách hàng trong danh sách', 'Listed customers', 2),
('CalcIDP', 'C01', N'Giá theo số lượng từ', 'Price from a quantity', 1);
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('SPR', 'RangeID', 'RangeID', 4, N'Số khung giá', 'Number', 'Like', 1), ('SPR', 'Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 2),
('SPR', 'Date2', 'Date2', 3, N'Đến ngày', 'To', '>=', 3), ('SPR', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 4),
('SPS', 'Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 1), ('SPS', 'Date2', 'Date2', 3, N'Đến ngày', 'To', '>=', 2),
('SPS', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 3),
('SPM', 'MatrixID', 'MatrixID', 4, N'Số chính sách', 'Number', 'Like', 1), ('SPM', 'Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 2),
('SPM', 'Date2', 'Date2', 3, N'Đến ngày', 'To', '>=', 3), ('SPM', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 4);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('SPR', N'Khung giá bán', 1, 1, 1, 0, 1), ('SPRI', N'Khung giá bán: mặt hàng', 0, 0, 0, 0, 1),
('SPS', N'Bảng giá bán chuẩn', 1, 1, 1, 0, 1), ('SPSI', N'Bảng giá bán chuẩn: mặt hàng', 0, 0, 0, 0, 1),
('SPM', N'Chính sách giá bán', 1, 1, 1, 0, 1), ('SPMI', N'Chính sách giá bán: mặt hàng', 0, 0, 0, 0, 1),
('SPMO', N'Chính sách giá bán: khách hàng', 0, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('SPR', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('SPR', 'RangeID', 'RangeID', N'Số khung giá', 100, 4, 0, '', 1, 0, 0, 1),
('SPR', 'Date1', 'Date1', N'Từ ngày', 80, 3, 0, '', 2, 0, 0, 1), ('SPR', 'Date2', 'Date2', N'Đến ngày', 80, 3, 0, '', 3, 0, 0, 1),
('SPR', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 4, 0, 0, 1), ('SPR', 'OrglID', 'OrglID', N'Loại tiền', 50, 4, 0, '', 5, 0, 0, 1),
('SPR', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 6, 0, 0, 1), ('SPR', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 7, 0, 0, 1),
('SPRI', 'ItemID', 'ItemID', N'Mặt hàng', 150, 4, 10, '', 0, 0, 1, 1), ('SPRI', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 220, 4, 0, '', 1, 0, 0, 1),
('SPRI', 'ColorID', 'ColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 1), ('SPRI', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 1),
('SPRI', 'UMID', 'UMID', N'Đvt', 60, 4, 6, '', 4, 0, 1, 1), ('SPRI', 'UnitMin', 'UnitMin', N'Giá thấp nhất', 110, 2, 2, 'U', 5, 0, 1, 1),
('SPRI', 'UnitMax', 'UnitMax', N'Giá cao nhất', 110, 2, 2, 'U', 6, 0, 1, 1),
('SPS', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('SPS', 'Date1', 'Date1', N'Từ ngày', 80, 3, 0, '', 1, 0, 0, 1),
('SPS', 'Date2', 'Date2', N'Đến ngày', 80, 3, 0, '', 2, 0, 0, 1), ('SPS', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 3, 0, 0, 1),
('SPS', 'OrglID', 'OrglID', N'Loại tiền', 50, 4, 0, '', 4, 0, 0, 1), ('SPS', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 5, 0, 0, 1),
('SPSI', 'ItemID', 'ItemID', N'Mặt hàng', 150, 4, 10, '', 0, 0, 1, 1), ('SPSI', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 220, 4, 0, '', 1, 0, 0, 1),
('SPSI', 'ColorID', 'ColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 1), ('SPSI', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 1),
('SPSI', 'UMID', 'UMID', N'Đvt', 60, 4, 6, '', 4, 0, 1, 1), ('SPSI', 'UnitUM', 'UnitUM', N'Đơn giá', 110, 2, 2, 'U', 5, 0, 1, 1),
('SPSI', 'Remark1', 'Remark1', N'Ghi chú', 150, 4, 0, '', 6, 0, 1, 1), ('SPSI', 'Remark2', 'Remark2', N'Ghi chú 2', 150, 4, 0, '', 7, 0, 1, 0),
('SPM', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('SPM', 'MatrixID', 'MatrixID', N'Số chính sách', 100, 4, 0, '', 1, 0, 0, 1),
('SPM', 'Date1', 'Date1', N'Từ ngày', 80, 3, 0, '', 2, 0, 0, 1), ('SPM', 'Date2', 'Date2', N'Đến ngày', 80, 3, 0, '', 3, 0, 0, 1),
('SPM', 'ApplyID', 'ApplyID', N'Áp dụng', 60, 4, 0, '', 4, 0, 0, 1), ('SPM', 'CalcID', 'CalcID', N'Cách tính', 60, 4, 0, '', 5, 0, 0, 1),
('SPM', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 6, 0, 0, 1), ('SPM', 'OrglID', 'OrglID', N'Loại tiền', 50, 4, 0, '', 7, 0, 0, 1),
('SPM', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 8, 0, 0, 1), ('SPM', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 9, 0, 0, 1),
('SPMI', 'ItemID', 'ItemID', N'Mặt hàng', 150, 4, 10, '', 0, 0, 1, 1), ('SPMI', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 220, 4, 0, '', 1, 0, 0, 1),
('SPMI', 'ColorID', 'ColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 1), ('SPMI', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 1),
('SPMI', 'UMID', 'UMID', N'Đvt', 60, 4, 6, '', 4, 0, 1, 1), ('SPMI', 'QtyUM', 'QtyUM', N'Số lượng từ', 90, 2, 2, 'Q', 5, 0, 1, 1),
('SPMI', 'UnitUM', 'UnitUM', N'Đơn giá', 110, 2, 2, 'U', 6, 0, 1, 1), ('SPMI', 'Remark', 'Remark', N'Ghi chú', 150, 4, 0, '', 7, 0, 1, 1),
('SPMO', 'ObjectID', 'ObjectID', N'Khách hàng', 120, 4, 10, '', 0, 0, 1, 1), ('SPMO', 'ObjectName1', 'ObjectName1', N'Tên khách hàng', 250, 4, 0, '', 1, 0, 0, 1);

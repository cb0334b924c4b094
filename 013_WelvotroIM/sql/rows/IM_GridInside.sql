-- Grid layouts and find bar of IM's receipts and issues (IM_frmInside, II/IE): the list IIE (IM_spInside_Find) and the lines IIED
-- (IM_spInsideItem_Load), with the editors the screen looks up by name (6 combo, 7 button, 10 search).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('IIE', N'Phiếu nhập/xuất kho nội bộ', 1, 1, 1, 0, 1), ('IIED', N'Phiếu nhập/xuất kho nội bộ: mặt hàng', 0, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('IIE', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('IIE', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 1, 0, 0, 1),
('IIE', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1), ('IIE', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 3, 0, 0, 1),
('IIE', 'ObjectID', 'ObjectID', N'Đối tượng', 80, 4, 0, '', 4, 0, 0, 1), ('IIE', 'ObjectName1', 'ObjectName1', N'Tên đối tượng', 200, 4, 0, '', 5, 0, 0, 1),
('IIE', 'IEModeID', 'IEModeID', N'Lý do', 70, 4, 0, '', 6, 0, 0, 1), ('IIE', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 7, 0, 0, 1),
('IIE', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 8, 0, 0, 1),
('IIED', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 10, '', 0, 0, 1, 1), ('IIED', 'ItemName1', 'ItemName1', N'Tên hàng', 200, 4, 0, '', 1, 0, 0, 1),
('IIED', 'ColorID', 'ColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 1), ('IIED', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 1),
('IIED', 'AbcID', 'AbcID', N'Phân loại', 60, 4, 10, '', 4, 0, 1, 1), ('IIED', 'LotNo', 'LotNo', N'Số lô', 90, 4, 7, '', 5, 0, 0, 1),
('IIED', 'IdentityID', 'IdentityID', N'Mã định danh', 90, 4, 7, '', 6, 0, 0, 1), ('IIED', 'StoreID', 'StoreID', N'Kho', 70, 4, 6, '', 7, 0, 1, 1),
('IIED', 'LocalID', 'LocalID', N'Vị trí', 70, 4, 10, '', 8, 0, 1, 1), ('IIED', 'IvmAcctID', 'IvmAcctID', N'TK kho', 70, 4, 6, '', 9, 0, 1, 1),
('IIED', 'OffAcctID', 'OffAcctID', N'TK đối ứng', 70, 4, 6, '', 10, 0, 1, 1), ('IIED', 'UMID1', 'UMID1', N'ĐVT 1', 50, 4, 0, '', 11, 0, 0, 1),
('IIED', 'QtyUM1', 'QtyUM1', N'Số lượng 1', 90, 2, 2, 'N2', 12, 1, 1, 1), ('IIED', 'UMID2', 'UMID2', N'ĐVT 2', 50, 4, 0, '', 13, 0, 0, 1),
('IIED', 'QtyUM2', 'QtyUM2', N'Số lượng 2', 90, 2, 2, 'N2', 14, 1, 1, 1), ('IIED', 'CostUM1', 'CostUM1', N'Đơn giá 1', 90, 2, 2, 'N2', 15, 0, 1, 1),
('IIED', 'CostUM2', 'CostUM2', N'Đơn giá 2', 90, 2, 2, 'N2', 16, 0, 1, 0), ('IIED', 'CostAmt', 'CostAmt', N'Thành tiền', 110, 2, 2, 'B', 17, 1, 1, 1),
('IIED', 'ProjID', 'ProjID', N'Công trình', 70, 4, 10, '', 18, 0, 1, 1), ('IIED', 'JobID', 'JobID', N'Công việc', 70, 4, 10, '', 19, 0, 1, 1),
('IIED', 'CostID', 'CostID', N'Khoản mục phí', 70, 4, 10, '', 20, 0, 1, 1), ('IIED', 'MachineID', 'MachineID', N'Máy', 70, 4, 10, '', 21, 0, 1, 1),
('IIED', 'SpotID', 'SpotID', N'Công đoạn', 70, 4, 6, '', 22, 0, 1, 1), ('IIED', 'Remark1', 'Remark1', N'Ghi chú', 200, 4, 0, '', 23, 0, 1, 1);
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('IIE', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('IIE', 'DocumentID', 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 2),
('IIE', 'DocumentDate', 'DocumentDate', 3, N'Ngày', 'Date', '=', 3);
-- The lines of IE's BOM picker (IM_frmInsideGII: IM_spInsideItem_GII), each product with the version of its norm (6 combo) to issue by.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('II2IE', N'Chọn dòng', 0, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('II2IE', 'IIID', 'IIID', N'Số phiếu nhập', 100, 4, 0, '', 0, 0, 0, 1), ('II2IE', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 1, 0, 0, 1),
('II2IE', 'ItemName1', 'ItemName1', N'Tên hàng', 200, 4, 0, '', 2, 0, 0, 1), ('II2IE', 'ColorID', 'ColorID', N'Màu', 60, 4, 0, '', 3, 0, 0, 1),
('II2IE', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 0, '', 4, 0, 0, 1), ('II2IE', 'StoreID', 'StoreID', N'Kho', 70, 4, 0, '', 5, 0, 0, 1),
('II2IE', 'UMID1', 'UMID1', N'ĐVT 1', 50, 4, 0, '', 6, 0, 0, 1), ('II2IE', 'QtyUM1', 'QtyUM1', N'Số lượng 1', 90, 2, 0, 'N2', 7, 1, 0, 1),
('II2IE', 'VerID', 'VerID', N'Phiên bản ĐM', 80, 4, 6, '', 8, 0, 1, 1);

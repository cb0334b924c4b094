-- The purchase request's (PR, PM_frmRequest) grid layouts: the list PR (PM_spRequest_Find) and the lines PRI (PM_spRequestItem_Load),
-- combos (ColEditor 6) and lookups (10) where the screen loads a CL list; its find bar PR. Its progress (AP_spEntryBar_Get) is
-- PM_fnRequestProgr.
UPDATE AP_tblEntryMap m SET m.ProgrFn = 'PM_fnRequestProgr' WHERE m.TransID = 'PR';
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('PR', N'Yêu cầu mua hàng', 1, 0, 1, 0, 1), ('PRI', N'Yêu cầu mua hàng: mặt hàng', 0, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('PR', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('PR', 'RequestID', 'RequestID', N'Số yêu cầu', 100, 4, 0, '', 1, 0, 0, 1),
('PR', 'RequestDate', 'RequestDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1), ('PR', 'Memo1', 'Memo1', N'Diễn giải', 200, 4, 0, '', 3, 0, 0, 1),
('PR', 'DepartID', 'DepartID', N'Bộ phận', 80, 4, 0, '', 4, 0, 0, 1), ('PR', 'DepartName', 'DepartName', N'Tên bộ phận', 150, 4, 0, '', 5, 0, 0, 1),
('PR', 'StaffName', 'StaffName', N'Người yêu cầu', 150, 4, 0, '', 6, 0, 0, 1), ('PR', 'QtyUM1', 'QtyUM1', N'Số lượng', 90, 2, 0, 'Q', 7, 1, 0, 1),
('PR', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 8, 0, 0, 1), ('PR', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 9, 0, 0, 1),
('PRI', 'ItemID', 'ItemID', N'Mặt hàng', 150, 4, 10, '', 0, 0, 1, 1), ('PRI', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 1, 0, 0, 1),
('PRI', 'ColorID', 'ColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 0), ('PRI', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 0),
('PRI', 'AbcID', 'AbcID', N'Phân loại', 60, 4, 10, '', 4, 0, 1, 0), ('PRI', 'StoreID', 'StoreID', N'Kho', 70, 4, 6, '', 5, 0, 1, 1),
('PRI', 'UMID1', 'UMID1', N'Đvt 1', 50, 4, 0, '', 6, 0, 0, 1), ('PRI', 'QtyUM1', 'QtyUM1', N'SL Đvt 1', 90, 2, 2, 'Q', 7, 1, 1, 1),
('PRI', 'UMID2', 'UMID2', N'Đvt 2', 50, 4, 0, '', 8, 0, 0, 0), ('PRI', 'QtyUM2', 'QtyUM2', N'SL Đvt 2', 90, 2, 2, 'Q', 9, 1, 1, 0),
('PRI', 'UMID3', 'UMID3', N'Đvt 3', 50, 4, 0, '', 10, 0, 0, 0), ('PRI', 'QtyUM3', 'QtyUM3', N'SL Đvt 3', 90, 2, 2, 'Q', 11, 1, 1, 0),
('PRI', 'DevDate', 'DevDate', N'Ngày cần hàng', 80, 3, 3, '', 12, 0, 1, 1), ('PRI', 'CostUM1', 'CostUM1', N'Đơn giá', 100, 2, 2, 'U', 13, 0, 1, 0),
('PRI', 'CostAmt', 'CostAmt', N'Thành tiền', 110, 2, 2, 'B', 14, 1, 1, 0), ('PRI', 'SOID', 'SOID', N'Đơn hàng bán', 100, 4, 7, '', 15, 0, 0, 1),
('PRI', 'MPID', 'MPID', N'Kế hoạch triển khai', 100, 4, 0, '', 16, 0, 0, 1), ('PRI', 'IPID', 'IPID', N'Kế hoạch vật tư', 100, 4, 0, '', 17, 0, 0, 1),
('PRI', 'SignalID', 'SignalID', N'Tín hiệu', 60, 4, 6, '', 18, 0, 1, 1), ('PRI', 'Remark1', 'Remark1', N'Ghi chú', 150, 4, 0, '', 19, 0, 1, 1),
('PRI', 'Remark2', 'Remark2', N'Ghi chú 2', 150, 4, 0, '', 20, 0, 1, 0);
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('PR', 'RequestID', 'RequestID', 4, N'Số yêu cầu', 'Number', 'Like', 1), ('PR', 'RequestDate', 'RequestDate', 3, N'Ngày', 'Date', '=', 2),
('PR', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 3);

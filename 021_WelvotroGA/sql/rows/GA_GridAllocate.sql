-- The allocation rules (GA_frmAllocate GAS and its lines GASD; GA_frmAlloCalc lists the rules on GAS), their value kinds (GAS1)
-- and find bar.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('GAS', N'Thiết lập phân bổ', 1, 1, 1, 0, 0),
('GASD', N'Thiết lập phân bổ: nhận phân bổ', 0, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('GAS', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0),
('GAS', 'BranchID', 'BranchID', N'Đơn vị', 60, 4, 0, '', 1, 0, 0, 1),
('GAS', 'AcctID', 'AcctID', N'Tài khoản', 80, 4, 0, '', 2, 0, 0, 1),
('GAS', 'AcctName1', 'AcctName1', N'Tên tài khoản', 180, 4, 0, '', 3, 0, 0, 1),
('GAS', 'ValueID', 'ValueID', N'Kiểu giá trị', 60, 4, 0, '', 4, 0, 0, 1),
('GAS', 'ProjID', 'ProjID', N'Công trình', 80, 4, 0, '', 5, 0, 0, 1),
('GAS', 'JobID', 'JobID', N'Công việc', 80, 4, 0, '', 6, 0, 0, 1),
('GAS', 'CostID', 'CostID', N'Khoản mục phí', 80, 4, 0, '', 7, 0, 0, 1),
('GAS', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 8, 0, 0, 1),
('GAS', 'iData', 'iData', N'Nhóm dữ liệu', 50, 2, 0, '', 9, 0, 0, 1),
('GAS', 'IsBranch', 'IsBranch', N'Theo đơn vị', 50, 1, 5, '', 10, 0, 0, 1),
('GAS', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, 5, '', 11, 0, 0, 1),
('GAS', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 12, 0, 0, 1),
('GASD', 'AcctID', 'AcctID', N'Tài khoản', 90, 4, 6, '', 1, 0, 1, 1),
('GASD', 'AcctName1', 'AcctName1', N'Tên tài khoản', 180, 4, 0, '', 2, 0, 0, 1),
('GASD', 'ProjID', 'ProjID', N'Công trình', 90, 4, 6, '', 3, 0, 1, 1),
('GASD', 'JobID', 'JobID', N'Công việc', 90, 4, 6, '', 4, 0, 1, 1),
('GASD', 'CostID', 'CostID', N'Khoản mục phí', 90, 4, 6, '', 5, 0, 1, 1),
('GASD', 'Ratio', 'Ratio', N'Hệ số nhận phân bổ', 90, 2, 2, 'N2', 6, 1, 1, 1);
INSERT INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES
('GAS1', 'PS1', N'Phát sinh Nợ', 'Debit movement', 1),
('GAS1', 'PS2', N'Phát sinh Có', 'Credit movement', 2),
('GAS1', 'PS3', N'Phát sinh Nợ - Có', 'Debit less credit', 3);
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('GAS', 'AcctID', 'AcctID', 4, N'Tài khoản', 'Account', 'Like', 1), ('GAS', 'Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 2),
('GAS', 'IsLocked', 'IsLocked', 5, N'Khóa', 'Locked', '=', 3);

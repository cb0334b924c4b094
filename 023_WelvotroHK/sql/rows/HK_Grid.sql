-- Start-up rows: the grid layouts of HK's goal and result screens (HKG1/HKG2 and their X4 indicators, E staff, O target groups; HKR for both result screens, HKRX4 its indicators, HKRG the picker), from the columns their procedures return.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly) VALUES
('HKG1', N'HK:  Mục tiêu cá nhân', 1), ('HKG1X4', N'HK:  Chỉ số mục tiêu', 0), ('HKG1E', N'HK:  Nhân viên đăng ký', 0),
('HKG2', N'HK:  Mục tiêu nhóm', 1), ('HKG2X4', N'HK:  Chỉ số mục tiêu', 0), ('HKG2O', N'HK:  Đối tượng', 0), ('HKG2E', N'HK:  Nhân viên đăng ký', 0),
('HKR', N'HK:  Kết quả mục tiêu', 1), ('HKRX4', N'HK:  Kết quả chỉ số', 0), ('HKRG', N'HK:  Chọn đối tượng', 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('HKG1', 'MRowID', 'MRowID', N'Mã phiếu', 100, 4, '', 1, 0, 0, 0), ('HKG1', 'BranchID', 'BranchID', N'Đơn vị', 70, 4, '', 2, 0, 0, 1),
('HKG1', 'Periodic', 'Periodic', N'Chu kỳ', 60, 4, '', 3, 0, 0, 1), ('HKG1', 'PeriodID', 'PeriodID', N'Kỳ', 80, 4, '', 4, 0, 0, 1),
('HKG1', 'ClassID', 'ClassID', N'Nhóm', 60, 4, '', 5, 0, 0, 1), ('HKG1', 'Memo1', 'Memo1', N'Diễn giải', 220, 4, '', 6, 0, 0, 1),
('HKG1', 'EmpCount', 'EmpCount', N'Số NV', 60, 1, 'n0', 7, 0, 0, 1), ('HKG1', 'Memo2', 'Memo2', N'Ghi chú', 160, 4, '', 8, 0, 0, 1),
('HKG1X4', 'Index4ID', 'Index4ID', N'Mã chỉ số', 90, 4, '', 1, 0, 0, 1), ('HKG1X4', 'Index4Name1', 'Index4Name1', N'Chỉ số', 240, 4, '', 2, 0, 0, 1),
('HKG1X4', 'UMName', 'UMName', N'ĐVT', 60, 4, '', 3, 0, 0, 1), ('HKG1X4', 'ValueG4', 'ValueG4', N'Mục tiêu', 90, 2, 'n2', 4, 0, 1, 1),
('HKG1X4', 'ScoreG4', 'ScoreG4', N'Trọng số', 80, 2, 'n2', 5, 1, 1, 1), ('HKG1X4', 'Remark', 'Remark', N'Ghi chú', 180, 4, '', 6, 0, 1, 1),
('HKG1E', 'EmpRowID', 'EmpRowID', N'Mã dòng', 80, 4, '', 1, 0, 0, 0), ('HKG1E', 'EmpID', 'EmpID', N'Mã NV', 80, 4, '', 2, 0, 0, 1),
('HKG1E', 'EmpName', 'EmpName', N'Họ tên', 200, 4, '', 3, 0, 0, 1), ('HKG1E', 'Ratio', 'Ratio', N'Tỷ lệ', 70, 2, 'n2', 4, 0, 1, 1),
('HKG2', 'MRowID', 'MRowID', N'Mã phiếu', 100, 4, '', 1, 0, 0, 0), ('HKG2', 'BranchID', 'BranchID', N'Đơn vị', 70, 4, '', 2, 0, 0, 1),
('HKG2', 'Periodic', 'Periodic', N'Chu kỳ', 60, 4, '', 3, 0, 0, 1), ('HKG2', 'PeriodID', 'PeriodID', N'Kỳ', 80, 4, '', 4, 0, 0, 1),
('HKG2', 'ClassID', 'ClassID', N'Nhóm', 60, 4, '', 5, 0, 0, 1), ('HKG2', 'ClassName1', 'ClassName1', N'Tên nhóm', 140, 4, '', 6, 0, 0, 1),
('HKG2', 'Memo1', 'Memo1', N'Diễn giải', 220, 4, '', 7, 0, 0, 1), ('HKG2', 'Memo2', 'Memo2', N'Ghi chú', 160, 4, '', 8, 0, 0, 1),
('HKG2X4', 'Index4ID', 'Index4ID', N'Mã chỉ số', 90, 4, '', 1, 0, 0, 1), ('HKG2X4', 'Index4Name1', 'Index4Name1', N'Chỉ số', 240, 4, '', 2, 0, 0, 1),
('HKG2X4', 'UMName', 'UMName', N'ĐVT', 60, 4, '', 3, 0, 0, 1), ('HKG2X4', 'ValueG4', 'ValueG4', N'Mục tiêu', 90, 2, 'n2', 4, 0, 1, 1),
('HKG2X4', 'ScoreG4', 'ScoreG4', N'Trọng số', 80, 2, 'n2', 5, 1, 1, 1), ('HKG2X4', 'Remark', 'Remark', N'Ghi chú', 180, 4, '', 6, 0, 1, 1),
('HKG2O', 'ObjectID', 'ObjectID', N'Mã đối tượng', 100, 4, '', 1, 0, 0, 1), ('HKG2O', 'ObjectName1', 'ObjectName1', N'Tên đối tượng', 240, 4, '', 2, 0, 0, 1),
('HKG2E', 'EmpRowID', 'EmpRowID', N'Mã dòng', 80, 4, '', 1, 0, 0, 0), ('HKG2E', 'EmpID', 'EmpID', N'Mã NV', 80, 4, '', 2, 0, 0, 1),
('HKG2E', 'EmpName', 'EmpName', N'Họ tên', 200, 4, '', 3, 0, 0, 1), ('HKG2E', 'Ratio', 'Ratio', N'Tỷ lệ', 70, 2, 'n2', 4, 0, 1, 1),
('HKR', 'MRowID', 'MRowID', N'Mã phiếu', 100, 4, '', 1, 0, 0, 0), ('HKR', 'BranchID', 'BranchID', N'Đơn vị', 70, 4, '', 2, 0, 0, 1),
('HKR', 'PeriodID', 'PeriodID', N'Kỳ', 80, 4, '', 3, 0, 0, 1), ('HKR', 'ClassID', 'ClassID', N'Nhóm', 60, 4, '', 4, 0, 0, 1),
('HKR', 'ObjID', 'ObjID', N'Mã đối tượng', 90, 4, '', 5, 0, 0, 1), ('HKR', 'ObjName', 'ObjName', N'Tên đối tượng', 200, 4, '', 6, 0, 0, 1),
('HKR', 'ScoreR4', 'ScoreR4', N'Điểm', 70, 2, 'n2', 7, 0, 0, 1), ('HKR', 'Memo1', 'Memo1', N'Diễn giải', 200, 4, '', 8, 0, 0, 1),
('HKRX4', 'Index4ID', 'Index4ID', N'Mã chỉ số', 90, 4, '', 1, 0, 0, 1), ('HKRX4', 'Index4Name1', 'Index4Name1', N'Chỉ số', 220, 4, '', 2, 0, 0, 1),
('HKRX4', 'UMName', 'UMName', N'ĐVT', 60, 4, '', 3, 0, 0, 1), ('HKRX4', 'ValueG4', 'ValueG4', N'Mục tiêu', 80, 2, 'n2', 4, 0, 0, 1),
('HKRX4', 'ScoreG4', 'ScoreG4', N'Trọng số', 70, 2, 'n2', 5, 1, 0, 1), ('HKRX4', 'ValueName1', 'ValueName1', N'Mức đạt', 140, 4, '', 6, 0, 0, 1),
('HKRX4', 'ValueR4', 'ValueR4', N'Kết quả', 80, 2, 'n2', 7, 0, 1, 1), ('HKRX4', 'ScoreR4', 'ScoreR4', N'Điểm', 70, 2, 'n2', 8, 1, 1, 1),
('HKRX4', 'IsFixed', 'IsFixed', N'Cố định', 60, 1, '', 9, 0, 1, 1), ('HKRX4', 'Remark', 'Remark', N'Ghi chú', 160, 4, '', 10, 0, 1, 1),
('HKRG', 'GMRowID', 'GMRowID', N'Mã mục tiêu', 100, 4, '', 1, 0, 0, 0), ('HKRG', 'Memo1', 'Memo1', N'Mục tiêu', 200, 4, '', 2, 0, 0, 1),
('HKRG', 'ObjID', 'ObjID', N'Mã đối tượng', 90, 4, '', 3, 0, 0, 1), ('HKRG', 'ObjName', 'ObjName', N'Tên đối tượng', 200, 4, '', 4, 0, 0, 1);
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('HKG1', 'H.PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('HKG1', 'H.BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 2), ('HKG1', 'H.Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 3),
('HKG2', 'H.PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('HKG2', 'H.BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 2), ('HKG2', 'H.Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 3),
('HKR', 'H.PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('HKR', 'H.BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 2), ('HKR', 'H.Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 3);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly) VALUES ('HKX1', N'HK:  Thu thập kết quả chỉ số', 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('HKX1', 'GMRowID', 'GMRowID', N'Mã mục tiêu', 100, 4, '', 1, 0, 0, 0), ('HKX1', 'ObjID', 'ObjID', N'Mã đối tượng', 90, 4, '', 2, 0, 0, 1),
('HKX1', 'ObjName', 'ObjName', N'Tên đối tượng', 200, 4, '', 3, 0, 0, 1), ('HKX1', 'ValueID', 'ValueID', N'Mức', 80, 4, '', 4, 0, 1, 1),
('HKX1', 'ValueName1', 'ValueName1', N'Tên mức', 160, 4, '', 5, 0, 0, 1), ('HKX1', 'ValueX', 'ValueX', N'Giá trị', 90, 2, 'n2', 6, 1, 1, 1),
('HKX1', 'Remark', 'Remark', N'Ghi chú', 180, 4, '', 7, 0, 1, 1);

-- HKI4: the level-4 indicators (HK_spIndex4_Find) and, under each, its value list (HKI4X: HK_tblIndex4Val).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly) VALUES ('HKI4', N'HK:  Chỉ tiêu cấp 4', 1), ('HKI4X', N'HK:  Giá trị đánh giá', 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('HKI4', 'Index4ID', 'Index4ID', N'Mã chỉ tiêu', 90, 4, '', 1, 0, 0, 1), ('HKI4', 'Index4Name1', 'Index4Name1', N'Tên chỉ tiêu', 220, 4, '', 2, 0, 0, 1),
('HKI4', 'UMName', 'UMName', N'ĐVT', 60, 4, '', 3, 0, 0, 1), ('HKI4', 'Index3ID', 'Index3ID', N'Chỉ tiêu cấp 3', 90, 4, '', 4, 0, 0, 1),
('HKI4', 'Periodic', 'Periodic', N'Tần suất', 60, 4, '', 5, 0, 0, 1), ('HKI4', 'Trend', 'Trend', N'Xu hướng', 60, 4, '', 6, 0, 0, 1),
('HKI4', 'MultiRule', 'MultiRule', N'C.thức t.kê', 70, 4, '', 7, 0, 0, 1), ('HKI4', 'ValueRule', 'ValueRule', N'Cách tính giá trị', 70, 4, '', 8, 0, 0, 1),
('HKI4', 'ScoreRule', 'ScoreRule', N'Cách tính chỉ số', 70, 4, '', 9, 0, 0, 1), ('HKI4', 'Remark', 'Remark', N'Ghi chú', 160, 4, '', 10, 0, 0, 1),
('HKI4', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, '', 11, 0, 0, 1),
('HKI4X', 'ValueID', 'ValueID', N'Mã mức', 80, 4, '', 1, 0, 0, 1), ('HKI4X', 'ValueName1', 'ValueName1', N'Tên mức', 220, 4, '', 2, 0, 0, 1),
('HKI4X', 'ValueX', 'ValueX', N'Giá trị', 90, 2, 'n2', 3, 0, 0, 1);

-- Start-up rows: the grid layouts (AP_tblGridList, AP_tblGridColu) of YP's screens by GridID (YPR: the wage rate sheets,
-- YPRD: a sheet's lines).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly) VALUES
('YPR', N'Hệ số tính lương', 1), ('YPRD', N'Chi tiết hệ số tính lương', 0);

INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsVisible, IsSum, IsAllowEdit) VALUES
('YPR', 'DepartID', 'DepartID', N'Bộ phận', 90, 4, 0, '', 1, 1, 0, 0), ('YPR', 'DepartName', 'DepartName', N'Tên bộ phận', 200, 4, 0, '', 2, 1, 0, 0),
('YPR', 'ApplyDate', 'ApplyDate', N'Ngày áp dụng', 90, 3, 0, '', 3, 1, 0, 0), ('YPR', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 4, 1, 0, 0),
('YPR', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 5, 1, 0, 0), ('YPR', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 6, 0, 0, 0),
('YPRD', 'ModelID', 'ModelID', N'Kiểu máy', 90, 4, 10, '', 1, 1, 0, 1), ('YPRD', 'ModelName1', 'ModelName1', N'Tên kiểu máy', 150, 4, 0, '', 2, 1, 0, 0),
('YPRD', 'ProdLineID', 'ProdLineID', N'Dây chuyền', 90, 4, 10, '', 3, 1, 0, 1), ('YPRD', 'ProdLineName1', 'ProdLineName1', N'Tên dây chuyền', 150, 4, 0, '', 4, 1, 0, 0),
('YPRD', 'MachineID', 'MachineID', N'Máy', 90, 4, 10, '', 5, 1, 0, 1), ('YPRD', 'MachineName1', 'MachineName1', N'Tên máy', 150, 4, 0, '', 6, 1, 0, 0),
('YPRD', 'KindID', 'KindID', N'Loại công', 90, 4, 6, '', 7, 1, 0, 1), ('YPRD', 'MacEmp', 'MacEmp', N'Số người/máy', 70, 1, 1, 'N0', 8, 1, 0, 1),
('YPRD', 'EmpID', 'EmpID', N'Mã NV', 90, 4, 10, '', 9, 1, 0, 1), ('YPRD', 'EmpName', 'EmpName', N'Họ tên', 180, 4, 0, '', 10, 1, 0, 0),
('YPRD', 'EmpRate', 'EmpRate', N'Hệ số', 80, 2, 1, 'N4', 11, 1, 0, 1), ('YPRD', 'EmpRowID', 'EmpRowID', 'EmpRowID', 80, 4, 0, '', 12, 0, 0, 0),
('YPRD', 'RowID', 'RowID', 'RowID', 80, 4, 0, '', 13, 0, 0, 0);

-- YPC: the production capacity (banded).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly) VALUES ('YPC', N'Năng lực sản xuất', 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsVisible, IsSum, IsAllowEdit) VALUES
('YPC', 'CodeID', 'CodeID', N'Loại máy', 80, 4, 0, '', 1, 1, 0, 0), ('YPC', 'CodeName', 'CodeName', N'Tên loại máy', 180, 4, 0, '', 2, 1, 0, 0),
('YPC', 'DepartID', 'DepartID', N'Bộ phận', 90, 4, 10, '', 3, 1, 0, 1), ('YPC', 'Pattern', 'Pattern', N'Mẫu', 100, 4, 0, '', 4, 1, 0, 1),
('YPC', 'UMID1', 'UMID1', N'ĐVT 1', 70, 4, 6, '', 5, 1, 0, 1), ('YPC', 'DailyQty1', 'DailyQty1', N'SL/ngày (1)', 90, 2, 1, 'N2', 6, 1, 1, 1),
('YPC', 'UMID2', 'UMID2', N'ĐVT 2', 70, 4, 6, '', 7, 1, 0, 1), ('YPC', 'DailyQty2', 'DailyQty2', N'SL/ngày (2)', 90, 2, 1, 'N2', 8, 1, 1, 1),
('YPC', 'WorkDay', 'WorkDay', N'Ngày làm việc', 80, 2, 1, 'N1', 9, 1, 0, 1), ('YPC', 'WorkEmp', 'WorkEmp', N'Số công nhân', 80, 2, 1, 'N1', 10, 1, 1, 1);

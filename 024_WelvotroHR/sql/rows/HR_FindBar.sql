-- Start-up rows: the find bars of HR's meal list (HRFL), meal sheets (HRFU; the screen starts it on the period) and maternity cases
-- (HRM), on the columns of each list's procedure (its alias).
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('HRFL', 'F.FoodsID', 'FoodsID', 4, N'Mã suất ăn', 'Code', 'Like', 1), ('HRFL', 'F.FoodsName', 'FoodsName', 4, N'Tên suất ăn', 'Name', 'Like', 2),
('HRFU', 'H.PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('HRFU', 'H.BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 2),
('HRFU', 'H.DepartID', 'DepartID', 4, N'Bộ phận', 'Department', 'Like', 3), ('HRFU', 'H.Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 4),
('HRM', 'M.EmpID', 'EmpID', 4, N'Mã NV', 'Code', 'Like', 1), ('HRM', 'M.EmpName', 'EmpName', 4, N'Họ và tên', 'Name', 'Like', 2),
('HRM', 'M.BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 3), ('HRM', 'M.DepartID', 'DepartID', 4, N'Bộ phận', 'Department', 'Like', 4);

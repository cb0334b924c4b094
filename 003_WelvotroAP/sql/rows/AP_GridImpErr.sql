-- The grid of the lines an Excel import refused, each with its error (AP_ShowImportErr, AP_frmShowData, GridID IMPER).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('IMPER', N'Lỗi nhập từ Excel', 1, 0, 1, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColIndex, IsAllowEdit) VALUES
('IMPER', 'DepartID', 'DepartID', N'Mã bộ phận', 90, 4, 0, 0, 0), ('IMPER', 'EmpID', 'EmpID', N'Mã nhân viên', 90, 4, 0, 1, 0),
('IMPER', 'EmpName', 'EmpName', N'Tên nhân viên', 160, 4, 0, 2, 0), ('IMPER', 'WorkDate', 'WorkDate', N'Ngày', 90, 3, 0, 3, 0),
('IMPER', 'ShiftID', 'ShiftID', N'Ca', 70, 4, 0, 4, 0), ('IMPER', 'SeriesID', 'SeriesID', N'Dòng sản phẩm', 100, 4, 0, 5, 0),
('IMPER', 'ItemID', 'ItemID', N'Mã sản phẩm', 100, 4, 0, 6, 0), ('IMPER', 'Error', 'Error', N'Lỗi', 250, 4, 0, 7, 0);

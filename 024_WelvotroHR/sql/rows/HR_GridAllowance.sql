-- Start-up rows: the allowance list's grid layout (HRA; HS's allowance calculation lists the kinds under it too).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly) VALUES ('HRA', N'Phụ cấp - biệt lệ', 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsVisible) VALUES
('HRA', 'AllowanceID', 'AllowanceID', N'Mã', 80, 4, 0, '', 1, 1),
('HRA', 'AllowanceName1', 'AllowanceName1', N'Phụ cấp - biệt lệ', 220, 4, 0, '', 2, 1),
('HRA', 'CalcID', 'CalcID', N'Cách tính', 80, 4, 0, '', 3, 1),
('HRA', 'AmtTitular', 'AmtTitular', N'Mức', 100, 2, 0, 'n0', 4, 1),
('HRA', 'BranchID', 'BranchID', N'Đơn vị', 70, 4, 0, '', 5, 1),
('HRA', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, 5, '', 6, 0);

-- The columns of HK's pickers (HK_cmb: ClassID, Index1ID-Index3ID; HKcmbIndex4: Index4ID), as their _Find procedures return them.
INSERT INTO AP_tblCombo (ComboID, ColField, ColCaption, ColWidth, ColIndex) VALUES
('ClassID', 'ClassID', N'Mã nhóm', 80, 0), ('ClassID', 'ClassName1', N'Tên nhóm', 200, 1),
('Index1ID', 'Index1ID', N'Mã chỉ tiêu', 80, 0), ('Index1ID', 'Index1Name1', N'Tên chỉ tiêu', 220, 1),
('Index2ID', 'Index2ID', N'Mã chỉ tiêu', 80, 0), ('Index2ID', 'Index2Name1', N'Tên chỉ tiêu', 220, 1),
('Index3ID', 'Index3ID', N'Mã chỉ tiêu', 80, 0), ('Index3ID', 'Index3Name1', N'Tên chỉ tiêu', 220, 1),
('Index4ID', 'Index4ID', N'Mã chỉ tiêu', 80, 0), ('Index4ID', 'Index4Name1', N'Tên chỉ tiêu', 220, 1), ('Index4ID', 'UMName', N'ĐVT', 60, 2);

-- Start-up rows of YP: the kinds of work of a worker on a report or wage sheet (AP_cmbSystemList FilterID KindID; the
-- screens leave out P9, T3, T4, T5), the find bars of the sheet screens (FindID = the grid's ID).
INSERT INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES
('KindID', 'P1', N'Công nhân chính', 'Main worker', 1), ('KindID', 'P2', N'Công nhân phụ', 'Assistant', 2),
('KindID', 'P3', N'Công nhân phụ 2', 'Assistant 2', 3), ('KindID', 'P9', N'Khác', 'Other', 4),
('KindID', 'T1', N'Tổ trưởng', 'Team leader', 5), ('KindID', 'T2', N'Tổ phó', 'Deputy leader', 6),
('KindID', 'T3', N'Quản đốc', 'Foreman', 7), ('KindID', 'T4', N'Kỹ thuật', 'Technician', 8), ('KindID', 'T5', N'Thống kê', 'Clerk', 9);

INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('YPR', 'DepartID', 'DepartID', 4, N'Bộ phận', 'Department', 'Like', 1), ('YPR', 'ApplyDate', 'ApplyDate', 3, N'Ngày áp dụng', 'Apply date', '>=', 2),
('YPR', 'CreatorID', 'CreatorID', 4, N'Người tạo', 'Creator', 'Like', 3);
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('YPP', 'ApplyDate', 'ApplyDate', 3, N'Ngày áp dụng', 'Apply date', '>=', 1), ('YPP', 'Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 2),
('YPP', 'CreatorID', 'CreatorID', 4, N'Người tạo', 'Creator', 'Like', 3),
('YPO', 'DepartID', 'DepartID', 4, N'Bộ phận', 'Department', 'Like', 1), ('YPO', 'WorkDate', 'WorkDate', 3, N'Ngày', 'Date', '>=', 2),
('YPO', 'CreatorID', 'CreatorID', 4, N'Người tạo', 'Creator', 'Like', 3);

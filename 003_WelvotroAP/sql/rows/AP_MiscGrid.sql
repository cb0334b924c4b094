-- The grid of a catalog row's users or a user's catalog rows with their rights (CL_frmUserAllow, GridID CLUA).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('CLUA', N'Phân quyền danh mục', 0, 0, 1, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColIndex, IsAllowEdit) VALUES
('CLUA', 'UserID', 'UserID', N'Tài khoản', 80, 4, 0, 0, 0), ('CLUA', 'UserName', 'UserName', N'Tên tài khoản', 150, 4, 0, 1, 0),
('CLUA', 'EntryID', 'EntryID', N'Mã', 80, 4, 0, 2, 0), ('CLUA', 'EntryName', 'EntryName', N'Tên', 200, 4, 0, 3, 0),
('CLUA', 'IsWrite', 'IsWrite', N'Được dùng', 70, 1, 5, 4, 1), ('CLUA', 'IsView', 'IsView', N'Được xem', 70, 1, 5, 5, 1);

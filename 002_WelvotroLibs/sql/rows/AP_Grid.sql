-- The search bar's own grid (JS_FindBar, GridID FindBar): field caption, compare function and the value typed, editable.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('FindBar', N'Điều kiện tìm', 0, 0, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColIndex, IsAllowEdit) VALUES
('FindBar', 'DataCaption', 'DataCaption', N'Điều kiện', 110, 4, 0, 0), ('FindBar', 'DataFunc', 'DataFunc', N'Hàm', 60, 4, 1, 1),
('FindBar', 'DataValue', 'DataValue', N'Giá trị', 130, 4, 2, 1);

-- The search bar's own grid (JS_FindBar, GridID FindBar): field caption, compare function and the value typed, editable.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('FindBar', N'Điều kiện tìm', 0, 0, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColIndex, IsAllowEdit) VALUES
('FindBar', 'DataCaption', 'DataCaption', N'Điều kiện', 110, 4, 0, 0), ('FindBar', 'DataFunc', 'DataFunc', N'Hàm', 60, 4, 1, 1),
('FindBar', 'DataValue', 'DataValue', N'Giá trị', 130, 4, 2, 1);

-- The user's column settings of a grid (AP_GridHide, GridID GridHide): caption, width, order, shown/hidden; the sheets of an Excel
-- file to import (AP_ImportExcel, ImpExcel); a form's Vietnamese and English texts (JS_LangForm, JSLG).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('GridHide', N'Ẩn/Hiện cột', 0, 0, 0, 0, 0), ('ImpExcel', N'Sheet Excel', 1, 0, 0, 0, 0), ('JSLG', N'Ngôn ngữ', 0, 0, 1, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColIndex, IsAllowEdit) VALUES
('GridHide', 'ColName', 'ColName', N'Cột', 100, 4, 0, 0, 0), ('GridHide', 'ColCaption', 'ColCaption', N'Tiêu đề', 160, 4, 0, 1, 1),
('GridHide', 'ColWidth', 'ColWidth', N'Rộng', 60, 1, 0, 2, 1), ('GridHide', 'ColIndex', 'ColIndex', N'Thứ tự', 60, 1, 0, 3, 1),
('GridHide', 'ColBand', 'ColBand', N'Nhóm cột', 60, 1, 0, 4, 1), ('GridHide', 'IsDenyVsb', 'IsDenyVsb', N'Cấm hiện', 60, 1, 5, 5, 1),
('GridHide', 'IsVisible', 'IsVisible', N'Hiện', 50, 1, 5, 6, 1), ('GridHide', 'IsGroup', 'IsGroup', N'Nhóm', 50, 1, 5, 7, 1),
('GridHide', 'IsFixed', 'IsFixed', N'Cố định', 50, 1, 5, 8, 1), ('GridHide', 'IsMerge', 'IsMerge', N'Gộp', 50, 1, 5, 9, 1),
('ImpExcel', 'TABLE_NAME', 'TABLE_NAME', N'Sheet', 250, 4, 0, 0, 0),
('JSLG', 'ContName', 'ContName', N'Vùng', 120, 4, 0, 0, 0), ('JSLG', 'CtrlName', 'CtrlName', N'Điều khiển', 120, 4, 0, 1, 0),
('JSLG', 'Text1', 'Text1', N'Tiếng Việt', 200, 4, 0, 2, 0), ('JSLG', 'Text2', 'Text2', N'Tiếng Anh', 200, 4, 0, 3, 1);

-- Grid layouts of FR's lists: the preview's templates (FRID), the Word templates (FWID), the manager's templates (FRL) and queries (FRSQL),
-- the language texts (FRLang: the second text is typed in) and the user's printer and order per template (FRU).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('FRID', N'Mẫu báo cáo', 1, 0, 0, 0, 0), ('FWID', N'Mẫu in Word', 1, 0, 0, 0, 0), ('FRL', N'Danh sách mẫu báo cáo', 1, 0, 1, 0, 0),
('FRSQL', N'Câu truy vấn', 1, 0, 0, 0, 0), ('FRLang', N'Ngôn ngữ mẫu báo cáo', 0, 0, 0, 0, 0), ('FRU', N'Máy in theo người dùng', 0, 0, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColIndex, IsAllowEdit) VALUES
('FRID', 'ReportName', 'ReportName', N'Tên mẫu', 200, 4, 0, 0), ('FRID', 'FileName', 'FileName', N'Tập tin', 150, 4, 1, 0),
('FWID', 'ReportName', 'ReportName', N'Tên mẫu', 200, 4, 0, 0), ('FWID', 'FileName', 'FileName', N'Tập tin', 150, 4, 1, 0),
('FRL', 'ReportID', 'ReportID', N'Mã báo cáo', 80, 4, 0, 0), ('FRL', 'ReportName1', 'ReportName1', N'Tên báo cáo', 200, 4, 1, 0),
('FRL', 'FolderName', 'FolderName', N'Thư mục', 80, 4, 2, 0), ('FRL', 'FileName', 'FileName', N'Tập tin', 150, 4, 3, 0), ('FRL', 'iRow', 'iRow', N'Thứ tự', 50, 1, 4, 0),
('FRSQL', 'DataID', 'DataID', N'Nguồn dữ liệu', 80, 4, 0, 0), ('FRSQL', 'SQLQuery', 'SQLQuery', N'Câu truy vấn', 300, 4, 1, 0), ('FRSQL', 'IsPivot', 'IsPivot', 'Pivot', 50, 1, 2, 0),
('FRLang', 'ObjectName', 'ObjectName', N'Đối tượng', 120, 4, 0, 0), ('FRLang', 'ObjectText1', 'ObjectText1', N'Tiếng Việt', 250, 4, 1, 0),
('FRLang', 'ObjectText2', 'ObjectText2', N'Tiếng Anh', 250, 4, 2, 1),
('FRU', 'ReportName', 'ReportName', N'Tên mẫu', 200, 4, 0, 0), ('FRU', 'FileName', 'FileName', N'Tập tin', 150, 4, 1, 0),
('FRU', 'Printer', 'Printer', N'Máy in', 200, 4, 2, 1), ('FRU', 'iRow', 'iRow', N'Thứ tự', 50, 1, 3, 1);

-- The grid of the synchronized stock check (MEQ).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('MEQ', N'Kiểm tra tồn kho đồng bộ', 1, 1, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsAllowEdit, IsVisible) VALUES
('MEQ', 'MItemID', 'MItemID', N'Nguyên liệu', 100, 4, 0, '', 0, 0, 0, 0, 1), ('MEQ', 'ItemName1', 'ItemName1', N'Tên nguyên liệu', 200, 4, 0, '', 1, 0, 0, 0, 1),
('MEQ', 'MColorID', 'MColorID', N'Màu', 60, 4, 0, '', 2, 0, 0, 0, 1), ('MEQ', 'MSizeID', 'MSizeID', N'Cỡ', 60, 4, 0, '', 3, 0, 0, 0, 1),
('MEQ', 'UMID1', 'UMID1', N'ĐVT', 50, 4, 0, '', 4, 0, 0, 0, 1), ('MEQ', 'QtyNorm', 'QtyNorm', N'Định mức', 90, 2, 0, 'N4', 5, 0, 0, 0, 1),
('MEQ', 'QtyUM1RQ', 'QtyUM1RQ', N'Cần dùng', 90, 2, 0, 'N2', 6, 0, 1, 0, 1), ('MEQ', 'QtyUM1ST', 'QtyUM1ST', N'Tồn kho', 90, 2, 0, 'N2', 7, 0, 1, 0, 1),
('MEQ', 'QtyUM1LK', 'QtyUM1LK', N'Thiếu', 90, 2, 0, 'N2', 8, 0, 1, 0, 1), ('MEQ', 'QtyFItem', 'QtyFItem', N'Đủ làm (SP)', 90, 2, 0, 'N0', 9, 0, 0, 0, 1);

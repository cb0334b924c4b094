-- Start-up rows: the grid of HT49's periods with their standard working days (HT_frmPeriodList).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly) VALUES ('HT49', N'HT: Công chuẩn tháng', 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('HT49', 'PeriodID', 'PeriodID', N'Kỳ', 80, 4, 0, '', 1, 0, 0, 1), ('HT49', 'Date1', 'Date1', N'Từ ngày', 90, 3, 0, '', 2, 0, 0, 1),
('HT49', 'Date2', 'Date2', N'Đến ngày', 90, 3, 0, '', 3, 0, 0, 1), ('HT49', 'WorkDay1', 'WorkDay1', N'Công chuẩn 1', 90, 2, 0, 'n1', 4, 0, 0, 1),
('HT49', 'WorkDay2', 'WorkDay2', N'Công chuẩn 2', 90, 2, 0, 'n1', 5, 0, 0, 1), ('HT49', 'WorkDay3', 'WorkDay3', N'Công chuẩn 3', 90, 2, 0, 'n1', 6, 0, 0, 1),
('HT49', 'WorkDay4', 'WorkDay4', N'Công chuẩn 4', 90, 2, 0, 'n1', 7, 0, 0, 1), ('HT49', 'WorkDay5', 'WorkDay5', N'Công chuẩn 5', 90, 2, 0, 'n1', 8, 0, 0, 1),
('HT49', 'WorkDay6', 'WorkDay6', N'Công chuẩn 6', 90, 2, 0, 'n1', 9, 0, 0, 1);

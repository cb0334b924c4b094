-- The requests' find bar (CB_frmRequire, FindID DP for DP and DR): the period, number, date and closed flag as CB_spRequire_Find
-- lists them.
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('DP', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('DP', 'DocumentID', 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 2),
('DP', 'DocumentDate', 'DocumentDate', 3, N'Ngày', 'Date', '=', 3), ('DP', 'iClosed', 'iClosed', 1, N'Đóng', 'Closed', '=', 4);

-- The journal's find bar (GA_frmEntry, FindID = menu code GJ): the period, number and date as GA_spEntry_Find lists them.
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('GJ', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('GJ', 'DocumentID', 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 2),
('GJ', 'DocumentDate', 'DocumentDate', 3, N'Ngày', 'Date', '=', 3);

-- The find bars of FA's lists (JS_FindBar FindID = menu code; FB's is FA's): the vouchers' period, number and date as
-- FA_pEntry_Find lists them, the count's (FST) as FA_spRecord_Find does, and the asset cards' code, name, branch and department.
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('FA', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('FA', 'DocumentID', 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 2),
('FA', 'DocumentDate', 'DocumentDate', 3, N'Ngày', 'Date', '=', 3),
('FE', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('FE', 'DocumentID', 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 2),
('FE', 'DocumentDate', 'DocumentDate', 3, N'Ngày', 'Date', '=', 3),
('FN', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('FN', 'DocumentID', 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 2),
('FN', 'DocumentDate', 'DocumentDate', 3, N'Ngày', 'Date', '=', 3),
('FS', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('FS', 'DocumentID', 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 2),
('FS', 'DocumentDate', 'DocumentDate', 3, N'Ngày', 'Date', '=', 3),
('FT', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('FT', 'DocumentID', 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 2),
('FT', 'DocumentDate', 'DocumentDate', 3, N'Ngày', 'Date', '=', 3),
('FST', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('FST', 'RecordID', 'RecordID', 4, N'Số biên bản', 'Number', 'Like', 2),
('FST', 'RecordDate', 'RecordDate', 3, N'Ngày', 'Date', '=', 3),
('FL', 'A.AssetID', 'AssetID', 4, N'Mã', 'Code', 'Like', 1), ('FL', 'A.AssetName1', 'AssetName1', 4, N'Tên', 'Name', 'Like', 2),
('FL', 'A.BranchID', 'BranchID', 4, N'Chi nhánh', 'Branch', 'Like', 3), ('FL', 'A.DepartID', 'DepartID', 4, N'Bộ phận', 'Department', 'Like', 4);

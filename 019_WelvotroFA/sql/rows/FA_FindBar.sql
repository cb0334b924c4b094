-- The find bars of FA's lists (JS_FindBar FindID = menu code; FB's is FA's): the vouchers' period, number and date as
-- FA_pEntry_Find lists them, the count's (FST) as FA_spRecord_Find does, and the asset cards' code, name, branch and department.
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow)
SELECT k.FindID, f.DataFind, f.DataFind, f.DataType, f.DataCaption1, f.DataCaption2, f.DataFunc, f.iRow
  FROM (SELECT 'FA' AS FindID UNION ALL SELECT 'FE' UNION ALL SELECT 'FN' UNION ALL SELECT 'FS' UNION ALL SELECT 'FT') k CROSS JOIN (
       SELECT 'PeriodID' AS DataFind, 4 AS DataType, N'Kỳ' AS DataCaption1, 'Period' AS DataCaption2, 'Like' AS DataFunc, 1 AS iRow
       UNION ALL SELECT 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 2
       UNION ALL SELECT 'DocumentDate', 3, N'Ngày', 'Date', '=', 3) f;
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('FST', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('FST', 'RecordID', 'RecordID', 4, N'Số biên bản', 'Number', 'Like', 2),
('FST', 'RecordDate', 'RecordDate', 3, N'Ngày', 'Date', '=', 3),
('FL', 'A.AssetID', 'AssetID', 4, N'Mã', 'Code', 'Like', 1), ('FL', 'A.AssetName1', 'AssetName1', 4, N'Tên', 'Name', 'Like', 2),
('FL', 'A.BranchID', 'BranchID', 4, N'Chi nhánh', 'Branch', 'Like', 3), ('FL', 'A.DepartID', 'DepartID', 4, N'Bộ phận', 'Department', 'Like', 4);

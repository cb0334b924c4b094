-- The find bars of MZ's lists (JS_FindBar FindID = menu code): the unfinished products (MZ11) and the norm price lists (MZ12), by
-- period (the screens' default), branch and description, as MZ_spUnfinished_Find and MZ_spInputUnit_Find list them.
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('MZ11', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('MZ11', 'BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 2),
('MZ11', 'Memo1', 'Memo1', 4, N'Diễn giải', 'Description', 'Like', 3),
('MZ12', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('MZ12', 'BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 2),
('MZ12', 'Memo1', 'Memo1', 4, N'Diễn giải', 'Description', 'Like', 3);

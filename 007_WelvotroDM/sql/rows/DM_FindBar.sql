-- The find bar of DMI's list of interest runs (JS_FindBar FindID = menu code), as DM_spInterest_Find lists them: the period, the account, the run's end.
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('DMI', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('DMI', 'DebtAcctID', 'DebtAcctID', 4, N'Tài khoản', 'Account', 'Like', 2),
('DMI', 'Date2', 'Date2', 3, N'Đến ngày', 'To date', '=', 3);

-- The search bar's fields of the AD lists (JS_FindBar, FindID = menu code; DataType 3 date, 5 yes/no, else text).
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('ADB', 'BranchID', 'BranchID', 4, N'Mã đơn vị', 'Branch', 'Like', 1), ('ADB', 'BranchName1', 'BranchName1', 4, N'Tên đơn vị', 'Branch name', 'Like', 2),
('ADU', 'UserID', 'UserID', 4, N'Tài khoản', 'User', 'Like', 1), ('ADU', 'UserName', 'UserName', 4, N'Tên tài khoản', 'User name', 'Like', 2),
('ADU', 'IsLocked', 'IsLocked', 5, N'Khóa', 'Locked', '=', 3),
('ADLG', 'UserID', 'UserID', 4, N'Tài khoản', 'User', 'Like', 1), ('ADLG', 'MenuID', 'MenuID', 4, N'Mã menu', 'Menu', 'Like', 2),
('ADLG', 'RunDate', 'RunDate', 3, N'Ngày', 'Date', '>=', 3);

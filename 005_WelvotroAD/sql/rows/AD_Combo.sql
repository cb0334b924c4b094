-- The columns of the AD pickers (JS_Combo ComboID: the code, then its name), as AD_spModuleList_Find, AD_spBranchList_Find/_Allow, AD_spUserList_Find, AD_spTransList_Find, AD_spPeriodList and AD_tblUserLine return them.
INSERT INTO AP_tblCombo (ComboID, ColField, ColCaption, ColWidth, ColIndex) VALUES
('ModuleID', 'ModuleID', N'Mã', 50, 0), ('ModuleID', 'ModuleName', N'Phân hệ', 150, 1),
('BranchID', 'BranchID', N'Mã', 60, 0), ('BranchID', 'BranchName', N'Đơn vị', 200, 1),
('UserID', 'UserID', N'Tài khoản', 80, 0), ('UserID', 'UserName', N'Tên tài khoản', 180, 1),
('TransID', 'TransID', N'Mã', 50, 0), ('TransID', 'TransName', N'Nghiệp vụ', 200, 1),
('PeriodID', 'PeriodID', N'Kỳ', 70, 0), ('PeriodID', 'PeriodName', N'Tên kỳ', 100, 1),
('LineID', 'LineID', N'Line', 50, 0), ('LineID', 'LineName', N'Tên line', 150, 1);

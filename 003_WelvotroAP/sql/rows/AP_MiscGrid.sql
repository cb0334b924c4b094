-- The grid of a catalog row's users or a user's catalog rows with their rights (CL_frmUserAllow, GridID CLUA).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('CLUA', N'Phân quyền danh mục', 0, 0, 1, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColIndex, IsAllowEdit) VALUES
('CLUA', 'UserID', 'UserID', N'Tài khoản', 80, 4, 0, 0, 0), ('CLUA', 'UserName', 'UserName', N'Tên tài khoản', 150, 4, 0, 1, 0),
('CLUA', 'EntryID', 'EntryID', N'Mã', 80, 4, 0, 2, 0), ('CLUA', 'EntryName', 'EntryName', N'Tên', 200, 4, 0, 3, 0),
('CLUA', 'IsWrite', 'IsWrite', N'Được dùng', 70, 1, 5, 4, 1), ('CLUA', 'IsView', 'IsView', N'Được xem', 70, 1, 5, 5, 1);

-- The rules of a voucher (AP_clsFramework's SubData, AP_spFrame2Sub_Get: GridID APFRW) as its Setup dialog shows them
-- (PM_frmFrameworkPO and the others, SM_frmFrameworkSI/ST, which name the f... columns).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('APFRW', N'Thiết lập thông số nghiệp vụ', 0, 0, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColIndex, IsAllowEdit) VALUES
('APFRW', 'CodeID', 'CodeID', N'Mã', 60, 4, 0, 0, 0), ('APFRW', 'CodeName', 'CodeName', N'Nghiệp vụ', 250, 4, 0, 1, 0),
('APFRW', 'IsDisable', 'IsDisable', N'Không dùng', 70, 1, 5, 2, 1), ('APFRW', 'fQtyLess', 'fQtyLess', N'Cho ít hơn (%)', 90, 2, 0, 3, 1),
('APFRW', 'fQtyMore', 'fQtyMore', N'Cho nhiều hơn (%)', 90, 2, 0, 4, 1), ('APFRW', 'fMarginPlus', 'fMarginPlus', N'Cộng biên', 80, 2, 0, 5, 1),
('APFRW', 'fChangeItem', 'fChangeItem', N'Cho đổi hàng', 80, 2, 0, 6, 1), ('APFRW', 'fChangeUnit', 'fChangeUnit', N'Cho đổi đơn vị', 80, 2, 0, 7, 1),
('APFRW', 'fFarDevDate', 'fFarDevDate', N'Cho giao trễ hạn', 90, 2, 0, 8, 1), ('APFRW', 'fFarDeadDate', 'fFarDeadDate', N'Cho giao trễ SO', 90, 2, 0, 9, 1);

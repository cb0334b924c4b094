-- The debt documents' numbering (AD_clsTransCode on TransID DM) and the grids of AP_frmDebtBal (DMB, banded: the document in the
-- fixed band, the rest scrolling; AP_frmDebtBal.Grid moves the balance and other columns into its own bands) and AP_frmExcelUpdate (APEU).
INSERT INTO AP_tblEntryMap (TransID, TblName, IDName, DateName) VALUES ('DM', 'DM_tblDebtList', 'RefID', 'RefDate');
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('DMB', N'Số dư chứng từ công nợ', 1, 0, 1, 0, 1),
('APEU', N'Cột cập nhật từ Excel', 1, 0, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsVisible) VALUES
('DMB', 'DebtID', 'DebtID', 'DebtID', 80, 4, 0, '', 0, 0, 0, 0),
('DMB', 'RefID', 'RefID', N'Số chứng từ', 100, 4, 0, '', 1, 0, 0, 1),
('DMB', 'RefDate', 'RefDate', N'Ngày chứng từ', 80, 3, 0, '', 2, 0, 0, 1),
('DMB', 'DebtDate', 'DebtDate', N'Ngày công nợ', 80, 3, 0, '', 3, 1, 0, 1),
('DMB', 'DebtAcctID', 'DebtAcctID', N'Tài khoản', 70, 4, 0, '', 4, 1, 0, 1),
('DMB', 'DebtObjID', 'DebtObjID', N'Đối tượng', 80, 4, 0, '', 5, 1, 0, 1),
('DMB', 'InvNo', 'InvNo', N'Số hóa đơn', 90, 4, 0, '', 6, 1, 0, 1),
('DMB', 'OrglID', 'OrglID', N'Loại tiền', 50, 4, 0, '', 7, 1, 0, 1),
('DMB', 'OrglRate', 'OrglRate', N'Tỷ giá', 70, 2, 0, 'R', 8, 1, 0, 1),
('DMB', 'OrglBal', 'OrglBal', N'Số dư nguyên tệ', 110, 2, 0, 'O', 9, 1, 1, 1),
('DMB', 'BaseBal', 'BaseBal', N'Số dư', 110, 2, 0, 'B', 10, 1, 1, 1),
('DMB', 'PeriodID', 'PeriodID', N'Kỳ', 60, 4, 0, '', 11, 1, 0, 1),
('DMB', 'TransID', 'TransID', N'Nghiệp vụ', 50, 4, 0, '', 12, 1, 0, 1),
('DMB', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 13, 1, 0, 1),
('DMB', 'iData', 'iData', N'Dữ liệu', 40, 1, 0, '', 14, 1, 0, 1),
('DMB', 'ProjID', 'ProjID', N'Công trình', 80, 4, 0, '', 15, 1, 0, 1),
('DMB', 'DisDate', 'DisDate', N'Hạn chiết khấu', 80, 3, 0, '', 16, 1, 0, 1),
('DMB', 'DueDate', 'DueDate', N'Hạn thanh toán', 80, 3, 0, '', 17, 1, 0, 1),
('DMB', 'DisPer', 'DisPer', N'% chiết khấu', 60, 2, 0, '', 18, 1, 0, 1),
('DMB', 'InvDate', 'InvDate', N'Ngày hóa đơn', 80, 3, 0, '', 19, 1, 0, 1),
('DMB', 'InvRemark', 'InvRemark', N'Diễn giải', 200, 4, 0, '', 20, 1, 0, 1),
('APEU', 'ColField', 'ColField', N'Cột', 150, 4, 0, '', 0, 0, 0, 1),
('APEU', 'GridCaption', 'GridCaption', N'Tên cột', 300, 4, 0, '', 1, 0, 0, 1);

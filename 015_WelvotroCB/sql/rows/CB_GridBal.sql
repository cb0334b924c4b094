-- The grid of the cash balances now (CB_frmInstantBal, CBBal; rows from CB_spInstantBal_Load).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('CBBal', N'Số dư tiền tức thời', 1, 1, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsVisible) VALUES
('CBBal', 'CashAcctID', 'CashAcctID', N'Tài khoản', 90, 4, 0, '', 0, 0, 1), ('CBBal', 'AccountName1', 'AccountName1', N'Tên tài khoản', 250, 4, 0, '', 1, 0, 1),
('CBBal', 'OrglID', 'OrglID', N'Loại tiền', 60, 4, 0, '', 2, 0, 1), ('CBBal', 'OrglBal', 'OrglBal', N'Số dư nguyên tệ', 120, 2, 0, 'O', 3, 0, 1),
('CBBal', 'BaseBal', 'BaseBal', N'Số dư', 120, 2, 0, 'B', 4, 1, 1);

-- Start-up rows: CL's code lists (iAccount: the kinds of account that the other parts' account filters name by number).
INSERT INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES
('iAccount', '0', N'Hàng tồn kho', 'Inventory', 1), ('iAccount', '1', N'Tiền', 'Cash and bank', 2), ('iAccount', '2', N'Phải thu', 'Receivable', 3),
('iAccount', '3', N'Phải trả', 'Payable', 4), ('iAccount', '4', N'Thuế GTGT', 'VAT', 5), ('iAccount', '5', N'Thành phẩm', 'Finished goods', 6),
('iAccount', '6', N'Doanh thu', 'Revenue', 7), ('iAccount', '7', N'Chi phí', 'Expense', 8), ('iAccount', '8', N'Chi phí SXKD dở dang', 'Work in progress', 9),
('iAccount', '9', N'Khác', 'Other', 10);

-- Start-up rows: CL's code lists (iAccount: the kinds of account that the other parts' account filters name by number;
-- 3 the debt accounts kept by object, receivable and payable alike, that DM's documents and reports read; 2 the other debt accounts,
-- which the debt pickers offer beside them and only the vendor sets: CL_frmAccountList leaves 2 out for the user).
INSERT INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES
('iAccount', '0', N'Hàng tồn kho', 'Inventory', 1), ('iAccount', '1', N'Tiền', 'Cash and bank', 2), ('iAccount', '2', N'Công nợ khác', 'Other debts', 3),
('iAccount', '3', N'Công nợ theo đối tượng', 'Debts by object', 4), ('iAccount', '4', N'Thuế GTGT', 'VAT', 5), ('iAccount', '5', N'Thành phẩm', 'Finished goods', 6),
('iAccount', '6', N'Doanh thu', 'Revenue', 7), ('iAccount', '7', N'Chi phí', 'Expense', 8), ('iAccount', '8', N'Chi phí SXKD dở dang', 'Work in progress', 9),
('iAccount', '9', N'Khác', 'Other', 10);
-- The other code lists of CL's screens (item, store, import/export mode, purchase type, payment day rules, VAT forms and groups, auto-code parts).
INSERT INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES
('iItem', '0', N'Hàng hóa', 'Goods', 1), ('iItem', '1', N'Nguyên liệu', 'Raw material', 2), ('iItem', '2', N'Vật liệu phụ', 'Supplies', 3),
('iItem', '3', N'Công cụ dụng cụ', 'Tools', 4), ('iItem', '4', N'Bao bì', 'Packing', 5), ('iItem', '5', N'Phụ tùng', 'Spare parts', 6),
('iItem', '6', N'Dịch vụ', 'Service', 7), ('iItem', '7', N'Thành phẩm', 'Finished goods', 8), ('iItem', '8', N'Bán thành phẩm', 'Semi-finished goods', 9),
('iItem', '9', N'Phế liệu', 'Scrap', 10),
('iStore', '0', N'Kho hàng hóa', 'Goods store', 1), ('iStore', '1', N'Kho gia công', 'Outsourcing store', 2), ('iStore', '2', N'Kho ký gửi', 'Consignment store', 3),
('iStore', '3', N'Kho công cụ', 'Tools store', 4), ('iStore', '4', N'Kho trung chuyển', 'Transit store', 5), ('iStore', '5', N'Kho bán thành phẩm', 'Semi-finished store', 6),
('iStore', '6', N'Kho thành phẩm', 'Finished goods store', 7), ('iStore', '7', N'Kho nguyên liệu', 'Material store', 8), ('iStore', '8', N'Kho vật tư', 'Supplies store', 9),
('iStore', '9', N'Kho khác', 'Other store', 10),
('iIEMode', '1', N'Nhập', 'Import', 1), ('iIEMode', '2', N'Xuất', 'Export', 2),
('iPRType', '0', N'Mua trong nước', 'Domestic', 1), ('iPRType', '1', N'Nhập khẩu', 'Import', 2), ('iPRType', '2', N'Dịch vụ', 'Service', 3), ('iPRType', '3', N'Khác', 'Other', 4),
('CLM1', 'D0', N'Ngày chứng từ', 'Document date', 1), ('CLM1', 'D1', N'Sau số ngày', 'Days after', 2), ('CLM1', 'D2', N'Ngày cố định trong tháng', 'Day of month', 3), ('CLM1', 'D3', N'Cuối tháng', 'Month end', 4),
('CLM2', 'D0', N'Ngày chứng từ', 'Document date', 1), ('CLM2', 'D1', N'Sau số ngày', 'Days after', 2), ('CLM2', 'D2', N'Ngày cố định trong tháng', 'Day of month', 3), ('CLM2', 'D3', N'Cuối tháng', 'Month end', 4),
('VatFormID', '01GTKT', N'Hóa đơn giá trị gia tăng', 'VAT invoice', 1), ('VatFormID', '02GTTT', N'Hóa đơn bán hàng', 'Sales invoice', 2), ('VatFormID', '00', N'Không hóa đơn', 'No invoice', 3),
('VatGroupID', 'R1', N'Hàng hóa, dịch vụ bán ra', 'Sales', 1), ('VatGroupID', 'V1', N'Hàng hóa, dịch vụ mua vào', 'Purchases', 2),
('AutoType', '1', N'Chuỗi cố định', 'Fixed text', 1), ('AutoType', '2', N'Chuỗi theo nhóm', 'Group text', 2), ('AutoType', '3', N'Số thứ tự', 'Sequence number', 3);

-- The code lists that the code itself names (iData: AP_iData's books; iApp 1-3 and iClosed 0/1 as the screens test them; Periodic: AP_ucPeriodic's cycles; ScrapID: the units), and the columns of their combo (ComboID FilterID: the code, then its name).
INSERT INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES
('iData', '0', N'Quản trị', 'Management', 1), ('iData', '1', N'Chung', 'Common', 2), ('iData', '2', N'Tài chính', 'Financial', 3),
('iApp', '1', N'Chờ duyệt', 'Pending', 1), ('iApp', '2', N'Đang duyệt', 'In approval', 2), ('iApp', '3', N'Đã duyệt', 'Approved', 3),
('iClosed', '0', N'Đang mở', 'Open', 1), ('iClosed', '1', N'Đã đóng', 'Closed', 2),
('Periodic', 'M', N'Tháng', 'Month', 1), ('Periodic', 'Q', N'Quý', 'Quarter', 2), ('Periodic', 'H', N'Nửa năm', 'Half-year', 3), ('Periodic', 'Y', N'Năm', 'Year', 4),
('ScrapID', 'UM1', N'Đơn vị tính 1', 'Unit 1', 1), ('ScrapID', 'UM2', N'Đơn vị tính 2', 'Unit 2', 2), ('ScrapID', 'UM3', N'Đơn vị tính 3', 'Unit 3', 3);
INSERT INTO AP_tblCombo (ComboID, ColField, ColCaption, ColWidth, ColIndex) VALUES
('FilterID', 'CodeID', N'Mã', 50, 0), ('FilterID', 'CodeName', N'Tên', 150, 1);
INSERT INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES
('iAuto', '0', N'Ký tự', 'Text', 0), ('iAuto', '1', N'Loại dữ liệu', 'Data set', 1), ('iAuto', '2', N'Đơn vị', 'Branch', 2),
('iAuto', '3', N'Nghiệp vụ', 'Transaction', 3), ('iAuto', '4', N'Ngày', 'Date', 4), ('iAuto', '5', N'Đối tượng', 'Object', 5),
('iAuto', '6', N'Tài khoản ngân hàng', 'Bank account', 6), ('iAuto', '7', N'Danh mục', 'List', 7), ('iAuto', '9', N'Mã riêng', 'Custom', 9);
-- MethodFA (ADS, OT_ucSetup): how an asset's first month of use is depreciated; MZ_tblSetup keeps the code (04 by default).
INSERT INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES
('MethodFA', '01', N'Tính đủ tháng', 'Whole month', 1), ('MethodFA', '02', N'Tính từ tháng sau', 'From the next month', 2),
('MethodFA', '03', N'Tính nửa tháng', 'Half a month', 3), ('MethodFA', '04', N'Tính theo số ngày sử dụng', 'By the days in use', 4);

-- The discount (SDM) and commission (SPC) policies and the selling costs (SRC): find bars, lists, lines (…I), the discount policy's
-- customers (SDMO) and its picker's two grids (SDM12, SDM03), the commission policy combo (ComboID SPC), and the policies' lists.
INSERT IGNORE INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES
('CalcIDD', 'C01', N'Chiết khấu theo đơn giá từ số lượng', 'Unit discount from a quantity', 1),
('CalcIDD', 'C02', N'Chiết khấu % theo mặt hàng', 'Percent by item', 2),
('CalcIDD', 'C03', N'Chiết khấu % theo giá trị đơn hàng', 'Percent of the order value', 3),
('ApplyIDC', 'M01', N'Áp dụng chung', 'General', 1),
('CalcIDC', 'C04', N'Hoa hồng % theo doanh số mặt hàng', 'Percent of item sales', 1),
('CalcIDC', 'C06', N'Hoa hồng % theo tổng doanh số', 'Percent of all sales', 2);
INSERT INTO AP_tblCombo (ComboID, ColField, ColCaption, ColWidth, ColIndex) VALUES
('SPC', 'MatrixID', N'Số chính sách', 100, 0), ('SPC', 'Memo1', N'Diễn giải', 250, 1);
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('SDM', 'MatrixID', 'MatrixID', 4, N'Số chính sách', 'Number', 'Like', 1), ('SDM', 'Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 2),
('SDM', 'Date2', 'Date2', 3, N'Đến ngày', 'To', '>=', 3), ('SDM', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 4),
('SPC', 'MatrixID', 'MatrixID', 4, N'Số chính sách', 'Number', 'Like', 1), ('SPC', 'Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 2),
('SPC', 'Date2', 'Date2', 3, N'Đến ngày', 'To', '>=', 3), ('SPC', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 4),
('SRC', 'DocumentID', 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 1), ('SRC', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', '=', 2),
('SRC', 'Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 3);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('SDM', N'Chính sách chiết khấu', 1, 1, 1, 0, 1), ('SDMI', N'Chính sách chiết khấu: mặt hàng', 0, 0, 0, 0, 1),
('SDMO', N'Chính sách chiết khấu: khách hàng', 0, 0, 0, 0, 1), ('SDM12', N'Chiết khấu theo mặt hàng', 1, 0, 0, 0, 1),
('SDM03', N'Chiết khấu theo giá trị', 1, 0, 0, 0, 1),
('SPC', N'Chính sách hoa hồng', 1, 1, 1, 0, 1), ('SPCI', N'Chính sách hoa hồng: chi tiết', 0, 0, 0, 0, 1),
('SRC', N'Chi phí bán hàng', 1, 1, 1, 0, 1), ('SRCI', N'Chi phí bán hàng: chi tiết', 0, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('SDM', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('SDM', 'MatrixID', 'MatrixID', N'Số chính sách', 100, 4, 0, '', 1, 0, 0, 1),
('SDM', 'Date1', 'Date1', N'Từ ngày', 80, 3, 0, '', 2, 0, 0, 1), ('SDM', 'Date2', 'Date2', N'Đến ngày', 80, 3, 0, '', 3, 0, 0, 1),
('SDM', 'CalcID', 'CalcID', N'Cách tính', 60, 4, 0, '', 4, 0, 0, 1), ('SDM', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 5, 0, 0, 1),
('SDM', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 6, 0, 0, 1), ('SDM', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 7, 0, 0, 1),
('SDMI', 'ItemID', 'ItemID', N'Mặt hàng', 150, 4, 10, '', 0, 0, 1, 1), ('SDMI', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 220, 4, 0, '', 1, 0, 0, 1),
('SDMI', 'ColorID', 'ColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 1), ('SDMI', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 1),
('SDMI', 'QtyUM1', 'QtyUM1', N'SL từ (Đvt 1)', 90, 2, 2, 'Q', 4, 0, 1, 1), ('SDMI', 'QtyUM2', 'QtyUM2', N'SL từ (Đvt 2)', 90, 2, 2, 'Q', 5, 0, 1, 1),
('SDMI', 'UnitDis1', 'UnitDis1', N'Giá theo Đvt 1', 100, 2, 2, 'U', 6, 0, 1, 1), ('SDMI', 'UnitDis2', 'UnitDis2', N'Giá theo Đvt 2', 100, 2, 2, 'U', 7, 0, 1, 1),
('SDMI', 'BaseAmt', 'BaseAmt', N'Giá trị từ', 110, 2, 2, 'B', 8, 0, 1, 1), ('SDMI', 'PerDis', 'PerDis', N'% chiết khấu', 80, 2, 2, 'N2', 9, 0, 1, 1),
('SDMO', 'ObjectID', 'ObjectID', N'Khách hàng', 120, 4, 10, '', 0, 0, 1, 1), ('SDMO', 'ObjectName1', 'ObjectName1', N'Tên khách hàng', 250, 4, 0, '', 1, 0, 0, 1),
('SDM12', 'MatrixID', 'MatrixID', N'Chính sách', 90, 4, 0, '', 0, 0, 0, 1), ('SDM12', 'ItemID', 'ItemID', N'Mặt hàng', 120, 4, 0, '', 1, 0, 0, 1),
('SDM12', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 2, 0, 0, 1), ('SDM12', 'ColorID', 'ColorID', N'Màu', 60, 4, 0, '', 3, 0, 0, 1),
('SDM12', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 0, '', 4, 0, 0, 1), ('SDM12', 'UnitDis1', 'UnitDis1', N'Giá theo Đvt 1', 100, 2, 0, 'U', 5, 0, 0, 1),
('SDM12', 'UnitDis2', 'UnitDis2', N'Giá theo Đvt 2', 100, 2, 0, 'U', 6, 0, 0, 1), ('SDM12', 'PerDis', 'PerDis', N'% chiết khấu', 80, 2, 0, 'N2', 7, 0, 0, 1),
('SDM03', 'MatrixID', 'MatrixID', N'Chính sách', 90, 4, 0, '', 0, 0, 0, 1), ('SDM03', 'ItemID', 'ItemID', N'Mặt hàng chiết khấu', 120, 4, 0, '', 1, 0, 0, 1),
('SDM03', 'ItemName1', 'ItemName1', N'Tên', 200, 4, 0, '', 2, 0, 0, 1), ('SDM03', 'BaseAmt', 'BaseAmt', N'Giá trị từ', 110, 2, 0, 'B', 3, 0, 0, 1),
('SDM03', 'PerDis', 'PerDis', N'% chiết khấu', 80, 2, 0, 'N2', 4, 0, 0, 1),
('SPC', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('SPC', 'MatrixID', 'MatrixID', N'Số chính sách', 100, 4, 0, '', 1, 0, 0, 1),
('SPC', 'Date1', 'Date1', N'Từ ngày', 80, 3, 0, '', 2, 0, 0, 1), ('SPC', 'Date2', 'Date2', N'Đến ngày', 80, 3, 0, '', 3, 0, 0, 1),
('SPC', 'CalcID', 'CalcID', N'Cách tính', 60, 4, 0, '', 4, 0, 0, 1), ('SPC', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 5, 0, 0, 1),
('SPC', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 6, 0, 0, 1), ('SPC', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 7, 0, 0, 1),
('SPCI', 'ReceiverID', 'ReceiverID', N'Người nhận', 110, 4, 10, '', 0, 0, 1, 1), ('SPCI', 'ReceiverName1', 'ReceiverName1', N'Tên người nhận', 180, 4, 0, '', 1, 0, 0, 1),
('SPCI', 'ObjGrpID', 'ObjGrpID', N'Nhóm khách', 80, 4, 6, '', 2, 0, 1, 1), ('SPCI', 'ObjectID', 'ObjectID', N'Khách hàng', 110, 4, 10, '', 3, 0, 1, 1),
('SPCI', 'ObjectName1', 'ObjectName1', N'Tên khách hàng', 180, 4, 0, '', 4, 0, 0, 1), ('SPCI', 'ItemGrpID', 'ItemGrpID', N'Nhóm hàng', 80, 4, 6, '', 5, 0, 1, 1),
('SPCI', 'ItemID', 'ItemID', N'Mặt hàng', 120, 4, 10, '', 6, 0, 1, 1), ('SPCI', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 180, 4, 0, '', 7, 0, 0, 1),
('SPCI', 'ColorID', 'ColorID', N'Màu', 60, 4, 10, '', 8, 0, 1, 1), ('SPCI', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 10, '', 9, 0, 1, 1),
('SPCI', 'SaleValue', 'SaleValue', N'Doanh số từ', 110, 2, 2, 'B', 10, 0, 1, 1), ('SPCI', 'SaleCom', 'SaleCom', N'% hoa hồng', 80, 2, 2, 'N2', 11, 0, 1, 1),
('SRC', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('SRC', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 1, 0, 0, 1),
('SRC', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1), ('SRC', 'MatrixID', 'MatrixID', N'Chính sách', 90, 4, 0, '', 3, 0, 0, 1),
('SRC', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 4, 0, 0, 1), ('SRC', 'Date1', 'Date1', N'Từ ngày', 80, 3, 0, '', 5, 0, 0, 1),
('SRC', 'Date2', 'Date2', N'Đến ngày', 80, 3, 0, '', 6, 0, 0, 1), ('SRC', 'ComAmt', 'ComAmt', N'Hoa hồng', 110, 2, 0, 'B', 7, 1, 0, 1),
('SRC', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 8, 0, 0, 1),
('SRCI', 'ReceiverID', 'ReceiverID', N'Người nhận', 110, 4, 0, '', 0, 0, 1, 1), ('SRCI', 'ReceiverName1', 'ReceiverName1', N'Tên người nhận', 180, 4, 0, '', 1, 0, 0, 1),
('SRCI', 'DocumentID', 'DocumentID', N'Phiếu bán hàng', 100, 4, 0, '', 2, 0, 0, 1), ('SRCI', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 3, 0, 0, 1),
('SRCI', 'ItemID', 'ItemID', N'Mặt hàng', 110, 4, 0, '', 4, 0, 0, 1), ('SRCI', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 180, 4, 0, '', 5, 0, 0, 1),
('SRCI', 'SaleQty', 'SaleQty', N'Số lượng', 90, 2, 2, 'Q', 6, 1, 1, 1), ('SRCI', 'SaleAmt', 'SaleAmt', N'Doanh số', 110, 2, 2, 'B', 7, 1, 1, 1),
('SRCI', 'SaleCom', 'SaleCom', N'% hoa hồng', 80, 2, 2, 'N2', 8, 0, 1, 1), ('SRCI', 'ComAmt', 'ComAmt', N'Hoa hồng', 110, 2, 2, 'B', 9, 1, 1, 1);

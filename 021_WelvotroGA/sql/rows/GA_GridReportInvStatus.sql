-- The banded layouts of the invoice status lists GA33-GA38: the document (or object) in the fixed band; the screens put the
-- figures in bands of their own by field name.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('GA33', N'Bảng kê hóa đơn VCNB', 1, 1, 1, 1, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA33', 'MRowID', 'MRowID', N'MRowID', 100, 4, 0, '', 0, 0, 0, 0), ('GA33', 'TransID', 'TransID', N'Loại', 100, 4, 0, '', 1, 0, 1, 0),
('GA33', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 2, 0, 1, 1), ('GA33', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 3, 0, 1, 1),
('GA33', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 4, 0, 0, 1), ('GA33', 'ItemName1', 'ItemName1', N'Tên hàng', 200, 4, 0, '', 5, 0, 0, 1),
('GA33', 'StoreID1', 'StoreID1', N'Kho xuất', 100, 4, 0, '', 6, 0, 0, 1), ('GA33', 'StoreID2', 'StoreID2', N'Kho nhập', 100, 4, 0, '', 7, 0, 0, 1),
('GA33', 'UM1Name', 'UM1Name', N'ĐVT', 100, 4, 0, '', 8, 0, 0, 1), ('GA33', 'QtyUM1', 'QtyUM1', N'Số lượng', 100, 2, 0, 'N2', 9, 1, 0, 1),
('GA33', 'UM2Name', 'UM2Name', N'ĐVT', 100, 4, 0, '', 10, 0, 0, 1), ('GA33', 'QtyUM2', 'QtyUM2', N'Số lượng', 100, 2, 0, 'N2', 11, 1, 0, 1),
('GA33', 'UM3Name', 'UM3Name', N'ĐVT', 100, 4, 0, '', 12, 0, 0, 1), ('GA33', 'QtyUM3', 'QtyUM3', N'Số lượng', 100, 2, 0, 'N2', 13, 1, 0, 1),
('GA33', 'CostAmt', 'CostAmt', N'Giá vốn', 100, 2, 0, 'B', 14, 1, 0, 1), ('GA33', 'ObjectID', 'ObjectID', N'Mã đối tượng', 100, 4, 0, '', 15, 0, 0, 0),
('GA33', 'ObjectName1', 'ObjectName1', N'Đối tượng', 200, 4, 0, '', 16, 0, 0, 1), ('GA33', 'InvForm', 'InvForm', N'Mẫu số', 100, 4, 0, '', 17, 0, 0, 1),
('GA33', 'InvSeri', 'InvSeri', N'Ký hiệu', 100, 4, 0, '', 18, 0, 0, 1), ('GA33', 'InvNo', 'InvNo', N'Số hóa đơn', 100, 4, 0, '', 19, 0, 0, 1),
('GA33', 'InvDate', 'InvDate', N'Ngày hóa đơn', 80, 3, 0, '', 20, 0, 0, 1);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('GA34', N'Phiếu mua hàng: Tình trạng nhận hóa đơn', 1, 1, 1, 1, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA34', 'MRowID', 'MRowID', N'MRowID', 100, 4, 0, '', 0, 0, 0, 0), ('GA34', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 1, 0, 1, 1),
('GA34', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 2, 0, 1, 1), ('GA34', 'ObjectID', 'ObjectID', N'Mã đối tượng', 100, 4, 0, '', 3, 0, 1, 1),
('GA34', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 4, 0, 0, 1), ('GA34', 'ItemName1', 'ItemName1', N'Tên hàng', 200, 4, 0, '', 5, 0, 0, 1),
('GA34', 'UMID', 'UMID', N'ĐVT', 100, 4, 0, '', 6, 0, 0, 1), ('GA34', 'VatID', 'VatID', N'Thuế suất', 100, 4, 0, '', 7, 0, 0, 1),
('GA34', 'QtyUMPI', 'QtyUMPI', N'Số lượng', 100, 2, 0, 'N2', 8, 1, 0, 1), ('GA34', 'BaseAmtBefVatPI', 'BaseAmtBefVatPI', N'Tiền trước thuế', 100, 2, 0, 'B', 9, 1, 0, 1),
('GA34', 'BaseAmtVatPI', 'BaseAmtVatPI', N'Tiền thuế', 100, 2, 0, 'B', 10, 1, 0, 1), ('GA34', 'QtyUMPV', 'QtyUMPV', N'Số lượng', 100, 2, 0, 'N2', 11, 1, 0, 1),
('GA34', 'BaseAmtBefVatPV', 'BaseAmtBefVatPV', N'Tiền trước thuế', 100, 2, 0, 'B', 12, 1, 0, 1), ('GA34', 'BaseAmtVatPV', 'BaseAmtVatPV', N'Tiền thuế', 100, 2, 0, 'B', 13, 1, 0, 1),
('GA34', 'QtyUMRM', 'QtyUMRM', N'Số lượng', 100, 2, 0, 'N2', 14, 1, 0, 1), ('GA34', 'BaseAmtBefVatRM', 'BaseAmtBefVatRM', N'Tiền trước thuế', 100, 2, 0, 'B', 15, 1, 0, 1),
('GA34', 'BaseAmtVatRM', 'BaseAmtVatRM', N'Tiền thuế', 100, 2, 0, 'B', 16, 1, 0, 1), ('GA34', 'TransID', 'TransID', N'Loại', 100, 4, 0, '', 17, 0, 0, 1),
('GA34', 'iData', 'iData', N'Dữ liệu', 60, 1, 0, '', 18, 0, 0, 1), ('GA34', 'InvNo', 'InvNo', N'Số hóa đơn', 100, 4, 0, '', 19, 0, 0, 1),
('GA34', 'InvSeri', 'InvSeri', N'Ký hiệu', 100, 4, 0, '', 20, 0, 0, 1), ('GA34', 'ObjectName1', 'ObjectName1', N'Đối tượng', 200, 4, 0, '', 21, 0, 0, 1);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('GA35', N'Phiếu nhập GC: Tình trạng nhận hóa đơn', 1, 1, 1, 1, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA35', 'MRowID', 'MRowID', N'MRowID', 100, 4, 0, '', 0, 0, 0, 0), ('GA35', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 1, 0, 1, 1),
('GA35', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 2, 0, 1, 1), ('GA35', 'ObjectID', 'ObjectID', N'Mã đối tượng', 100, 4, 0, '', 3, 0, 1, 1),
('GA35', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 4, 0, 0, 1), ('GA35', 'ItemName1', 'ItemName1', N'Tên hàng', 200, 4, 0, '', 5, 0, 0, 1),
('GA35', 'UMID', 'UMID', N'ĐVT', 100, 4, 0, '', 6, 0, 0, 1), ('GA35', 'VatID', 'VatID', N'Thuế suất', 100, 4, 0, '', 7, 0, 0, 1),
('GA35', 'QtyUMOF', 'QtyUMOF', N'Số lượng', 100, 2, 0, 'N2', 8, 1, 0, 1), ('GA35', 'BaseAmtBefVatOF', 'BaseAmtBefVatOF', N'Tiền trước thuế', 100, 2, 0, 'B', 9, 1, 0, 1),
('GA35', 'BaseAmtVatOF', 'BaseAmtVatOF', N'Tiền thuế', 100, 2, 0, 'B', 10, 1, 0, 1), ('GA35', 'QtyUMOV', 'QtyUMOV', N'Số lượng', 100, 2, 0, 'N2', 11, 1, 0, 1),
('GA35', 'BaseAmtBefVatOV', 'BaseAmtBefVatOV', N'Tiền trước thuế', 100, 2, 0, 'B', 12, 1, 0, 1), ('GA35', 'BaseAmtVatOV', 'BaseAmtVatOV', N'Tiền thuế', 100, 2, 0, 'B', 13, 1, 0, 1),
('GA35', 'QtyUMRM', 'QtyUMRM', N'Số lượng', 100, 2, 0, 'N2', 14, 1, 0, 1), ('GA35', 'BaseAmtBefVatRM', 'BaseAmtBefVatRM', N'Tiền trước thuế', 100, 2, 0, 'B', 15, 1, 0, 1),
('GA35', 'BaseAmtVatRM', 'BaseAmtVatRM', N'Tiền thuế', 100, 2, 0, 'B', 16, 1, 0, 1), ('GA35', 'TransID', 'TransID', N'Loại', 100, 4, 0, '', 17, 0, 0, 1),
('GA35', 'iData', 'iData', N'Dữ liệu', 60, 1, 0, '', 18, 0, 0, 1), ('GA35', 'InvNo', 'InvNo', N'Số hóa đơn', 100, 4, 0, '', 19, 0, 0, 1),
('GA35', 'InvSeri', 'InvSeri', N'Ký hiệu', 100, 4, 0, '', 20, 0, 0, 1), ('GA35', 'ObjectName1', 'ObjectName1', N'Đối tượng', 200, 4, 0, '', 21, 0, 0, 1);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('GA36', N'Phiếu bán hàng: Tình trạng xuất hóa đơn', 1, 1, 1, 1, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA36', 'MRowID', 'MRowID', N'MRowID', 100, 4, 0, '', 0, 0, 0, 0), ('GA36', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 1, 0, 1, 1),
('GA36', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 2, 0, 1, 1), ('GA36', 'ObjectID', 'ObjectID', N'Mã đối tượng', 100, 4, 0, '', 3, 0, 1, 1),
('GA36', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 4, 0, 0, 1), ('GA36', 'ItemName1', 'ItemName1', N'Tên hàng', 200, 4, 0, '', 5, 0, 0, 1),
('GA36', 'UMID', 'UMID', N'ĐVT', 100, 4, 0, '', 6, 0, 0, 1), ('GA36', 'VatID', 'VatID', N'Thuế suất', 100, 4, 0, '', 7, 0, 0, 1),
('GA36', 'QtyUMSI', 'QtyUMSI', N'Số lượng', 100, 2, 0, 'N2', 8, 1, 0, 1), ('GA36', 'BaseAmtBefVatSI', 'BaseAmtBefVatSI', N'Tiền trước thuế', 100, 2, 0, 'B', 9, 1, 0, 1),
('GA36', 'BaseAmtVatSI', 'BaseAmtVatSI', N'Tiền thuế', 100, 2, 0, 'B', 10, 1, 0, 1), ('GA36', 'QtyUMSV', 'QtyUMSV', N'Số lượng', 100, 2, 0, 'N2', 11, 1, 0, 1),
('GA36', 'BaseAmtBefVatSV', 'BaseAmtBefVatSV', N'Tiền trước thuế', 100, 2, 0, 'B', 12, 1, 0, 1), ('GA36', 'BaseAmtVatSV', 'BaseAmtVatSV', N'Tiền thuế', 100, 2, 0, 'B', 13, 1, 0, 1),
('GA36', 'QtyUMRM', 'QtyUMRM', N'Số lượng', 100, 2, 0, 'N2', 14, 1, 0, 1), ('GA36', 'BaseAmtBefVatRM', 'BaseAmtBefVatRM', N'Tiền trước thuế', 100, 2, 0, 'B', 15, 1, 0, 1),
('GA36', 'BaseAmtVatRM', 'BaseAmtVatRM', N'Tiền thuế', 100, 2, 0, 'B', 16, 1, 0, 1), ('GA36', 'TransID', 'TransID', N'Loại', 100, 4, 0, '', 17, 0, 0, 1),
('GA36', 'iData', 'iData', N'Dữ liệu', 60, 1, 0, '', 18, 0, 0, 1), ('GA36', 'InvNo', 'InvNo', N'Số hóa đơn', 100, 4, 0, '', 19, 0, 0, 1),
('GA36', 'InvSeri', 'InvSeri', N'Ký hiệu', 100, 4, 0, '', 20, 0, 0, 1), ('GA36', 'ObjectName1', 'ObjectName1', N'Đối tượng', 200, 4, 0, '', 21, 0, 0, 1);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('GA37', N'Tình trạng thanh toán hóa đơn mua vào', 1, 1, 1, 1, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA37', 'MRowID', 'MRowID', N'MRowID', 100, 4, 0, '', 0, 0, 0, 0), ('GA37', 'TransID', 'TransID', N'Loại', 100, 4, 0, '', 1, 0, 1, 1),
('GA37', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 2, 0, 1, 1), ('GA37', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 3, 0, 1, 1),
('GA37', 'InvForm', 'InvForm', N'Mẫu số', 100, 4, 0, '', 4, 0, 0, 1), ('GA37', 'InvSeri', 'InvSeri', N'Ký hiệu', 100, 4, 0, '', 5, 0, 0, 1),
('GA37', 'InvNo', 'InvNo', N'Số hóa đơn', 100, 4, 0, '', 6, 0, 0, 1), ('GA37', 'InvDate', 'InvDate', N'Ngày hóa đơn', 80, 3, 0, '', 7, 0, 0, 1),
('GA37', 'InvName', 'InvName', N'Người bán', 200, 4, 0, '', 8, 0, 0, 1), ('GA37', 'InvCode', 'InvCode', N'Mã số thuế', 100, 4, 0, '', 9, 0, 0, 1),
('GA37', 'BaseAmtBefVat', 'BaseAmtBefVat', N'Tiền trước thuế', 100, 2, 0, 'B', 10, 1, 0, 1), ('GA37', 'BaseAmtVat', 'BaseAmtVat', N'Tiền thuế', 100, 2, 0, 'B', 11, 1, 0, 1),
('GA37', 'BaseAmtAftVat', 'BaseAmtAftVat', N'Tổng cộng', 100, 2, 0, 'B', 12, 1, 0, 1), ('GA37', 'IsBP', 'IsBP', N'Ngân hàng', 60, 1, 0, '', 13, 0, 0, 1),
('GA37', 'IsCP', 'IsCP', N'Tiền mặt', 60, 1, 0, '', 14, 0, 0, 1), ('GA37', 'IsGJ', 'IsGJ', N'Bút toán', 60, 1, 0, '', 15, 0, 0, 1),
('GA37', 'IsDebt', 'IsDebt', N'Công nợ', 60, 1, 0, '', 16, 0, 0, 1), ('GA37', 'PayRefID', 'PayRefID', N'Chứng từ thanh toán', 100, 4, 0, '', 17, 0, 0, 1);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('GA38', N'Tình trạng thanh toán hóa đơn xuất khẩu', 1, 1, 1, 1, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA38', 'MRowID', 'MRowID', N'MRowID', 100, 4, 0, '', 0, 0, 0, 0), ('GA38', 'ObjectID', 'ObjectID', N'Mã đối tượng', 100, 4, 0, '', 1, 0, 1, 1),
('GA38', 'ObjectName1', 'ObjectName1', N'Đối tượng', 200, 4, 0, '', 2, 0, 1, 1), ('GA38', 'TransID', 'TransID', N'Loại', 100, 4, 0, '', 3, 0, 0, 1),
('GA38', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 4, 0, 0, 1), ('GA38', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 5, 0, 0, 1),
('GA38', 'OrglID', 'OrglID', N'Nguyên tệ', 100, 4, 0, '', 6, 0, 0, 1), ('GA38', 'InvNo', 'InvNo', N'Số hóa đơn', 100, 4, 0, '', 7, 0, 0, 1),
('GA38', 'QtyUMSI', 'QtyUMSI', N'Số lượng', 100, 2, 0, 'N2', 8, 1, 0, 1), ('GA38', 'BaseAmtSI', 'BaseAmtSI', N'Quy đổi', 100, 2, 0, 'B', 9, 1, 0, 1),
('GA38', 'OrglAmtSIV', 'OrglAmtSIV', N'VND', 100, 2, 0, 'B', 10, 1, 0, 1), ('GA38', 'OrglAmtSIU', 'OrglAmtSIU', N'USD', 100, 2, 0, 'O', 11, 1, 0, 1),
('GA38', 'OrglAmtSIE', 'OrglAmtSIE', N'EUR', 100, 2, 0, 'O', 12, 1, 0, 1), ('GA38', 'PayAmtCBV', 'PayAmtCBV', N'VND', 100, 2, 0, 'B', 13, 1, 0, 1),
('GA38', 'PayAmtCBU', 'PayAmtCBU', N'USD', 100, 2, 0, 'O', 14, 1, 0, 1), ('GA38', 'PayAmtCBE', 'PayAmtCBE', N'EUR', 100, 2, 0, 'O', 15, 1, 0, 1),
('GA38', 'PayFeeCBV', 'PayFeeCBV', N'VND', 100, 2, 0, 'B', 16, 1, 0, 1), ('GA38', 'PayFeeCBU', 'PayFeeCBU', N'USD', 100, 2, 0, 'O', 17, 1, 0, 1),
('GA38', 'PayFeeCBE', 'PayFeeCBE', N'EUR', 100, 2, 0, 'O', 18, 1, 0, 1), ('GA38', 'DebtBalV', 'DebtBalV', N'VND', 100, 2, 0, 'B', 19, 1, 0, 1),
('GA38', 'DebtBalU', 'DebtBalU', N'USD', 100, 2, 0, 'O', 20, 1, 0, 1), ('GA38', 'DebtBalE', 'DebtBalE', N'EUR', 100, 2, 0, 'O', 21, 1, 0, 1);

-- The banded layout of GA40 (GA_rptInvInVerified): the seller in the fixed band; the screen puts the invoice, its figures and VAT
-- columns in bands of their own.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('GA40', N'Phiếu xác minh hóa đơn đầu vào', 1, 1, 1, 1, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA40', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('GA40', 'TransID', 'TransID', N'Loại', 50, 4, 0, '', 1, 0, 0, 0),
('GA40', 'InvCode', 'InvCode', N'Mã số thuế', 100, 4, 0, '', 2, 0, 1, 1), ('GA40', 'InvName', 'InvName', N'Người bán', 200, 4, 0, '', 3, 0, 1, 1),
('GA40', 'InvAddr', 'InvAddr', N'Địa chỉ', 200, 4, 0, '', 4, 0, 0, 1), ('GA40', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 5, 0, 0, 1),
('GA40', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 6, 0, 0, 1), ('GA40', 'InvForm', 'InvForm', N'Mẫu số', 70, 4, 0, '', 7, 0, 0, 1),
('GA40', 'InvSeri', 'InvSeri', N'Ký hiệu', 70, 4, 0, '', 8, 0, 0, 1), ('GA40', 'InvNo', 'InvNo', N'Số hóa đơn', 90, 4, 0, '', 9, 0, 0, 1),
('GA40', 'InvDate', 'InvDate', N'Ngày hóa đơn', 80, 3, 0, '', 10, 0, 0, 1), ('GA40', 'InvBuyer', 'InvBuyer', N'Người mua', 150, 4, 0, '', 11, 0, 0, 1),
('GA40', 'InvRemark', 'InvRemark', N'Mặt hàng', 200, 4, 0, '', 12, 0, 0, 1),
('GA40', 'BaseAmtBefVat', 'BaseAmtBefVat', N'Tiền trước thuế', 110, 2, 0, 'B', 13, 1, 0, 1),
('GA40', 'BaseAmtVat', 'BaseAmtVat', N'Tiền thuế', 100, 2, 0, 'B', 14, 1, 0, 1),
('GA40', 'BaseAmtAftVat', 'BaseAmtAftVat', N'Tổng cộng', 110, 2, 0, 'B', 15, 1, 0, 1),
('GA40', 'VatID', 'VatID', N'Thuế suất', 60, 4, 0, '', 16, 0, 0, 1), ('GA40', 'VatAcctID', 'VatAcctID', N'TK thuế', 70, 4, 0, '', 17, 0, 0, 1);

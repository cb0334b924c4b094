-- Layout of the lines that applying the price lists (PMZ1, PM_frmPriceReset) shows: PM_spPriceReset_Get, the new price editable.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('PMZ1', N'Áp giá mua theo chính sách giá', 0, 0, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('PMZ1', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 0, 0, 0, 1), ('PMZ1', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 1, 0, 0, 1),
('PMZ1', 'ObjectID', 'ObjectID', N'Nhà cung cấp', 80, 4, 0, '', 2, 0, 0, 1), ('PMZ1', 'ItemID', 'ItemID', N'Mặt hàng', 100, 4, 0, '', 3, 0, 0, 1),
('PMZ1', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 4, 0, 0, 1), ('PMZ1', 'UMID', 'UMID', N'Đvt', 60, 4, 0, '', 5, 0, 0, 1),
('PMZ1', 'QtyUM', 'QtyUM', N'Số lượng', 90, 2, 0, 'Q', 6, 1, 0, 1), ('PMZ1', 'CostUM1', 'CostUM1', N'Giá cũ', 100, 2, 0, 'U', 7, 0, 0, 1),
('PMZ1', 'CostUM', 'CostUM', N'Giá mới', 100, 2, 2, 'U', 8, 0, 1, 1), ('PMZ1', 'BaseAmt', 'BaseAmt', N'Thành tiền', 110, 2, 0, 'B', 9, 1, 0, 1),
('PMZ1', 'BaseAmtDis', 'BaseAmtDis', N'Chiết khấu', 100, 2, 0, 'B', 10, 1, 0, 0), ('PMZ1', 'BaseAmtBefVat', 'BaseAmtBefVat', N'Tiền trước thuế', 110, 2, 0, 'B', 11, 1, 0, 1),
('PMZ1', 'VatID', 'VatID', N'Thuế GTGT', 60, 4, 0, '', 12, 0, 0, 1), ('PMZ1', 'BaseAmtVat', 'BaseAmtVat', N'Tiền thuế', 100, 2, 0, 'B', 13, 1, 0, 1),
('PMZ1', 'BaseAmtAftVat', 'BaseAmtAftVat', N'Tổng tiền', 110, 2, 0, 'B', 14, 1, 0, 1);

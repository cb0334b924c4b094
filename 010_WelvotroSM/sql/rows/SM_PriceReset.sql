-- The re-pricing grid (SMZ1, SM_frmPriceReset) on SM_spPriceReset_Get's columns: the new price (UnitUM) is the one cell typed.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('SMZ1', N'Áp lại giá bán', 0, 1, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('SMZ1', 'RowID', 'RowID', 'RowID', 80, 4, 0, '', 0, 0, 0, 0),
('SMZ1', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 1, 0, 0, 1),
('SMZ1', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1),
('SMZ1', 'ItemID', 'ItemID', N'Mặt hàng', 100, 4, 0, '', 3, 0, 0, 1),
('SMZ1', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 4, 0, 0, 1),
('SMZ1', 'UMID', 'UMID', N'Đvt', 50, 4, 0, '', 5, 0, 0, 1),
('SMZ1', 'QtyUM', 'QtyUM', N'Số lượng', 90, 2, 0, 'Q', 6, 1, 0, 1),
('SMZ1', 'UnitUM1', 'UnitUM1', N'Giá cũ', 100, 2, 0, 'U', 7, 0, 0, 1),
('SMZ1', 'UnitUM', 'UnitUM', N'Giá mới', 100, 2, 2, 'U', 8, 0, 1, 1),
('SMZ1', 'OrglID', 'OrglID', N'Loại tiền', 50, 4, 0, '', 9, 0, 0, 1),
('SMZ1', 'OrglAmt', 'OrglAmt', N'Nguyên tệ', 110, 2, 0, 'O', 10, 1, 0, 1),
('SMZ1', 'BaseAmt', 'BaseAmt', N'Số tiền', 110, 2, 0, 'B', 11, 1, 0, 1),
('SMZ1', 'BaseAmtDis', 'BaseAmtDis', N'Chiết khấu', 100, 2, 0, 'B', 12, 1, 0, 1),
('SMZ1', 'BaseAmtVat', 'BaseAmtVat', N'Thuế', 100, 2, 0, 'B', 13, 1, 0, 1);

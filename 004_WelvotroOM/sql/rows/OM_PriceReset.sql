-- OM91 (OM_frmPriceReset): the lines priced again, on OM_spPriceReset_Get's columns (CostOM1 the line's price, CostOM the sheets').
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('OM91', N'Áp giá gia công theo chính sách giá', 0, 0, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('OM91', 'RowID', 'RowID', N'RowID', 80, 4, 0, '', 0, 0, 0, 0),
('OM91', 'DocumentID', 'DocumentID', N'Số chứng từ', 80, 4, 0, '', 1, 0, 0, 1),
('OM91', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1),
('OM91', 'FItemID', 'FItemID', N'Sản phẩm', 80, 4, 0, '', 3, 0, 0, 1),
('OM91', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 4, 0, 0, 1),
('OM91', 'FColorID', 'FColorID', N'Màu', 80, 4, 0, '', 5, 0, 0, 1),
('OM91', 'FSizeID', 'FSizeID', N'Cỡ', 80, 4, 0, '', 6, 0, 0, 1),
('OM91', 'UMID', 'UMID', N'ĐVT', 80, 4, 0, '', 7, 0, 0, 1),
('OM91', 'QtyUM', 'QtyUM', N'Số lượng', 90, 2, 0, 'N2', 8, 1, 0, 1),
('OM91', 'CostOM1', 'CostOM1', N'Đơn giá cũ', 90, 2, 0, 'N2', 9, 0, 0, 1),
('OM91', 'CostOM', 'CostOM', N'Đơn giá mới', 90, 2, 2, 'N2', 10, 0, 1, 1),
('OM91', 'AmtBefVat', 'AmtBefVat', N'Tiền gia công', 90, 2, 0, 'B', 11, 1, 0, 1),
('OM91', 'VatID', 'VatID', N'Thuế GTGT', 80, 4, 0, '', 12, 0, 0, 1),
('OM91', 'AmtOfVat', 'AmtOfVat', N'Tiền thuế', 90, 2, 0, 'B', 13, 1, 0, 1);

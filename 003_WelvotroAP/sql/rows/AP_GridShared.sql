-- Grid layouts of AP's shared screens: the default stores (AP_frmDefaultStore, AUDS), the item sums (AP_frmItemSum2, APIS2), the duplicate invoices' data view (AP_frmShowData, INVDUP).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('AUDS', N'Kho mặc định', 0, 1, 0, 0, 0), ('APIS2', N'Tổng số lượng mặt hàng', 0, 1, 0, 0, 1), ('INVDUP', N'Hóa đơn trùng số', 1, 1, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColIndex, IsAllowEdit) VALUES
('AUDS', 'ItemGrpID', 'ItemGrpID', N'Nhóm hàng', 100, 4, 0, 0, 0), ('AUDS', 'ItemGrpName', 'ItemGrpName', N'Tên nhóm hàng', 250, 4, 0, 1, 0),
('AUDS', 'StoreID', 'StoreID', N'Kho', 120, 4, 6, 2, 1),
('APIS2', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, 0, 0), ('APIS2', 'ItemName', 'ItemName', N'Tên hàng', 250, 4, 0, 1, 0),
('APIS2', 'ColorID', 'ColorID', N'Màu', 60, 4, 0, 2, 0), ('APIS2', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 0, 3, 0),
('APIS2', 'UMID1', 'UMID1', N'ĐVT 1', 60, 4, 0, 4, 0), ('APIS2', 'QtyUM1', 'QtyUM1', N'Số lượng 1', 100, 2, 0, 5, 1),
('APIS2', 'UMID2', 'UMID2', N'ĐVT 2', 60, 4, 0, 6, 0), ('APIS2', 'QtyUM2', 'QtyUM2', N'Số lượng 2', 100, 2, 0, 7, 1),
('INVDUP', 'MRowID', 'MRowID', N'Chứng từ', 120, 4, 0, 0, 0), ('INVDUP', 'InvSeri', 'InvSeri', N'Ký hiệu', 80, 4, 0, 1, 0),
('INVDUP', 'InvNo', 'InvNo', N'Số hóa đơn', 100, 4, 0, 2, 0), ('INVDUP', 'InvDate', 'InvDate', N'Ngày hóa đơn', 90, 3, 0, 3, 0),
('INVDUP', 'InvName', 'InvName', N'Người mua', 250, 4, 0, 4, 0);

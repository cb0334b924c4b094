-- Grid layouts of the gate control screen (SC_frmItem, SCO and SCI): the scanned document's goods SCO (SC_spItemDetail) and
-- the history of its confirmations SCH (SC_spInspectedLog_Get).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('SCO', N'Kiểm soát hàng ra/vào cổng: mặt hàng', 1, 1, 0, 0, 1), ('SCH', N'Kiểm soát hàng ra/vào cổng: lịch sử xác nhận', 1, 0, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsVisible) VALUES
('SCO', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 0, 0, 1), ('SCO', 'ItemName1', 'ItemName1', N'Tên hàng', 250, 4, 0, '', 1, 0, 1),
('SCO', 'ColorID', 'ColorID', N'Màu', 60, 4, 0, '', 2, 0, 1), ('SCO', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 0, '', 3, 0, 1),
('SCO', 'LotNo', 'LotNo', N'Số lô', 90, 4, 0, '', 4, 0, 1), ('SCO', 'StoreID', 'StoreID', N'Kho', 70, 4, 0, '', 5, 0, 1),
('SCO', 'UMID1', 'UMID1', N'ĐVT 1', 50, 4, 0, '', 6, 0, 1), ('SCO', 'QtyUM1', 'QtyUM1', N'Số lượng 1', 90, 2, 0, 'Q', 7, 1, 1),
('SCO', 'UMID2', 'UMID2', N'ĐVT 2', 50, 4, 0, '', 8, 0, 1), ('SCO', 'QtyUM2', 'QtyUM2', N'Số lượng 2', 90, 2, 0, 'Q', 9, 1, 1),
('SCO', 'Remark1', 'Remark1', N'Ghi chú', 200, 4, 0, '', 10, 0, 1),
('SCH', 'iInspected', 'iInspected', N'Xác nhận', 60, 1, 5, '', 0, 0, 1), ('SCH', 'CreatorID', 'CreatorID', N'Người thực hiện', 80, 4, 0, '', 1, 0, 1),
('SCH', 'CreatorName', 'CreatorName', N'Tên', 120, 4, 0, '', 2, 0, 1), ('SCH', 'CreatedDate', 'CreatedDate', N'Thời gian', 120, 3, 0, '{0:dd/MM/yyyy HH:mm}', 3, 0, 1);

-- Start-up rows: the grid layouts (AP_tblGridList, AP_tblGridColu) of YS's screens by GridID (the menu code; I: the lines of
-- a carton or packing list; TB: the boxes of a carton; LK.: the pickers). The reports lay out from their tables' own columns.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly) VALUES
('YSC', 'Danh mục màu', 1), ('YSZ', 'Danh mục Size', 1), ('YSI', 'Danh mục hàng', 1), ('YSS', 'Danh mục kho', 1),
('YSO', 'Danh mục đối tượng', 1), ('YSB', 'Mã vạch sản phẩm', 1), ('YSP', 'Mã đóng gói', 1), ('YSPI', 'Chi tiết thùng', 0),
('YSK', 'Packing List', 1), ('YSKI', 'Thùng của Packing List', 0), ('YSM', 'Chuyển kho sản phẩm - Hộp', 1),
('YSR', 'Xuất kho sản phẩm', 1), ('YSV', 'Nhập kho sản phẩm', 1), ('YSN', 'Chuyển kho sản phẩm (thùng)', 1),
('YSG', 'Xuất kho sản phẩm (thùng)', 1), ('YST', 'Nhập kho sản phẩm (thùng)', 1), ('YSTB', 'Hộp trong thùng', 1),
('LK.YSC', 'Chọn màu', 1), ('LK.YSZ', 'Chọn Size', 1), ('LK.YSI', 'Chọn hàng', 1), ('LK.YSS', 'Chọn kho', 1), ('LK.YSO', 'Chọn đối tượng', 1);

INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsVisible, IsSum, IsAllowEdit) VALUES
('YSC', 'ColorID', 'ColorID', N'Mã màu', 90, 4, 0, '', 1, 1, 0, 0), ('YSC', 'ColorName1', 'ColorName1', N'Tên màu', 200, 4, 0, '', 2, 1, 0, 0),
('YSC', 'ColorName2', 'ColorName2', N'Tên tiếng Anh', 160, 4, 0, '', 3, 1, 0, 0), ('YSC', 'Barcode', 'Barcode', N'Mã vạch', 90, 4, 0, '', 4, 1, 0, 0),
('YSC', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, 5, '', 5, 1, 0, 0),
('YSZ', 'SizeID', 'SizeID', N'Mã Size', 90, 4, 0, '', 1, 1, 0, 0), ('YSZ', 'SizeName1', 'SizeName1', N'Tên Size', 200, 4, 0, '', 2, 1, 0, 0),
('YSZ', 'SizeName2', 'SizeName2', N'Tên tiếng Anh', 160, 4, 0, '', 3, 1, 0, 0), ('YSZ', 'Barcode', 'Barcode', N'Mã vạch', 90, 4, 0, '', 4, 1, 0, 0),
('YSZ', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, 5, '', 5, 1, 0, 0),
('YSI', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 1, 1, 0, 0), ('YSI', 'ItemName1', 'ItemName1', N'Tên hàng', 220, 4, 0, '', 2, 1, 0, 0),
('YSI', 'ItemName2', 'ItemName2', N'Tên tiếng Anh', 160, 4, 0, '', 3, 1, 0, 0), ('YSI', 'Material', 'Material', N'Chất liệu', 120, 4, 0, '', 4, 1, 0, 0),
('YSI', 'UMname', 'UMname', N'ĐVT', 60, 4, 0, '', 5, 1, 0, 0), ('YSI', 'Barcode', 'Barcode', N'Mã vạch', 90, 4, 0, '', 6, 1, 0, 0),
('YSI', 'IsColor', 'IsColor', N'Theo màu', 60, 1, 5, '', 7, 1, 0, 0), ('YSI', 'IsSize', 'IsSize', N'Theo Size', 60, 1, 5, '', 8, 1, 0, 0),
('YSI', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, 5, '', 9, 1, 0, 0),
('YSS', 'StoreID', 'StoreID', N'Mã kho', 90, 4, 0, '', 1, 1, 0, 0), ('YSS', 'StoreName1', 'StoreName1', N'Tên kho', 220, 4, 0, '', 2, 1, 0, 0),
('YSS', 'StoreName2', 'StoreName2', N'Tên tiếng Anh', 160, 4, 0, '', 3, 1, 0, 0), ('YSS', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, 5, '', 4, 1, 0, 0),
('YSO', 'ObjectID', 'ObjectID', N'Mã đối tượng', 100, 4, 0, '', 1, 1, 0, 0), ('YSO', 'ObjectName1', 'ObjectName1', N'Tên đối tượng', 220, 4, 0, '', 2, 1, 0, 0),
('YSO', 'Address1', 'Address1', N'Địa chỉ', 220, 4, 0, '', 3, 1, 0, 0), ('YSO', 'Tel', 'Tel', N'Điện thoại', 100, 4, 0, '', 4, 1, 0, 0),
('YSO', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, 5, '', 5, 1, 0, 0),
('YSB', 'Barcode', 'Barcode', N'Mã vạch', 120, 4, 0, '', 1, 1, 0, 0), ('YSB', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 2, 1, 0, 0),
('YSB', 'ItemName1', 'ItemName1', N'Tên hàng', 200, 4, 0, '', 3, 1, 0, 0), ('YSB', 'ColorID', 'ColorID', N'Màu', 70, 4, 0, '', 4, 1, 0, 0),
('YSB', 'ColorName1', 'ColorName1', N'Tên màu', 120, 4, 0, '', 5, 1, 0, 0), ('YSB', 'SizeID', 'SizeID', N'Size', 60, 4, 0, '', 6, 1, 0, 0),
('YSB', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, 5, '', 7, 1, 0, 0),
('YSP', 'PackID', 'PackID', N'Mã thùng', 110, 4, 0, '', 1, 1, 0, 0), ('YSP', 'ObjectID', 'ObjectID', N'Khách hàng', 90, 4, 0, '', 2, 1, 0, 0),
('YSP', 'ObjectName1', 'ObjectName1', N'Tên khách hàng', 180, 4, 0, '', 3, 1, 0, 0), ('YSP', 'SONo', 'SONo', N'Số SO', 90, 4, 0, '', 4, 1, 0, 0),
('YSP', 'PONo', 'PONo', N'Số PO', 90, 4, 0, '', 5, 1, 0, 0), ('YSP', 'PackNo', 'PackNo', N'Thùng số', 60, 1, 0, 'N0', 6, 1, 0, 0),
('YSP', 'QtyPair', 'QtyPair', N'Số đôi', 70, 2, 0, 'N0', 7, 1, 1, 0), ('YSP', 'KgNet', 'KgNet', N'Net (kg)', 70, 2, 0, 'N2', 8, 1, 1, 0),
('YSP', 'KgGross', 'KgGross', N'Gross (kg)', 70, 2, 0, 'N2', 9, 1, 1, 0), ('YSP', 'DimL', 'DimL', N'Dài', 50, 2, 0, 'N1', 10, 1, 0, 0),
('YSP', 'DimW', 'DimW', N'Rộng', 50, 2, 0, 'N1', 11, 1, 0, 0), ('YSP', 'DimH', 'DimH', N'Cao', 50, 2, 0, 'N1', 12, 1, 0, 0),
('YSP', 'CreatedDate', 'CreatedDate', N'Ngày tạo', 80, 3, 0, '', 13, 1, 0, 0),
('YSPI', 'RowID', 'RowID', 'RowID', 60, 4, 0, '', 0, 0, 0, 0), ('YSPI', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 10, '', 1, 1, 0, 1),
('YSPI', 'ItemName1', 'ItemName1', N'Tên hàng', 200, 4, 0, '', 2, 1, 0, 0), ('YSPI', 'UMname', 'UMname', N'ĐVT', 50, 4, 0, '', 3, 1, 0, 0),
('YSPI', 'ColorID', 'ColorID', N'Màu', 70, 4, 10, '', 4, 1, 0, 1), ('YSPI', 'ColorName1', 'ColorName1', N'Tên màu', 110, 4, 0, '', 5, 1, 0, 0),
('YSPI', 'SizeID', 'SizeID', N'Size', 60, 4, 10, '', 6, 1, 0, 1), ('YSPI', 'SizeName1', 'SizeName1', N'Tên Size', 80, 4, 0, '', 7, 1, 0, 0),
('YSPI', 'QtyPair', 'QtyPair', N'Số đôi', 70, 2, 1, 'N0', 8, 1, 1, 1), ('YSPI', 'KgNet', 'KgNet', N'Net/đôi', 70, 2, 1, 'N4', 9, 1, 0, 1),
('YSPI', 'KgGross', 'KgGross', N'Gross/đôi', 70, 2, 1, 'N4', 10, 1, 0, 1), ('YSPI', 'NW', 'NW', N'Tổng Net', 80, 2, 0, 'N2', 11, 1, 1, 0),
('YSPI', 'GW', 'GW', N'Tổng Gross', 80, 2, 0, 'N2', 12, 1, 1, 0),
('YSK', 'MRowID', 'MRowID', N'Mã Packing', 150, 4, 0, '', 1, 1, 0, 0), ('YSK', 'InvoiceNo', 'InvoiceNo', N'Số Invoice', 100, 4, 0, '', 2, 1, 0, 0),
('YSK', 'ObjectID', 'ObjectID', N'Khách hàng', 90, 4, 0, '', 3, 1, 0, 0), ('YSK', 'ObjectName1', 'ObjectName1', N'Tên khách hàng', 180, 4, 0, '', 4, 1, 0, 0),
('YSK', 'Port1Name', 'Port1Name', N'Cảng đi', 120, 4, 0, '', 5, 1, 0, 0), ('YSK', 'Port2Name', 'Port2Name', N'Cảng đến', 120, 4, 0, '', 6, 1, 0, 0),
('YSK', 'CreatedDate', 'CreatedDate', N'Ngày tạo', 80, 3, 0, '', 7, 1, 0, 0),
('YSKI', 'RowID', 'RowID', 'RowID', 60, 4, 0, '', 0, 0, 0, 0), ('YSKI', 'PackID', 'PackID', N'Mã thùng', 120, 4, 0, '', 1, 1, 0, 0),
('YSKI', 'SONo', 'SONo', N'Số SO', 90, 4, 0, '', 2, 1, 0, 0), ('YSKI', 'PONo', 'PONo', N'Số PO', 90, 4, 0, '', 3, 1, 0, 0),
('YSKI', 'PackNo', 'PackNo', N'Thùng số', 60, 1, 0, 'N0', 4, 1, 0, 0), ('YSKI', 'QtyPair', 'QtyPair', N'Số đôi', 70, 2, 0, 'N0', 5, 1, 1, 0),
('YSKI', 'Remark', 'Remark', N'Ghi chú', 200, 4, 0, '', 6, 1, 0, 1),
('YSTB', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 1, 1, 0, 0), ('YSTB', 'ItemName1', 'ItemName1', N'Tên hàng', 200, 4, 0, '', 2, 1, 0, 0),
('YSTB', 'ColorID', 'ColorID', N'Màu', 70, 4, 0, '', 3, 1, 0, 0), ('YSTB', 'SizeID', 'SizeID', N'Size', 60, 4, 0, '', 4, 1, 0, 0),
('YSTB', 'QtyPair', 'QtyPair', N'Số đôi', 70, 2, 0, 'N0', 5, 1, 1, 0), ('YSTB', 'QtyBox', 'QtyBox', N'Số hộp quét', 80, 2, 0, 'N0', 6, 1, 1, 0),
('LK.YSC', 'ColorID', 'ColorID', N'Mã', 80, 4, 0, '', 1, 1, 0, 0), ('LK.YSC', 'ColorName1', 'ColorName1', N'Màu', 200, 4, 0, '', 2, 1, 0, 0),
('LK.YSZ', 'SizeID', 'SizeID', N'Mã', 80, 4, 0, '', 1, 1, 0, 0), ('LK.YSZ', 'SizeName1', 'SizeName1', N'Size', 200, 4, 0, '', 2, 1, 0, 0),
('LK.YSI', 'ItemID', 'ItemID', N'Mã', 100, 4, 0, '', 1, 1, 0, 0), ('LK.YSI', 'ItemName1', 'ItemName1', N'Mặt hàng', 220, 4, 0, '', 2, 1, 0, 0),
('LK.YSI', 'UMname', 'UMname', N'ĐVT', 50, 4, 0, '', 3, 1, 0, 0),
('LK.YSS', 'StoreID', 'StoreID', N'Mã', 80, 4, 0, '', 1, 1, 0, 0), ('LK.YSS', 'StoreName1', 'StoreName1', N'Kho', 200, 4, 0, '', 2, 1, 0, 0),
('LK.YSO', 'ObjectID', 'ObjectID', N'Mã', 90, 4, 0, '', 1, 1, 0, 0), ('LK.YSO', 'ObjectName1', 'ObjectName1', N'Đối tượng', 220, 4, 0, '', 2, 1, 0, 0);

-- The scan screens: box scans (M, R, V) and carton scans (N, G, T) share YS_spScan_Find's columns.
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsVisible, IsSum, IsAllowEdit)
SELECT g.GridID, c.ColName, c.ColName, c.Caption, c.W, c.T, 0, c.F, c.I, 1, c.S, 0
  FROM (SELECT 'YSM' AS GridID, 0 AS IsPack UNION ALL SELECT 'YSR', 0 UNION ALL SELECT 'YSV', 0
        UNION ALL SELECT 'YSN', 1 UNION ALL SELECT 'YSG', 1 UNION ALL SELECT 'YST', 1) g
  JOIN (SELECT 'ScanDate' AS ColName, N'Ngày quét' AS Caption, 110 AS W, 3 AS T, 'dd/MM/yyyy HH:mm' AS F, 1 AS I, 0 AS S, 2 AS Kind
        UNION ALL SELECT 'StoreID1', N'Kho xuất', 70, 4, '', 2, 0, 2 UNION ALL SELECT 'StoreID2', N'Kho nhập', 70, 4, '', 3, 0, 2
        UNION ALL SELECT 'Barcode', N'Mã vạch', 120, 4, '', 4, 0, 0 UNION ALL SELECT 'ItemID', N'Mã hàng', 90, 4, '', 5, 0, 0
        UNION ALL SELECT 'ItemName1', N'Tên hàng', 180, 4, '', 6, 0, 0 UNION ALL SELECT 'ColorID', N'Màu', 60, 4, '', 7, 0, 0
        UNION ALL SELECT 'SizeID', N'Size', 50, 4, '', 8, 0, 0 UNION ALL SELECT 'QtyBox', N'Số hộp', 60, 2, 'N0', 9, 1, 0
        UNION ALL SELECT 'PackID', N'Mã thùng', 110, 4, '', 4, 0, 1 UNION ALL SELECT 'SONo', N'Số SO', 90, 4, '', 5, 0, 1
        UNION ALL SELECT 'PONo', N'Số PO', 90, 4, '', 6, 0, 1 UNION ALL SELECT 'PackNo', N'Thùng số', 60, 1, 'N0', 7, 0, 1
        UNION ALL SELECT 'QtyPair', N'Số đôi', 70, 2, 'N0', 8, 1, 1 UNION ALL SELECT 'Remark', N'Ghi chú', 160, 4, '', 10, 0, 2
        UNION ALL SELECT 'CreatorID', N'Người quét', 70, 4, '', 11, 0, 2) c ON c.Kind IN (2, g.IsPack);

-- The find bars of YS's screens (JS_FindBar FindID = menu code; DataFind as each screen's _Find procedure names the column),
-- and the tables behind the report pickers of objects and stores (CL_tblIDMap, read by CZ_spPrintListed_Find).
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('YSC', 'ColorID', 'ColorID', 4, N'Mã', 'Code', 'Like', 1), ('YSC', 'ColorName1', 'ColorName1', 4, N'Tên', 'Name', 'Like', 2), ('YSC', 'IsLocked', 'IsLocked', 5, N'Khóa', 'Locked', '=', 3),
('YSZ', 'SizeID', 'SizeID', 4, N'Mã', 'Code', 'Like', 1), ('YSZ', 'SizeName1', 'SizeName1', 4, N'Tên', 'Name', 'Like', 2), ('YSZ', 'IsLocked', 'IsLocked', 5, N'Khóa', 'Locked', '=', 3),
('YSI', 'ItemID', 'ItemID', 4, N'Mã', 'Code', 'Like', 1), ('YSI', 'ItemName1', 'ItemName1', 4, N'Tên', 'Name', 'Like', 2), ('YSI', 'IsLocked', 'IsLocked', 5, N'Khóa', 'Locked', '=', 3),
('YSS', 'StoreID', 'StoreID', 4, N'Mã', 'Code', 'Like', 1), ('YSS', 'StoreName1', 'StoreName1', 4, N'Tên', 'Name', 'Like', 2), ('YSS', 'IsLocked', 'IsLocked', 5, N'Khóa', 'Locked', '=', 3),
('YSO', 'ObjectID', 'ObjectID', 4, N'Mã', 'Code', 'Like', 1), ('YSO', 'ObjectName1', 'ObjectName1', 4, N'Tên', 'Name', 'Like', 2), ('YSO', 'IsLocked', 'IsLocked', 5, N'Khóa', 'Locked', '=', 3),
('YSB', 'Barcode', 'Barcode', 4, N'Mã vạch', 'Barcode', 'Like', 1), ('YSB', 'ItemID', 'ItemID', 4, N'Mã hàng', 'Item', 'Like', 2), ('YSB', 'IsLocked', 'IsLocked', 5, N'Khóa', 'Locked', '=', 3),
('YSP', 'P.PackID', 'PackID', 4, N'Mã thùng', 'Carton', 'Like', 1), ('YSP', 'P.ObjectID', 'ObjectID', 4, N'Khách hàng', 'Customer', 'Like', 2),
('YSP', 'P.SONo', 'SONo', 4, N'Số SO', 'SO No', 'Like', 3), ('YSP', 'P.PONo', 'PONo', 4, N'Số PO', 'PO No', 'Like', 4),
('YSP', 'P.CreatorID', 'CreatorID', 4, N'Người tạo', 'Creator', '=', 5), ('YSP', 'P.CreatedDate', 'CreatedDate', 3, N'Ngày tạo', 'Created', '>=', 6),
('YSK', 'P.MRowID', 'MRowID', 4, N'Mã Packing', 'Packing', 'Like', 1), ('YSK', 'P.InvoiceNo', 'InvoiceNo', 4, N'Số Invoice', 'Invoice', 'Like', 2),
('YSK', 'P.ObjectID', 'ObjectID', 4, N'Khách hàng', 'Customer', 'Like', 3),
('YSK', 'P.CreatorID', 'CreatorID', 4, N'Người tạo', 'Creator', '=', 4), ('YSK', 'P.CreatedDate', 'CreatedDate', 3, N'Ngày tạo', 'Created', '>=', 5);

-- The scan screens: the day scanned, then the box's or the carton's code.
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow)
SELECT m.FindID, f.DataFind, f.DataField, f.DataType, f.C1, f.C2, f.DataFunc, f.iRow
  FROM (SELECT 'YSM' AS FindID UNION ALL SELECT 'YSR' UNION ALL SELECT 'YSV' UNION ALL SELECT 'YSN' UNION ALL SELECT 'YSG' UNION ALL SELECT 'YST') m
  JOIN (SELECT 'CAST(S.ScanDate AS DATE)' AS DataFind, 'ScanDate' AS DataField, 3 AS DataType, N'Ngày quét' AS C1, 'Scanned' AS C2, '=' AS DataFunc, 1 AS iRow
        UNION ALL SELECT 'S.Barcode', 'Barcode', 4, N'Mã vạch/thùng', 'Code', 'Like', 2
        UNION ALL SELECT 'S.ItemID', 'ItemID', 4, N'Mã hàng', 'Item', 'Like', 3
        UNION ALL SELECT 'S.StoreID2', 'StoreID2', 4, N'Kho nhập', 'Store in', 'Like', 4
        UNION ALL SELECT 'S.StoreID1', 'StoreID1', 4, N'Kho xuất', 'Store out', 'Like', 5) f;

INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES
('YSC', 'YS_tblColor', 'ColorID', 'ColorName1'), ('YSZ', 'YS_tblSize', 'SizeID', 'SizeName1'), ('YSI', 'YS_tblItem', 'ItemID', 'ItemName1'),
('YSS', 'YS_tblStore', 'StoreID', 'StoreName1'), ('YSO', 'YS_tblObject', 'ObjectID', 'ObjectName1');

-- The find bars of SS's list screens (JS_FindBar FindID = menu code, SSBF the label picker of the entry screens; DataFind as each
-- screen's _Find procedure names the column): the containers (SSCN), the labels (IM79), a store's labels of an item (SSBF) and the
-- truck scale tickets (YPVW). IM79's CreatedDate, SSBF's StoreID and YPVW's Weight2 and BranchID take the screens' defaults.
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('SSCN', 'ContNo', 'ContNo', 4, N'Số cont', 'Container', 'Like', 1), ('SSCN', 'ContType', 'ContType', 4, N'Loại cont', 'Type', 'Like', 2),
('SSCN', 'ObjectID', 'ObjectID', 4, N'Khách hàng', 'Customer', 'Like', 3), ('SSCN', 'PortID', 'PortID', 4, N'Cảng', 'Port', 'Like', 4),
('SSCN', 'ExportDate', 'ExportDate', 3, N'Ngày xuất', 'Export date', '>=', 5), ('SSCN', 'IsClosed', 'IsClosed', 5, N'Đã đóng', 'Closed', '=', 6),
('IM79', 'IdentityID', 'IdentityID', 4, N'Mã định danh', 'Label', 'Like', 1), ('IM79', 'ItemID', 'ItemID', 4, N'Mã hàng', 'Item', 'Like', 2),
('IM79', 'OrderID', 'OrderID', 4, N'Đơn hàng', 'Order', 'Like', 3), ('IM79', 'MachineID', 'MachineID', 4, N'Máy', 'Machine', 'Like', 4),
('IM79', 'StoreID', 'StoreID', 4, N'Kho', 'Store', 'Like', 5), ('IM79', 'ContNo', 'ContNo', 4, N'Số cont', 'Container', 'Like', 6),
('IM79', 'CreatedDate', 'CreatedDate', 3, N'Ngày tạo', 'Created', '>=', 7),
('SSBF', 'StoreID', 'StoreID', 4, N'Kho', 'Store', 'Like', 1), ('SSBF', 'LocalID', 'LocalID', 4, N'Vị trí', 'Location', 'Like', 2),
('SSBF', 'IdentityID', 'IdentityID', 4, N'Mã định danh', 'Label', 'Like', 3),
('YPVW', 'mRowID', 'mRowID', 4, N'Số phiếu cân', 'Ticket', 'Like', 1), ('YPVW', 'DevDate', 'DevDate', 3, N'Ngày cân', 'Date', '>=', 2),
('YPVW', 'DevTruckID', 'DevTruckID', 4, N'Mã xe v.c', 'Truck', 'Like', 3), ('YPVW', 'RegisterNo', 'RegisterNo', 4, N'Số đăng ký', 'Plate', 'Like', 4),
('YPVW', 'Driver', 'Driver', 4, N'Tên tài xế', 'Driver', 'Like', 5), ('YPVW', 'Weight2', 'Weight2', 2, N'Số cân ra', 'Weight out', '=', 6),
('YPVW', 'BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 7);

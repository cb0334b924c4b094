-- Start-up rows: the grid layouts (AP_tblGridList, AP_tblGridColu) of the scale screen that the entry screens' F12 opens
-- (SS_frmScaleItem, menu id SBS): the items found to weigh (SBSI) and the session's weighings (SBSS); the packing list's packages (PKL1).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly) VALUES
('SBSI', 'Cân: mặt hàng', 1),
('SBSS', 'Cân: các lần cân', 1),
('PKL1', 'Packing list: kiện trên pallet', 0);

INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsVisible, IsSum) VALUES
('SBSI', 'BranchID', 'BranchID', N'Đơn vị', 60, 4, 0, '', 1, 0, 0),
('SBSI', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 2, 1, 0),
('SBSI', 'ItemName1', 'ItemName1', N'Tên hàng', 240, 4, 0, '', 3, 1, 0),
('SBSI', 'StoreID', 'StoreID', N'Kho', 70, 4, 0, '', 4, 1, 0),
('SBSI', 'UMID1', 'UMID1', N'ĐVT 1', 50, 4, 0, '', 5, 1, 0),
('SBSI', 'UMID2', 'UMID2', N'ĐVT 2', 50, 4, 0, '', 6, 1, 0),
('SBSI', 'Factor1', 'Factor1', N'Quy đổi 1-2', 80, 2, 0, 'N2', 7, 1, 0),
('SBSI', 'UMID3', 'UMID3', N'ĐVT 3', 50, 4, 0, '', 8, 1, 0),
('SBSI', 'Factor3', 'Factor3', N'Quy đổi 1-3', 80, 2, 0, 'N2', 9, 1, 0),
('SBSS', 'RdRowID', 'RdRowID', N'Đơn/yêu cầu', 100, 4, 0, '', 1, 1, 0),
('SBSS', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 1, 1, 0),
('SBSS', 'ItemName1', 'ItemName1', N'Tên hàng', 200, 4, 0, '', 1, 1, 0),
('SBSS', 'StoreID', 'StoreID', N'Kho', 70, 4, 0, '', 2, 1, 0),
('SBSS', 'LocalID', 'LocalID', N'Vị trí', 70, 4, 0, '', 3, 1, 0),
('SBSS', 'KgGross', 'KgGross', N'T.lg cân', 80, 2, 0, 'N2', 4, 1, 1),
('SBSS', 'KgPack1', 'KgPack1', N'T.lg bao bì', 80, 2, 0, 'N2', 5, 1, 1),
('SBSS', 'KgPack2', 'KgPack2', N'T.lg phụ kiện', 80, 2, 0, 'N2', 6, 1, 1),
('SBSS', 'KgNet', 'KgNet', N'T.lg tịnh', 80, 2, 0, 'N2', 7, 1, 1),
('SBSS', 'QtyUM1', 'QtyUM1', N'Số lượng 1', 80, 2, 0, 'N2', 8, 1, 1),
('SBSS', 'QtyUM2', 'QtyUM2', N'Số lượng 2', 80, 2, 0, 'N2', 9, 1, 1),
('SBSS', 'QtyUM3', 'QtyUM3', N'Số lượng 3', 80, 2, 0, 'N2', 10, 1, 1),
('PKL1', 'PackNo', 'PackNo', N'Kiện số', 60, 1, 0, 'N0', 1, 1, 0),
('PKL1', 'IdentityID', 'IdentityID', N'Mã định danh', 110, 4, 0, '', 2, 1, 0),
('PKL1', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 3, 1, 0),
('PKL1', 'ItemName1', 'ItemName1', N'Tên hàng', 220, 4, 0, '', 4, 1, 0),
('PKL1', 'KgNet', 'KgNet', N'T.lg tịnh', 80, 2, 0, 'N2', 5, 1, 1),
('PKL1', 'QtyUM1', 'QtyUM1', N'Số lượng 1', 80, 2, 0, 'N2', 6, 1, 1),
('PKL1', 'QtyUM2', 'QtyUM2', N'Số lượng 2', 80, 2, 0, 'N2', 7, 1, 1);

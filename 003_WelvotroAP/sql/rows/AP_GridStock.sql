-- Grid layouts of AP's stock screens: item cards (AP_frmItemCard, IBC), lots (AP_frmLotBal, ILB), a document's stock now and ahead
-- (AP_frmItemInstant, banded IVMIB and IVMIV) and the lines that go below zero (AP_frmShowData from IM_clsItemInstant: IVMB, IVMV).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('IBC', N'Thẻ hàng', 1, 1, 0, 0, 0), ('ILB', N'Số dư lô hàng', 1, 1, 1, 0, 1), ('IVMIB', N'Tồn kho tức thời', 1, 1, 0, 0, 1),
('IVMIV', N'Tồn kho dự kiến', 1, 1, 0, 0, 1), ('IVMB', N'Hàng xuất âm kho', 1, 1, 0, 0, 0), ('IVMV', N'Hàng âm kho trừ đơn giữ hàng', 1, 1, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsVisible) VALUES
('IBC', 'RowID', 'RowID', 'RowID', 80, 4, 0, '', 0, 0, 0, 0), ('IBC', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 1, 0, 0, 1),
('IBC', 'ItemName1', 'ItemName1', N'Tên hàng', 250, 4, 0, '', 2, 0, 0, 1), ('IBC', 'LotNo', 'LotNo', N'Số lô', 90, 4, 0, '', 3, 0, 0, 1),
('IBC', 'StoreID', 'StoreID', N'Kho', 70, 4, 0, '', 4, 0, 0, 1), ('IBC', 'UMID1', 'UMID1', N'ĐVT', 60, 4, 0, '', 5, 0, 0, 1),
('IBC', 'QtyUM1', 'QtyUM1', N'Số lượng', 100, 2, 0, 'N2', 6, 0, 0, 1),
('ILB', 'LotID', 'LotID', N'Mã lô', 90, 4, 0, '', 0, 0, 0, 1), ('ILB', 'LotNo', 'LotNo', N'Số lô/cuộn', 100, 4, 0, '', 1, 0, 0, 1),
('ILB', 'StoreID', 'StoreID', N'Kho', 70, 4, 0, '', 2, 0, 0, 1), ('ILB', 'MfdDate', 'MfdDate', N'Ngày sản xuất', 90, 3, 0, '', 3, 0, 0, 1),
('ILB', 'ExpDate', 'ExpDate', N'Hạn sử dụng', 90, 3, 0, '', 4, 0, 0, 1), ('ILB', 'QtyUM1', 'QtyUM1', N'Tồn 1', 100, 2, 0, 'N2', 5, 0, 1, 1),
('ILB', 'QtyUM2', 'QtyUM2', N'Tồn 2', 100, 2, 0, 'N2', 6, 0, 1, 1),
('IVMIB', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 0, 0, 0, 1), ('IVMIB', 'ItemName1', 'ItemName1', N'Tên hàng', 220, 4, 0, '', 1, 0, 0, 1),
('IVMIB', 'StoreID', 'StoreID', N'Kho', 70, 4, 0, '', 2, 1, 0, 1), ('IVMIB', 'UMID1', 'UMID1', N'ĐVT', 60, 4, 0, '', 3, 1, 0, 1),
('IVMIB', 'QtyDoc1', 'QtyDoc1', N'SL chứng từ', 100, 2, 0, 'N2', 4, 1, 1, 1), ('IVMIB', 'QtyUM1', 'QtyUM1', N'Tồn kho', 100, 2, 0, 'N2', 5, 1, 1, 1),
('IVMIB', 'QtyUM2', 'QtyUM2', N'Tồn kho 2', 100, 2, 0, 'N2', 6, 1, 1, 1),
('IVMIV', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 0, 0, 0, 1), ('IVMIV', 'ItemName1', 'ItemName1', N'Tên hàng', 220, 4, 0, '', 1, 0, 0, 1),
('IVMIV', 'StoreID', 'StoreID', N'Kho', 70, 4, 0, '', 2, 1, 0, 1), ('IVMIV', 'UMID1', 'UMID1', N'ĐVT', 60, 4, 0, '', 3, 1, 0, 1),
('IVMIV', 'QtyBal', 'QtyBal', N'Tồn kho', 100, 2, 0, 'N2', 4, 1, 1, 1), ('IVMIV', 'QtyPO', 'QtyPO', N'Đặt mua', 90, 2, 0, 'N2', 5, 1, 1, 1),
('IVMIV', 'QtySO', 'QtySO', N'Đặt bán', 90, 2, 0, 'N2', 6, 1, 1, 1), ('IVMIV', 'QtyVirt', 'QtyVirt', N'Tồn dự kiến', 100, 2, 0, 'N2', 7, 1, 1, 1),
('IVMB', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 0, 0, 0, 1), ('IVMB', 'ItemName1', 'ItemName1', N'Tên hàng', 220, 4, 0, '', 1, 0, 0, 1),
('IVMB', 'StoreID', 'StoreID', N'Kho', 70, 4, 0, '', 2, 0, 0, 1), ('IVMB', 'QtyBal', 'QtyBal', N'Tồn kho', 100, 2, 0, 'N2', 3, 0, 0, 1),
('IVMB', 'QtyOut', 'QtyOut', N'Xuất', 100, 2, 0, 'N2', 4, 0, 0, 1), ('IVMB', 'QtyEnd', 'QtyEnd', N'Tồn sau xuất', 100, 2, 0, 'N2', 5, 0, 0, 1),
('IVMV', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 0, 0, 0, 1), ('IVMV', 'ItemName1', 'ItemName1', N'Tên hàng', 220, 4, 0, '', 1, 0, 0, 1),
('IVMV', 'StoreID', 'StoreID', N'Kho', 70, 4, 0, '', 2, 0, 0, 1), ('IVMV', 'QtyBal', 'QtyBal', N'Tồn kho', 100, 2, 0, 'N2', 3, 0, 0, 1),
('IVMV', 'QtyHold', 'QtyHold', N'Giữ hàng', 100, 2, 0, 'N2', 4, 0, 0, 1), ('IVMV', 'QtyOut', 'QtyOut', N'Xuất', 100, 2, 0, 'N2', 5, 0, 0, 1),
('IVMV', 'QtyEnd', 'QtyEnd', N'Tồn sau xuất', 100, 2, 0, 'N2', 6, 0, 0, 1);

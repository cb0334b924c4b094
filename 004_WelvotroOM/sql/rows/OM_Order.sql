-- The outsourcing order (OM_frmOrder, OO; MM_tblOrder in 027_WelvotroMM/sql/MM_Order.sql): its entry-map row, find bar, list OO and
-- banded lines OOF (products), OOS (scrap) and OOM (materials) on MM_spOrderF_Load/MM_spOrderM_Load's columns (6 combo, 7 button,
-- 10 search where the screen loads a list).
INSERT INTO AP_tblEntryMap (TransID, TblName, IDName, DateName, ProgrFn) VALUES ('OO', 'MM_tblOrder', 'OrderID', 'OrderDate', 'MM_fnOrderProgr');
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('OO', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('OO', 'OrderID', 'OrderID', 4, N'Số đơn hàng', 'Number', 'Like', 2),
('OO', 'OrderDate', 'OrderDate', 3, N'Ngày', 'Date', '=', 3), ('OO', 'ObjectID', 'ObjectID', 4, N'Nhà gia công', 'Vendor', 'Like', 4),
('OO', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 5),
('OO', 'iColor', 'iColor', 1, N'Tình trạng (2 chờ duyệt, 3 chưa đến hạn, 4 đến hạn, 5 quá hạn)', 'State (2 awaiting approval, 3 not due, 4 due today, 5 overdue)', '=', 6);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('OO', N'Đơn đặt hàng gia công', 1, 1, 1, 0, 1), ('OOF', N'Đơn đặt hàng gia công: sản phẩm', 0, 0, 0, 0, 1),
('OOS', N'Đơn đặt hàng gia công: phế phẩm', 0, 0, 0, 0, 1), ('OOM', N'Đơn đặt hàng gia công: nguyên liệu', 0, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('OO', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('OO', 'OrderID', 'OrderID', N'Số đơn hàng', 100, 4, 0, '', 1, 0, 0, 1),
('OO', 'OrderDate', 'OrderDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1), ('OO', 'ObjectID', 'ObjectID', N'Nhà gia công', 80, 4, 0, '', 3, 0, 0, 1),
('OO', 'ObjectName1', 'ObjectName1', N'Tên nhà gia công', 200, 4, 0, '', 4, 0, 0, 1), ('OO', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 5, 0, 0, 1),
('OO', 'StageID', 'StageID', N'Công đoạn', 70, 4, 0, '', 6, 0, 0, 1), ('OO', 'QtyUM1', 'QtyUM1', N'Số lượng', 90, 2, 0, 'N2', 7, 1, 0, 1),
('OO', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 8, 0, 0, 1), ('OO', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 9, 0, 0, 1),
('OOF', 'FItemID', 'FItemID', N'Sản phẩm', 150, 4, 10, '', 0, 0, 1, 1), ('OOF', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 1, 0, 0, 1),
('OOF', 'FColorID', 'FColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 1), ('OOF', 'FSizeID', 'FSizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 1),
('OOF', 'AbcID', 'AbcID', N'Phân loại', 60, 4, 10, '', 4, 0, 1, 1), ('OOF', 'LotNo', 'LotNo', N'Số lô', 90, 4, 7, '', 5, 0, 0, 1),
('OOF', 'StoreID', 'StoreID', N'Kho', 70, 4, 6, '', 6, 0, 1, 1), ('OOF', 'VerID', 'VerID', N'Phiên bản ĐM', 70, 4, 6, '', 7, 0, 1, 1),
('OOF', 'UMID', 'UMID', N'ĐVT gia công', 60, 4, 6, '', 8, 0, 1, 1), ('OOF', 'QtyUM', 'QtyUM', N'SL gia công', 90, 2, 2, 'N2', 9, 1, 1, 1),
('OOF', 'UMID1', 'UMID1', N'ĐVT 1', 50, 4, 0, '', 10, 0, 0, 1), ('OOF', 'QtyUM1', 'QtyUM1', N'Số lượng 1', 90, 2, 2, 'N2', 11, 1, 1, 1),
('OOF', 'UMID2', 'UMID2', N'ĐVT 2', 50, 4, 0, '', 12, 0, 0, 1), ('OOF', 'QtyUM2', 'QtyUM2', N'Số lượng 2', 90, 2, 2, 'N2', 13, 1, 1, 1),
('OOF', 'CostOM', 'CostOM', N'Đơn giá gia công', 100, 2, 2, 'N2', 14, 0, 1, 1), ('OOF', 'AmtBefVat', 'AmtBefVat', N'Tiền gia công', 110, 2, 2, 'B', 15, 1, 1, 1),
('OOF', 'VatID', 'VatID', N'Thuế GTGT', 60, 4, 6, '', 16, 0, 1, 1), ('OOF', 'AmtOfVat', 'AmtOfVat', N'Tiền thuế', 100, 2, 2, 'B', 17, 1, 1, 1),
('OOF', 'DateTime1', 'DateTime1', N'Ngày bắt đầu', 90, 3, 3, '', 18, 0, 1, 1), ('OOF', 'DateTime2', 'DateTime2', N'Thời hạn', 90, 3, 3, '', 19, 0, 1, 1),
('OOF', 'Remark1', 'Remark1', N'Ghi chú', 200, 4, 7, '', 20, 0, 1, 1), ('OOF', 'Remark2', 'Remark2', N'Ghi chú 2', 200, 4, 7, '', 21, 0, 1, 0),
('OOS', 'FItemID', 'FItemID', N'Phế phẩm', 150, 4, 10, '', 0, 0, 1, 1), ('OOS', 'ItemName1', 'ItemName1', N'Tên', 200, 4, 0, '', 1, 0, 0, 1),
('OOS', 'FColorID', 'FColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 1), ('OOS', 'FSizeID', 'FSizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 1),
('OOS', 'AbcID', 'AbcID', N'Phân loại', 60, 4, 10, '', 4, 0, 1, 1), ('OOS', 'StoreID', 'StoreID', N'Kho', 70, 4, 6, '', 5, 0, 1, 1),
('OOS', 'ScrapPer', 'ScrapPer', N'% phế phẩm', 60, 2, 2, 'N2', 6, 0, 1, 1), ('OOS', 'UMID1', 'UMID1', N'ĐVT 1', 50, 4, 0, '', 7, 0, 0, 1),
('OOS', 'QtyUM1', 'QtyUM1', N'Số lượng 1', 90, 2, 2, 'N2', 8, 1, 1, 1), ('OOS', 'UMID2', 'UMID2', N'ĐVT 2', 50, 4, 0, '', 9, 0, 0, 1),
('OOS', 'QtyUM2', 'QtyUM2', N'Số lượng 2', 90, 2, 2, 'N2', 10, 1, 1, 1),
('OOM', 'MItemID', 'MItemID', N'Nguyên liệu', 150, 4, 10, '', 0, 0, 1, 1), ('OOM', 'ItemName1', 'ItemName1', N'Tên nguyên liệu', 200, 4, 0, '', 1, 0, 0, 1),
('OOM', 'MColorID', 'MColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 1), ('OOM', 'MSizeID', 'MSizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 1),
('OOM', 'MAbcID', 'MAbcID', N'Phân loại', 60, 4, 10, '', 4, 0, 1, 1), ('OOM', 'LotNo', 'LotNo', N'Số lô', 90, 4, 7, '', 5, 0, 0, 1),
('OOM', 'StoreID', 'StoreID', N'Kho', 70, 4, 6, '', 6, 0, 1, 1), ('OOM', 'FItemID', 'FItemID', N'Cho sản phẩm', 100, 4, 0, '', 7, 0, 0, 1),
('OOM', 'UMID1', 'UMID1', N'ĐVT 1', 50, 4, 0, '', 8, 0, 0, 1), ('OOM', 'QtyUM1', 'QtyUM1', N'Số lượng 1', 90, 2, 2, 'N2', 9, 1, 1, 1),
('OOM', 'UMID2', 'UMID2', N'ĐVT 2', 50, 4, 0, '', 10, 0, 0, 1), ('OOM', 'QtyUM2', 'QtyUM2', N'Số lượng 2', 90, 2, 2, 'N2', 11, 1, 1, 1),
('OOM', 'LossPer', 'LossPer', N'% hao hụt', 60, 2, 2, 'N2', 12, 0, 1, 1), ('OOM', 'DevDate', 'DevDate', N'Ngày cần', 90, 3, 3, '', 13, 0, 1, 1),
('OOM', 'Remark1', 'Remark1', N'Ghi chú', 200, 4, 7, '', 14, 0, 1, 1);
-- The order list's row menu (dgvList_MenuClick on MenuID OO): the order's prints, named as the menu list names them.
INSERT INTO AP_tblGridMenu (GridID, MenuID, LangID, MenuText, iRow, IsGroup) VALUES
('OO', 'MM81', 'VN', N'Lệnh SX/GC: Tình trạng thực hiện', 1, 0), ('OO', 'MM82', 'VN', N'Lệnh SX/GC: Tình trạng nguyên liệu', 2, 0),
('OO', 'MM83', 'VN', N'Lệnh SX/GC: Tồn (dư) nguyên liệu', 3, 0), ('OO', 'MM85', 'VN', N'Lệnh SX/GC: Phiếu xuất cấp nguyên liệu', 4, 0),
('OO', 'MM86', 'VN', N'Lệnh SX/GC: Phiếu sử dụng nguyên liệu', 5, 0), ('OO', 'MM87', 'VN', N'Lệnh SX/GC: Phiếu nhập kho SX/GC', 6, 0),
('OO', 'MM88', 'VN', N'Lệnh SX/GC: Báo cáo kết thúc', 7, 0), ('OO', 'MM89', 'VN', N'Lệnh SX/GC: Cân đối sản xuất', 8, 0),
('OO', 'MM84', 'VN', N'Lệnh SX/GC: Lịch triển khai sản xuất', 9, 0),
('OO', 'MM81', 'EG', 'Order: progress', 1, 0), ('OO', 'MM82', 'EG', 'Order: materials status', 2, 0),
('OO', 'MM83', 'EG', 'Order: materials balance', 3, 0), ('OO', 'MM85', 'EG', 'Order: materials issued', 4, 0),
('OO', 'MM86', 'EG', 'Order: materials used', 5, 0), ('OO', 'MM87', 'EG', 'Order: products received', 6, 0),
('OO', 'MM88', 'EG', 'Order: closing report', 7, 0), ('OO', 'MM89', 'EG', 'Order: production balance', 8, 0),
('OO', 'MM84', 'EG', 'Order: production schedule', 9, 0);

-- Grid layouts of the price list (PP, PM_frmPriceMatrix: its list PP and lines PPI) and of the price comparison (PC,
-- PM_frmCompare: its list PC and lines PCI, banded), as PM_spPriceMatrix_Find/PM_spPriceMatrixItem_Load and PM_spCompare_Find/
-- PM_spCompareItem_Load return them; lookups (10) and combos (6) where the screens load a CL list. The comparison's transaction, its
-- and the price list's document maps (their next numbers; the comparison's progress PM_fnCompareProgr).
INSERT IGNORE INTO AD_tblTransList (TransID, TransName1, ModuleID, iRow) SELECT l.MenuID, l.MenuName1, l.ModuleID, l.iRow FROM AD_tblMenuList l WHERE l.MenuID IN ('PC', 'PR');
INSERT INTO AP_tblEntryMap (TransID, TblName, IDName, DateName, ProgrFn) VALUES ('PC', 'PM_tblCompare', 'EntryID', 'EntryDate', 'PM_fnCompareProgr'),
('PP', 'PM_tblPriceMatrix', 'MatrixID', 'Date1', '');
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('PP', N'Bảng giá hàng mua', 1, 0, 1, 0, 0), ('PPI', N'Bảng giá hàng mua: mặt hàng', 0, 0, 0, 0, 0),
('PC', N'So sánh chọn giá', 1, 0, 1, 0, 0), ('PCI', N'So sánh chọn giá: mặt hàng', 0, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('PP', 'MRowID', 'MRowID', N'MRowID', 90, 4, 0, '', 0, 0, 0, 0),
('PP', 'Q.MatrixID', 'MatrixID', N'Số bảng giá', 90, 4, 0, '', 1, 0, 0, 1),
('PP', 'Date1', 'Date1', N'Từ ngày', 100, 3, 0, '', 2, 0, 0, 1),
('PP', 'Date2', 'Date2', N'Đến ngày', 100, 3, 0, '', 3, 0, 0, 1),
('PP', 'Q.ObjectID', 'ObjectID', N'Nhà cung cấp', 90, 4, 0, '', 4, 0, 0, 1),
('PP', 'ObjectName1', 'ObjectName1', N'Tên nhà cung cấp', 90, 4, 0, '', 5, 0, 0, 1),
('PP', 'OrglID', 'OrglID', N'Loại tiền', 90, 4, 0, '', 6, 0, 0, 1),
('PP', 'Memo1', 'Memo1', N'Diễn giải', 90, 4, 0, '', 7, 0, 0, 1),
('PP', 'BranchID', 'BranchID', N'Chi nhánh', 90, 4, 0, '', 8, 0, 0, 1),
('PP', 'CreatorID', 'CreatorID', N'Người tạo', 90, 4, 0, '', 9, 0, 0, 1),
('PPI', 'ItemID', 'ItemID', N'Mặt hàng', 90, 4, 10, '', 0, 0, 1, 1),
('PPI', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 90, 4, 0, '', 1, 0, 0, 1),
('PPI', 'ColorID', 'ColorID', N'Màu', 90, 4, 10, '', 2, 0, 1, 0),
('PPI', 'SizeID', 'SizeID', N'Cỡ', 90, 4, 10, '', 3, 0, 1, 0),
('PPI', 'UMID', 'UMID', N'Đvt', 90, 4, 6, '', 4, 0, 1, 1),
('PPI', 'QtyUM', 'QtyUM', N'Số lượng từ', 100, 2, 2, 'Q', 5, 0, 1, 1),
('PPI', 'UnitUM', 'UnitUM', N'Đơn giá', 100, 2, 2, 'U', 6, 0, 1, 1),
('PC', 'MRowID', 'MRowID', N'MRowID', 90, 4, 0, '', 0, 0, 0, 0),
('PC', 'P.EntryID', 'EntryID', N'Số phiếu', 90, 4, 0, '', 1, 0, 0, 1),
('PC', 'EntryDate', 'EntryDate', N'Ngày', 100, 3, 0, '', 2, 0, 0, 1),
('PC', 'Memo1', 'Memo1', N'Diễn giải', 90, 4, 0, '', 3, 0, 0, 1),
('PC', 'P.StaffID', 'StaffID', N'Nhân viên', 90, 4, 0, '', 4, 0, 0, 1),
('PC', 'StaffName', 'StaffName', N'Tên nhân viên', 90, 4, 0, '', 5, 0, 0, 1),
('PC', 'OrglID', 'OrglID', N'Loại tiền', 90, 4, 0, '', 6, 0, 0, 1),
('PC', 'ProgrPC', 'ProgrPC', N'Tiến độ', 100, 2, 0, 'N0', 7, 0, 0, 1),
('PC', 'BranchID', 'BranchID', N'Chi nhánh', 90, 4, 0, '', 8, 0, 0, 1),
('PC', 'CreatorID', 'CreatorID', N'Người tạo', 90, 4, 0, '', 9, 0, 0, 1),
('PCI', 'PRID', 'PRID', N'Yêu cầu mua', 90, 4, 0, '', 0, 0, 0, 1),
('PCI', 'ItemID', 'ItemID', N'Mặt hàng', 90, 4, 0, '', 1, 0, 0, 1),
('PCI', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 90, 4, 0, '', 2, 0, 0, 1),
('PCI', 'ColorID', 'ColorID', N'Màu', 90, 4, 0, '', 3, 0, 0, 0),
('PCI', 'SizeID', 'SizeID', N'Cỡ', 90, 4, 0, '', 4, 0, 0, 0),
('PCI', 'UMID', 'UMID', N'Đvt', 90, 4, 6, '', 5, 0, 1, 1),
('PCI', 'QtyUM', 'QtyUM', N'Số lượng', 100, 2, 2, 'Q', 6, 1, 1, 1),
('PCI', 'Vendor0ID', 'Vendor0ID', N'Nhà cung cấp 0', 90, 4, 10, '', 7, 0, 1, 1),
('PCI', 'Vendor0Name', 'Vendor0Name', N'Tên NCC 0', 90, 4, 0, '', 8, 0, 0, 1),
('PCI', 'Unit0Cost', 'Unit0Cost', N'Đơn giá 0', 100, 2, 2, 'U', 9, 0, 1, 1),
('PCI', 'Vendor1ID', 'Vendor1ID', N'Nhà cung cấp 1', 90, 4, 10, '', 10, 0, 1, 1),
('PCI', 'Vendor1Name', 'Vendor1Name', N'Tên NCC 1', 90, 4, 0, '', 11, 0, 0, 1),
('PCI', 'Unit1Cost', 'Unit1Cost', N'Đơn giá 1', 100, 2, 2, 'U', 12, 0, 1, 1),
('PCI', 'Vendor2ID', 'Vendor2ID', N'Nhà cung cấp 2', 90, 4, 10, '', 13, 0, 1, 1),
('PCI', 'Vendor2Name', 'Vendor2Name', N'Tên NCC 2', 90, 4, 0, '', 14, 0, 0, 1),
('PCI', 'Unit2Cost', 'Unit2Cost', N'Đơn giá 2', 100, 2, 2, 'U', 15, 0, 1, 1),
('PCI', 'Vendor3ID', 'Vendor3ID', N'Nhà cung cấp 3', 90, 4, 10, '', 16, 0, 1, 1),
('PCI', 'Vendor3Name', 'Vendor3Name', N'Tên NCC 3', 90, 4, 0, '', 17, 0, 0, 1),
('PCI', 'Unit3Cost', 'Unit3Cost', N'Đơn giá 3', 100, 2, 2, 'U', 18, 0, 1, 1),
('PCI', 'Remark', 'Remark', N'Ghi chú', 90, 4, 0, '', 19, 0, 1, 1);
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('PP', 'Q.MatrixID', 'Q.MatrixID', 4, N'Số bảng giá', 'Number', 'Like', 1), ('PP', 'Q.ObjectID', 'Q.ObjectID', 4, N'Nhà cung cấp', 'Vendor', 'Like', 2),
('PC', 'P.EntryID', 'P.EntryID', 4, N'Số phiếu', 'Number', 'Like', 1), ('PC', 'P.StaffID', 'P.StaffID', 4, N'Nhân viên', 'Staff', 'Like', 2),
('PC', 'P.iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 3);
-- The lines that the comparison's pickers offer (PM_frmCompareGPR: PR2PC, PM_frmCompareGOR: OR2PC), as PM_spCompareItem_GPR/_GOR return them.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('PR2PC', N'Yêu cầu mua: mặt hàng để so sánh giá', 1, 0, 1, 0, 1), ('OR2PC', N'Yêu cầu gia công: sản phẩm để so sánh giá', 1, 0, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible)
SELECT g.GridID, c.ColName, c.ColName, c.GridCaption, c.ColWidth, c.ColType, 0, c.ColFormat, c.ColIndex, c.IsSum, 0, 1
  FROM (SELECT 'PR2PC' AS GridID UNION ALL SELECT 'OR2PC') g
 CROSS JOIN (SELECT 'PRID' AS ColName, N'Số yêu cầu' AS GridCaption, 90 AS ColWidth, 4 AS ColType, '' AS ColFormat, 0 AS ColIndex, 0 AS IsSum
             UNION ALL SELECT 'PRDate', N'Ngày', 80, 3, '', 1, 0 UNION ALL SELECT 'ItemID', N'Mặt hàng', 90, 4, '', 2, 0
             UNION ALL SELECT 'ItemName1', N'Tên mặt hàng', 200, 4, '', 3, 0 UNION ALL SELECT 'UMID', N'Đvt', 50, 4, '', 4, 0
             UNION ALL SELECT 'QtyUM1', N'Số lượng', 90, 2, 'Q', 5, 1 UNION ALL SELECT 'QtyUM1RM', N'Còn lại', 90, 2, 'Q', 6, 1
             UNION ALL SELECT 'DevDate', N'Ngày cần hàng', 80, 3, '', 7, 0 UNION ALL SELECT 'Remark1', N'Ghi chú', 150, 4, '', 8, 0) c;

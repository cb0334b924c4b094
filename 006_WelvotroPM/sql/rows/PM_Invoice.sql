-- The purchase invoice's (PV, PM_frmInvoice) transaction and document map, grid layouts: the list PV (PM_spInvoice_Find), its lines PVI
-- (PM_spInvoiceItem_Load) and the receipt lines that the picker offers PI2PV (PM_spInvoiceItem_GPI); its find bar PV.
INSERT IGNORE INTO AD_tblTransList (TransID, TransName1, ModuleID, iRow) SELECT l.MenuID, l.MenuName1, l.ModuleID, l.iRow FROM AD_tblMenuList l WHERE l.MenuID = 'PV';
INSERT INTO AP_tblEntryMap (TransID, TblName, IDName, DateName) VALUES ('PV', 'GA_tblEntry', 'DocumentID', 'DocumentDate');
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('PV', N'Hóa đơn mua hàng', 1, 0, 1, 0, 1), ('PVI', N'Hóa đơn mua hàng: chi tiết', 0, 0, 0, 0, 1),
('PI2PV', N'Phiếu nhập mua: dòng lấy vào hóa đơn', 1, 0, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('PV', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('PV', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 1, 0, 0, 1),
('PV', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1), ('PV', 'ObjectID', 'ObjectID', N'Nhà cung cấp', 80, 4, 0, '', 3, 0, 0, 1),
('PV', 'ObjectName1', 'ObjectName1', N'Tên nhà cung cấp', 200, 4, 0, '', 4, 0, 0, 1), ('PV', 'InvNo', 'InvNo', N'Số hóa đơn', 90, 4, 0, '', 5, 0, 0, 1),
('PV', 'Memo1', 'Memo1', N'Diễn giải', 200, 4, 0, '', 6, 0, 0, 1), ('PV', 'BaseAmtBefVat', 'BaseAmtBefVat', N'Tiền trước thuế', 110, 2, 0, 'B', 7, 1, 0, 1),
('PV', 'BaseAmtVat', 'BaseAmtVat', N'Tiền thuế', 100, 2, 0, 'B', 8, 1, 0, 1), ('PV', 'BaseAmtAftVat', 'BaseAmtAftVat', N'Tổng tiền', 110, 2, 0, 'B', 9, 1, 0, 1),
('PV', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 10, 0, 0, 1), ('PV', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 11, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible)
SELECT g.GridID, x.ColName, x.ColName, x.Caption, x.ColWidth, x.ColType, IF(g.GridID = 'PVI', x.ColEditor, 0), x.ColFormat, x.ColIndex, x.IsSum,
       IF(g.GridID = 'PVI', x.IsAllowEdit, 0), x.IsVisible
  FROM (SELECT 'PVI' AS GridID UNION ALL SELECT 'PI2PV') g,
       (SELECT 'PIID' AS ColName, N'Phiếu nhập' AS Caption, 100 AS ColWidth, 4 AS ColType, 0 AS ColEditor, '' AS ColFormat, 0 AS ColIndex,
               0 AS IsSum, 0 AS IsAllowEdit, 1 AS IsVisible
        UNION ALL SELECT 'PIDate', N'Ngày nhập', 80, 3, 0, '', 1, 0, 0, 1 UNION ALL SELECT 'ItemID', N'Mặt hàng', 110, 4, 0, '', 2, 0, 0, 1
        UNION ALL SELECT 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 3, 0, 0, 1 UNION ALL SELECT 'UMID', N'Đvt', 60, 4, 0, '', 4, 0, 0, 1
        UNION ALL SELECT 'QtyUM', N'Số lượng', 90, 2, 0, 'Q', 5, 1, 0, 1 UNION ALL SELECT 'CostUM', N'Đơn giá', 100, 2, 2, 'U', 6, 0, 1, 1
        UNION ALL SELECT 'OrglAmt', N'Nguyên tệ', 110, 2, 2, 'O', 7, 1, 1, 0 UNION ALL SELECT 'BaseAmt', N'Thành tiền', 110, 2, 2, 'B', 8, 1, 1, 1
        UNION ALL SELECT 'PercentDis', N'% CK', 60, 2, 2, 'P', 9, 0, 1, 0 UNION ALL SELECT 'BaseAmtDis', N'Chiết khấu', 100, 2, 2, 'B', 10, 1, 1, 0
        UNION ALL SELECT 'BaseAmtTax', N'Thuế NK', 100, 2, 2, 'B', 11, 1, 1, 0 UNION ALL SELECT 'BaseAmtEcs', N'Thuế TTĐB', 100, 2, 2, 'B', 12, 1, 1, 0
        UNION ALL SELECT 'OrglAmtBefVat', N'Nguyên tệ trước thuế', 110, 2, 0, 'O', 13, 1, 0, 0
        UNION ALL SELECT 'BaseAmtBefVat', N'Tiền trước thuế', 110, 2, 0, 'B', 14, 1, 0, 1 UNION ALL SELECT 'VatID', N'Thuế GTGT', 60, 4, 6, '', 15, 0, 1, 1
        UNION ALL SELECT 'OrglAmtVat', N'Nguyên tệ thuế', 100, 2, 2, 'O', 16, 1, 1, 0 UNION ALL SELECT 'BaseAmtVat', N'Tiền thuế', 100, 2, 2, 'B', 17, 1, 1, 1
        UNION ALL SELECT 'OrglAmtAftVat', N'Nguyên tệ sau thuế', 110, 2, 0, 'O', 18, 1, 0, 0
        UNION ALL SELECT 'BaseAmtAftVat', N'Tổng tiền', 110, 2, 0, 'B', 19, 1, 0, 1 UNION ALL SELECT 'Remark1', N'Ghi chú', 150, 4, 0, '', 20, 0, 1, 1) x;
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('PV', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('PV', 'DocumentID', 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 2),
('PV', 'DocumentDate', 'DocumentDate', 3, N'Ngày', 'Date', '=', 3), ('PV', 'ObjectID', 'ObjectID', 4, N'Nhà cung cấp', 'Vendor', 'Like', 4),
('PV', 'InvNo', 'InvNo', 4, N'Số hóa đơn', 'Invoice', 'Like', 5);

-- The purchase receipt's (PI) and return's (PT) document maps and grid layouts: the lists PI/PT (PM_spReceive_Find), the lines
-- PII/PTI and their taxes PIX/PTX (both bound to PM_spReceiveItem_Load; the purchase order's line columns and the stock ones),
-- the lines over the limits PILMT and the lines of another vendor's order POIHR; find bars PI and PT.
INSERT INTO AP_tblEntryMap (TransID, TblName, IDName, DateName) VALUES ('PI', 'GA_tblEntry', 'DocumentID', 'DocumentDate'),
('PT', 'GA_tblEntry', 'DocumentID', 'DocumentDate');
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('PI', N'Phiếu nhập mua hàng', 1, 0, 1, 0, 1), ('PII', N'Phiếu nhập mua hàng: mặt hàng', 0, 0, 0, 0, 1),
('PIX', N'Phiếu nhập mua hàng: thuế', 0, 0, 0, 0, 1), ('PT', N'Phiếu xuất trả hàng', 1, 0, 1, 0, 1),
('PTI', N'Phiếu xuất trả hàng: mặt hàng', 0, 0, 0, 0, 1), ('PTX', N'Phiếu xuất trả hàng: thuế', 0, 0, 0, 0, 1),
('PILMT', N'Phiếu nhập mua: ngoài giới hạn', 1, 0, 0, 0, 0), ('POIHR', N'Đơn đặt hàng khác nhà cung cấp', 1, 0, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible)
SELECT g.GridID, IF(c.ColName = 'OrderID', 'DocumentID', IF(c.ColName = 'OrderDate', 'DocumentDate', c.ColName)),
       IF(c.ColField = 'OrderID', 'DocumentID', IF(c.ColField = 'OrderDate', 'DocumentDate', c.ColField)),
       IF(c.ColName = 'OrderID', N'Số phiếu', c.GridCaption), c.ColWidth, c.ColType, c.ColEditor, c.ColFormat, c.ColIndex, c.IsSum, c.IsAllowEdit, c.IsVisible
  FROM AP_tblGridColu c JOIN (SELECT 'PO' AS PO, 'PI' AS GridID UNION ALL SELECT 'PO', 'PT' UNION ALL SELECT 'POI', 'PII' UNION ALL SELECT 'POI', 'PTI'
                              UNION ALL SELECT 'POX', 'PIX' UNION ALL SELECT 'POX', 'PTX') g ON g.PO = c.GridID
 WHERE c.ColName NOT IN ('SOID', 'DevDate', 'ProjID');
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible)
SELECT g.GridID, x.ColName, x.ColName, x.Caption, x.ColWidth, x.ColType, x.ColEditor, '', x.ColIndex, 0, x.IsAllowEdit, x.IsVisible
  FROM (SELECT 'PII' AS GridID UNION ALL SELECT 'PTI') g,
       (SELECT 'LotID' AS ColName, N'Lô' AS Caption, 80 AS ColWidth, 4 AS ColType, 0 AS ColEditor, 23 AS ColIndex, 1 AS IsAllowEdit, 0 AS IsVisible
        UNION ALL SELECT 'LocalID', N'Vị trí', 80, 4, 10, 24, 1, 0 UNION ALL SELECT 'IvmAcctID', N'TK kho', 70, 4, 6, 25, 1, 0
        UNION ALL SELECT 'IdentityID', N'Mã định danh', 90, 4, 0, 26, 1, 0 UNION ALL SELECT 'POID', N'Đơn đặt hàng', 100, 4, 0, 27, 0, 1
        UNION ALL SELECT 'SOID', N'Đơn hàng bán', 100, 4, 0, 28, 0, 0) x;
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('PIX', 'FrameID', 'FrameID', N'Khung', 60, 4, 0, '', 13, 0, 0, 0), ('PTX', 'FrameID', 'FrameID', N'Khung', 60, 4, 0, '', 13, 0, 0, 0),
('PILMT', 'ItemID', 'ItemID', N'Mặt hàng', 100, 4, 0, '', 0, 0, 0, 1), ('PILMT', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 1, 0, 0, 1),
('PILMT', 'UMID', 'UMID', N'Đvt', 60, 4, 0, '', 2, 0, 0, 1), ('PILMT', 'QtyUM', 'QtyUM', N'Số lượng', 90, 2, 0, 'Q', 3, 0, 0, 1),
('PILMT', 'QtyLimit', 'QtyLimit', N'Giới hạn', 90, 2, 0, 'Q', 4, 0, 0, 1),
('POIHR', 'OrderID', 'OrderID', N'Số đơn hàng', 100, 4, 0, '', 0, 0, 0, 1), ('POIHR', 'OrderDate', 'OrderDate', N'Ngày', 80, 3, 0, '', 1, 0, 0, 1),
('POIHR', 'ObjectID', 'ObjectID', N'Nhà cung cấp', 80, 4, 0, '', 2, 0, 0, 1), ('POIHR', 'DebtObjID', 'DebtObjID', N'Đối tượng công nợ', 80, 4, 0, '', 3, 0, 0, 1),
('POIHR', 'OrglID', 'OrglID', N'Loại tiền', 50, 4, 0, '', 4, 0, 0, 1);
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow)
SELECT t.FindID, x.DataFind, x.DataFind, x.DataType, x.Caption1, x.Caption2, x.DataFunc, x.iRow
  FROM (SELECT 'PI' AS FindID UNION ALL SELECT 'PT') t,
       (SELECT 'PeriodID' AS DataFind, 4 AS DataType, N'Kỳ' AS Caption1, 'Period' AS Caption2, 'Like' AS DataFunc, 1 AS iRow
        UNION ALL SELECT 'DocumentID', 4, N'Số phiếu', 'Number', 'Like', 2 UNION ALL SELECT 'ObjectID', 4, N'Nhà cung cấp', 'Vendor', 'Like', 3
        UNION ALL SELECT 'InvNo', 4, N'Số hóa đơn', 'Invoice', 'Like', 4) x;
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow)
SELECT t.FindID, x.DataFind, x.DataFind, 1, x.Caption1, x.Caption2, x.DataFunc, x.iRow
  FROM (SELECT 'PI' AS FindID UNION ALL SELECT 'PT') t,
       (SELECT 'IsNoneVat' AS DataFind, N'Không hóa đơn' AS Caption1, 'No invoice' AS Caption2, '=' AS DataFunc, 5 AS iRow
        UNION ALL SELECT 'iHadPV', N'Đã có hóa đơn mua', 'Invoiced', '<=', 6) x;

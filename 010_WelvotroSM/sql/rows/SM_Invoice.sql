-- The sales invoice (SM_frmInvoice, SV): its list as the delivery notes' (SI), its lines SVI (SM_spInvoiceItem_Load's columns: the
-- note's item and quantity, the invoice's prices, VAT and accounts; 6 combo, 10 search), the note picker's lines SI2SV, find bar.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('SV', N'Hóa đơn bán hàng', 1, 0, 1, 0, 1), ('SVI', N'Hóa đơn bán hàng: mặt hàng', 0, 0, 0, 0, 1),
('SI2SV', N'Phiếu bán hàng chưa lập hóa đơn', 1, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible)
SELECT 'SV', c.ColName, c.ColField, c.GridCaption, c.ColWidth, c.ColType, c.ColEditor, c.ColFormat, c.ColIndex, c.IsSum, c.IsAllowEdit, c.IsVisible
  FROM AP_tblGridColu c WHERE c.GridID = 'SI';
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible)
SELECT g.GridID, c.ColName, c.ColField, c.GridCaption, c.ColWidth, c.ColType, IF(g.GridID = 'SI2SV', 0, c.ColEditor), c.ColFormat, c.ColIndex + 2,
       c.IsSum, IF(g.GridID = 'SI2SV' OR c.ColName IN ('ItemID', 'ColorID', 'SizeID', 'UMID', 'QtyUM'), 0, c.IsAllowEdit), c.IsVisible
  FROM AP_tblGridColu c JOIN (SELECT 'SVI' AS GridID UNION ALL SELECT 'SI2SV') g
 WHERE c.GridID = 'SII' AND c.ColName IN ('ItemID', 'ItemName1', 'ColorID', 'SizeID', 'UMID', 'QtyUM', 'UnitUM', 'OrglAmt', 'BaseAmt',
       'PercentDis', 'OrglAmtDis', 'BaseAmtDis', 'OrglAmtBefVat', 'BaseAmtBefVat', 'VatID', 'OrglAmtVat', 'BaseAmtVat', 'OrglAmtAftVat',
       'BaseAmtAftVat', 'Remark1', 'Remark2');
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('SVI', 'SIID', 'SIID', N'Phiếu bán hàng', 100, 4, 0, '', 0, 0, 0, 1), ('SVI', 'SIDate', 'SIDate', N'Ngày phiếu', 80, 3, 0, '', 1, 0, 0, 1),
('SVI', 'OffAcctID', 'OffAcctID', N'TK giá vốn', 70, 4, 6, '', 60, 0, 1, 0), ('SVI', 'SaleAcctID', 'SaleAcctID', N'TK doanh thu', 70, 4, 6, '', 61, 0, 1, 0),
('SVI', 'DisAcctID', 'DisAcctID', N'TK chiết khấu', 70, 4, 6, '', 62, 0, 1, 0), ('SVI', 'ProjID', 'ProjID', N'Công trình', 80, 4, 10, '', 63, 0, 1, 0),
('SI2SV', 'SIID', 'SIID', N'Phiếu bán hàng', 100, 4, 0, '', 0, 0, 0, 1), ('SI2SV', 'SIDate', 'SIDate', N'Ngày phiếu', 80, 3, 0, '', 1, 0, 0, 1);
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('SV', 'DocumentID', 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 1), ('SV', 'ObjectID', 'ObjectID', 4, N'Khách hàng', 'Customer', 'Like', 2),
('SV', 'Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 3), ('SV', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', '=', 4);

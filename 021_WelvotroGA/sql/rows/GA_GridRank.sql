-- The documents that post to the journal (AD_tblTransList.IsJournal: GRR's kinds, GA15's list) and the grids of GRR (renumbering),
-- and GIN (invoice ranks). GIS is read by two screens: GA_frmInvSearch (the menu code GIS) and IM_frmGet ("G" & its TransID1 IS, the
-- issue requisitions): IM's rows lay out the voucher, the invoice columns below follow them; each screen's list fills its own.
UPDATE AD_tblTransList t SET t.IsJournal = 1
 WHERE t.TransID IN ('SI', 'ST', 'PI', 'PT', 'CR', 'CP', 'BR', 'BP', 'GJ', 'DP', 'DR', 'MI', 'OI');
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('GRR', N'Tạo lại số chứng từ', 1, 1, 0, 0, 0),
('GIN', N'Đánh số thứ tự hóa đơn', 0, 1, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('GRR', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0),
('GRR', 'DocumentID1', 'DocumentID1', N'Số hiện tại', 110, 4, 0, '', 1, 0, 0, 1),
('GRR', 'DocumentID2', 'DocumentID2', N'Số mới', 110, 4, 0, '', 2, 0, 0, 1),
('GRR', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 3, 0, 0, 1),
('GRR', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 4, 0, 0, 1),
('GRR', 'ObjectID', 'ObjectID', N'Đối tượng', 80, 4, 0, '', 5, 0, 0, 1),
('GRR', 'BaseAmt', 'BaseAmt', N'Số tiền', 110, 2, 0, 'B', 6, 0, 0, 1),
('GIN', 'RowID', 'RowID', 'RowID', 80, 4, 0, '', 0, 0, 0, 0),
('GIN', 'InvRank', 'InvRank', N'Số thứ tự', 60, 2, 2, 'N0', 1, 0, 1, 1),
('GIN', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 2, 0, 0, 1),
('GIN', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 3, 0, 0, 1),
('GIN', 'InvSeri', 'InvSeri', N'Ký hiệu', 70, 4, 0, '', 4, 0, 0, 1),
('GIN', 'InvNo', 'InvNo', N'Số hóa đơn', 90, 4, 0, '', 5, 0, 0, 1),
('GIN', 'InvDate', 'InvDate', N'Ngày hóa đơn', 80, 3, 0, '', 6, 0, 0, 1),
('GIN', 'InvName', 'InvName', N'Tên trên hóa đơn', 200, 4, 0, '', 7, 0, 0, 1),
('GIN', 'InvCode', 'InvCode', N'Mã số thuế', 100, 4, 0, '', 8, 0, 0, 1),
('GIN', 'BaseAmtBefVat', 'BaseAmtBefVat', N'Tiền trước thuế', 110, 2, 0, 'B', 9, 1, 0, 1),
('GIN', 'BaseAmtVat', 'BaseAmtVat', N'Tiền thuế', 100, 2, 0, 'B', 10, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('GIS', 'TransID', 'TransID', N'Loại CT', 50, 4, 0, '', 7, 0, 0, 1),
('GIS', 'InvSeri', 'InvSeri', N'Ký hiệu HĐ', 70, 4, 0, '', 8, 0, 0, 1),
('GIS', 'InvNo', 'InvNo', N'Số hóa đơn', 90, 4, 0, '', 9, 0, 0, 1),
('GIS', 'InvDate', 'InvDate', N'Ngày hóa đơn', 80, 3, 0, '', 10, 0, 0, 1),
('GIS', 'InvName', 'InvName', N'Tên trên hóa đơn', 200, 4, 0, '', 11, 0, 0, 1),
('GIS', 'InvCode', 'InvCode', N'Mã số thuế', 100, 4, 0, '', 12, 0, 0, 1);

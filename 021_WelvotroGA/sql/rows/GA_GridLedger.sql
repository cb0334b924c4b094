-- Grid layouts of the ledger (GA_rptLedger, GridID GA12 & its layout option: 1 lines by account, 2 with their offset accounts), bound to
-- GA_rptLedger's columns: the columns the screen puts in its header bands, the account and document in the fixed band.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('GA121', N'Sổ cái: theo tài khoản', 1, 0, 1, 1, 1), ('GA122', N'Sổ cái: tài khoản đối ứng', 1, 0, 1, 1, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA121', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('GA121', 'TransID', 'TransID', N'Loại', 50, 4, 0, '', 1, 0, 0, 0),
('GA121', 'AccountID', 'AccountID', N'Tài khoản', 80, 4, 0, '', 2, 0, 1, 1), ('GA121', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 3, 0, 1, 1),
('GA121', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 4, 0, 1, 1), ('GA121', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 5, 0, 0, 1),
('GA121', 'BaseDeb', 'BaseDeb', N'Nợ', 110, 2, 0, 'B', 6, 1, 0, 1), ('GA121', 'BaseCrd', 'BaseCrd', N'Có', 110, 2, 0, 'B', 7, 1, 0, 1),
('GA121', 'OrglID', 'OrglID', N'Loại tiền', 50, 4, 0, '', 8, 0, 0, 1), ('GA121', 'OrglRate', 'OrglRate', N'Tỷ giá', 70, 2, 0, 'R', 9, 0, 0, 1),
('GA121', 'OrglDeb', 'OrglDeb', N'Nợ nguyên tệ', 100, 2, 0, 'O', 10, 1, 0, 1), ('GA121', 'OrglCrd', 'OrglCrd', N'Có nguyên tệ', 100, 2, 0, 'O', 11, 1, 0, 1),
('GA121', 'DebtObjID', 'DebtObjID', N'Đối tượng', 80, 4, 0, '', 12, 0, 0, 1), ('GA121', 'ObjectName1', 'ObjectName1', N'Tên đối tượng', 200, 4, 0, '', 13, 0, 0, 1),
('GA121', 'ProjID', 'ProjID', N'Công trình', 80, 4, 0, '', 14, 0, 0, 1), ('GA121', 'JobID', 'JobID', N'Công việc', 80, 4, 0, '', 15, 0, 0, 1),
('GA121', 'CostID', 'CostID', N'Khoản mục phí', 80, 4, 0, '', 16, 0, 0, 1),
('GA122', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('GA122', 'TransID', 'TransID', N'Loại', 50, 4, 0, '', 1, 0, 0, 0),
('GA122', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 2, 0, 1, 1), ('GA122', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 3, 0, 1, 1),
('GA122', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 4, 0, 0, 1), ('GA122', 'AccountID', 'AccountID', N'Tài khoản', 80, 4, 0, '', 5, 0, 0, 1),
('GA122', 'OffAcctID', 'OffAcctID', N'TK đối ứng', 80, 4, 0, '', 6, 0, 0, 1), ('GA122', 'DebBase', 'DebBase', N'Nợ', 110, 2, 0, 'B', 7, 1, 0, 1),
('GA122', 'CrdBase', 'CrdBase', N'Có', 110, 2, 0, 'B', 8, 1, 0, 1), ('GA122', 'ObjectID', 'ObjectID', N'Đối tượng', 80, 4, 0, '', 9, 0, 0, 1),
('GA122', 'ObjectName1', 'ObjectName1', N'Tên đối tượng', 200, 4, 0, '', 10, 0, 0, 1), ('GA122', 'ProjID', 'ProjID', N'Công trình', 80, 4, 0, '', 11, 0, 0, 1),
('GA122', 'JobID', 'JobID', N'Công việc', 80, 4, 0, '', 12, 0, 0, 1), ('GA122', 'CostID', 'CostID', N'Khoản mục phí', 80, 4, 0, '', 13, 0, 0, 1);

-- Grid layouts of the general ledger reports (GridID = menu code), bound to their procedures' columns.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('GA11', N'Cân đối tài khoản', 1, 0, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA11', 'AccountID', 'AccountID', N'Tài khoản', 80, 4, 0, '', 0, 0, 1, 1),
('GA11', 'AccountName1', 'AccountName1', N'Tên tài khoản', 220, 4, 0, '', 1, 0, 1, 1),
('GA11', 'BaseDebA', 'BaseDebA', N'Nợ', 110, 2, 0, 'B', 2, 1, 0, 1),
('GA11', 'BaseCrdA', 'BaseCrdA', N'Có', 110, 2, 0, 'B', 3, 1, 0, 1),
('GA11', 'BaseDebB', 'BaseDebB', N'Nợ', 110, 2, 0, 'B', 4, 1, 0, 1),
('GA11', 'BaseCrdB', 'BaseCrdB', N'Có', 110, 2, 0, 'B', 5, 1, 0, 1),
('GA11', 'BaseDebC', 'BaseDebC', N'Nợ', 110, 2, 0, 'B', 6, 1, 0, 1),
('GA11', 'BaseCrdC', 'BaseCrdC', N'Có', 110, 2, 0, 'B', 7, 1, 0, 1);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('GA151', N'Sổ nhật ký chung', 1, 0, 1, 0, 1),
('GA152', N'Sổ nhật ký chung: cặp nợ có', 1, 0, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA151', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 0, 0, 1, 1),
('GA151', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 1, 0, 1, 1),
('GA151', 'Memo1', 'Memo1', N'Diễn giải', 220, 4, 0, '', 2, 0, 0, 1),
('GA151', 'AccountID', 'AccountID', N'Tài khoản', 80, 4, 0, '', 3, 0, 0, 1),
('GA151', 'BaseDeb', 'BaseDeb', N'Nợ', 110, 2, 0, 'B', 4, 1, 0, 1),
('GA151', 'BaseCrd', 'BaseCrd', N'Có', 110, 2, 0, 'B', 5, 1, 0, 1),
('GA151', 'OrglID', 'OrglID', N'Loại tiền', 50, 4, 0, '', 6, 0, 0, 1),
('GA151', 'OrglRate', 'OrglRate', N'Tỷ giá', 70, 2, 0, 'R', 7, 0, 0, 1),
('GA151', 'OrglDeb', 'OrglDeb', N'Nợ', 100, 2, 0, 'O', 8, 1, 0, 1),
('GA151', 'OrglCrd', 'OrglCrd', N'Có', 100, 2, 0, 'O', 9, 1, 0, 1),
('GA151', 'ProjID', 'ProjID', N'Dự án', 80, 4, 0, '', 10, 0, 0, 1),
('GA151', 'JobID', 'JobID', N'TTCP', 80, 4, 0, '', 11, 0, 0, 1),
('GA151', 'CostID', 'CostID', N'Mục phí', 80, 4, 0, '', 12, 0, 0, 1),
('GA151', 'DebtObjID', 'DebtObjID', N'Đối tượng', 80, 4, 0, '', 13, 0, 0, 1),
('GA151', 'ObjectName1', 'ObjectName1', N'Tên đối tượng', 180, 4, 0, '', 14, 0, 0, 1),
('GA151', 'Remark1', 'Remark1', N'Ghi chú', 150, 4, 0, '', 15, 0, 0, 1),
('GA151', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 16, 0, 0, 1),
('GA151', 'CreatedDate', 'CreatedDate', N'Ngày tạo', 120, 3, 0, '', 17, 0, 0, 1),
('GA152', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 0, 0, 1, 1),
('GA152', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 1, 0, 1, 1),
('GA152', 'Memo1', 'Memo1', N'Diễn giải', 220, 4, 0, '', 2, 0, 0, 1),
('GA152', 'BaseAmt', 'BaseAmt', N'Số tiền', 110, 2, 0, 'B', 3, 1, 0, 1),
('GA152', 'DebAcctID', 'DebAcctID', N'Nợ', 80, 4, 0, '', 4, 0, 0, 1),
('GA152', 'CrdAcctID', 'CrdAcctID', N'Có', 80, 4, 0, '', 5, 0, 0, 1),
('GA152', 'DebProjID', 'DebProjID', N'Nợ', 80, 4, 0, '', 6, 0, 0, 1),
('GA152', 'CrdProjID', 'CrdProjID', N'Có', 80, 4, 0, '', 7, 0, 0, 1),
('GA152', 'DebJobID', 'DebJobID', N'Nợ', 80, 4, 0, '', 8, 0, 0, 1),
('GA152', 'CrdJobID', 'CrdJobID', N'Có', 80, 4, 0, '', 9, 0, 0, 1),
('GA152', 'DebCostID', 'DebCostID', N'Nợ', 80, 4, 0, '', 10, 0, 0, 1),
('GA152', 'CrdCostID', 'CrdCostID', N'Có', 80, 4, 0, '', 11, 0, 0, 1),
('GA152', 'DebObjID', 'DebObjID', N'Nợ', 80, 4, 0, '', 12, 0, 0, 1),
('GA152', 'CrdObjID', 'CrdObjID', N'Có', 80, 4, 0, '', 13, 0, 0, 1),
('GA152', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 14, 0, 0, 1),
('GA152', 'CreatedDate', 'CreatedDate', N'Ngày tạo', 120, 3, 0, '', 15, 0, 0, 1);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('GA22', N'Bảng kê chi phí tổng hợp', 1, 0, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA22', 'AccountID', 'AccountID', N'Tài khoản', 80, 4, 0, '', 0, 0, 1, 1),
('GA22', 'ProjID', 'ProjID', N'Dự án', 80, 4, 0, '', 1, 0, 0, 1),
('GA22', 'JobID', 'JobID', N'Mã', 80, 4, 0, '', 2, 0, 0, 1),
('GA22', 'JobName1', 'JobName1', N'Tên', 180, 4, 0, '', 3, 0, 0, 1),
('GA22', 'CostID', 'CostID', N'Mã', 80, 4, 0, '', 4, 0, 0, 1),
('GA22', 'CostName1', 'CostName1', N'Tên', 180, 4, 0, '', 5, 0, 0, 1),
('GA22', 'BaseDeb', 'BaseDeb', N'Nợ', 110, 2, 0, 'B', 6, 1, 0, 1),
('GA22', 'BaseCrd', 'BaseCrd', N'Có', 110, 2, 0, 'B', 7, 1, 0, 1),
('GA22', 'Amount', 'Amount', N'Chi phí', 110, 2, 0, 'B', 8, 1, 0, 1);

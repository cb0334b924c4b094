-- The banded layouts of the account summaries by offset account GA13, GA14 and the cost detail GA21: the account in the fixed band;
-- the cost analysis pivot GA29: cost centre and item by period.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('GA13', N'Sổ tổng hợp tài khoản', 1, 1, 1, 1, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA13', 'AccountID', 'AccountID', N'Tài khoản', 100, 4, 0, '', 0, 0, 1, 1), ('GA13', 'AccountName1', 'AccountName1', N'Tên tài khoản', 200, 4, 0, '', 1, 0, 1, 1),
('GA13', 'AccountName2', 'AccountName2', N'Tên tài khoản (2)', 200, 4, 0, '', 2, 0, 0, 0), ('GA13', 'OffAcctID', 'OffAcctID', N'TK đối ứng', 100, 4, 0, '', 3, 0, 0, 1),
('GA13', 'OffAcctName1', 'OffAcctName1', N'Tên TK đối ứng', 200, 4, 0, '', 4, 0, 0, 1), ('GA13', 'BaseDeb', 'BaseDeb', N'Nợ', 110, 2, 0, 'B', 5, 1, 0, 1),
('GA13', 'BaseCrd', 'BaseCrd', N'Có', 110, 2, 0, 'B', 6, 1, 0, 1);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('GA14', N'Sổ tổng hợp đối ứng tài khoản', 1, 1, 1, 1, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA14', 'AccountID', 'AccountID', N'Tài khoản', 100, 4, 0, '', 0, 0, 1, 1), ('GA14', 'AccountName1', 'AccountName1', N'Tên tài khoản', 200, 4, 0, '', 1, 0, 1, 1),
('GA14', 'AccountName2', 'AccountName2', N'Tên tài khoản (2)', 200, 4, 0, '', 2, 0, 0, 0), ('GA14', 'OffAcctID', 'OffAcctID', N'TK đối ứng', 100, 4, 0, '', 3, 0, 0, 1),
('GA14', 'OffAcctName1', 'OffAcctName1', N'Tên TK đối ứng', 200, 4, 0, '', 4, 0, 0, 1), ('GA14', 'BaseDeb', 'BaseDeb', N'Nợ', 110, 2, 0, 'B', 5, 1, 0, 1),
('GA14', 'BaseCrd', 'BaseCrd', N'Có', 110, 2, 0, 'B', 6, 1, 0, 1);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('GA21', N'Bảng kê chi phí chi tiết', 1, 1, 1, 1, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA21', 'AccountID', 'AccountID', N'Tài khoản', 100, 4, 0, '', 0, 0, 1, 1), ('GA21', 'MRowID', 'MRowID', N'MRowID', 100, 4, 0, '', 1, 0, 0, 0),
('GA21', 'TransID', 'TransID', N'Loại', 100, 4, 0, '', 2, 0, 0, 0), ('GA21', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 3, 0, 0, 1),
('GA21', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 4, 0, 0, 1), ('GA21', 'Memo1', 'Memo1', N'Diễn giải', 200, 4, 0, '', 5, 0, 0, 1),
('GA21', 'Remark1', 'Remark1', N'Ghi chú', 200, 4, 0, '', 6, 0, 0, 1), ('GA21', 'ProjID', 'ProjID', N'Dự án', 100, 4, 0, '', 7, 0, 0, 1),
('GA21', 'JobID', 'JobID', N'Đối tượng CP', 100, 4, 0, '', 8, 0, 0, 1), ('GA21', 'JobName1', 'JobName1', N'Tên đối tượng CP', 200, 4, 0, '', 9, 0, 0, 1),
('GA21', 'CostID', 'CostID', N'Khoản mục', 100, 4, 0, '', 10, 0, 0, 1), ('GA21', 'CostName1', 'CostName1', N'Tên khoản mục', 200, 4, 0, '', 11, 0, 0, 1),
('GA21', 'BaseDeb', 'BaseDeb', N'Nợ', 110, 2, 0, 'B', 12, 1, 0, 1), ('GA21', 'BaseCrd', 'BaseCrd', N'Có', 110, 2, 0, 'B', 13, 1, 0, 1),
('GA21', 'Amount', 'Amount', N'Chi phí', 110, 2, 0, 'B', 14, 1, 0, 1);
INSERT INTO AP_tblPivotGrid (PivotID, FieldID, FieldName, FieldType, FieldFormat, FieldWidth, PivotArea, PivotIndex, IsVisible) VALUES
('GA29', 'AccountID', N'Tài khoản', 4, '', 80, 2, 1, 1), ('GA29', 'ProjID', N'Dự án', 4, '', 80, 2, 2, 1), ('GA29', 'JobID', N'Đối tượng CP', 4, '', 90, 0, 3, 1),
('GA29', 'JobName1', N'Tên đối tượng CP', 4, '', 200, 0, 4, 1), ('GA29', 'CostName1', N'Khoản mục', 4, '', 200, 0, 5, 1),
('GA29', 'PeriodID', N'Kỳ', 4, '', 70, 1, 6, 1), ('GA29', 'Amount', N'Chi phí', 2, 'n0', 110, 3, 7, 1);

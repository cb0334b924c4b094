-- Grid layouts of the project result (GA91) and of the statements' analyses and ratios (GA95-GA99), bound to their procedures'
-- columns (GA_ProjPL.sql, GA_FReportA.sql).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('GA91', N'Kết quả kinh doanh Dự án', 1, 0, 1, 1, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA91', 'ProjID', 'ProjID', N'Dự án', 80, 4, 0, '', 0, 0, 1, 1),
('GA91', 'ProjName1', 'ProjName1', N'Tên dự án', 160, 4, 0, '', 1, 0, 0, 1),
('GA91', 'JobID', 'JobID', N'TTCP', 80, 4, 0, '', 2, 0, 0, 1),
('GA91', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 3, 0, 0, 1),
('GA91', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 4, 0, 0, 1),
('GA91', 'Memo1', 'Memo1', N'Diễn giải', 200, 4, 0, '', 5, 0, 0, 1),
('GA91', 'AccountID', 'AccountID', N'Tài khoản', 80, 4, 0, '', 6, 0, 0, 1),
('GA91', 'Revenue', 'Revenue', N'Doanh thu', 120, 2, 0, 'B', 7, 1, 0, 1),
('GA91', 'Cost', 'Cost', N'Chi phí', 120, 2, 0, 'B', 8, 1, 0, 1),
('GA91', 'Profit', 'Profit', N'Lãi (lỗ)', 120, 2, 0, 'B', 9, 1, 0, 1),
('GA91', 'TransID', 'TransID', N'Loại CT', 50, 4, 0, '', 10, 0, 0, 0);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('GA95', N'Chỉ số tài chính', 1, 0, 0, 0, 0), ('GA96', N'Phân tích chỉ số tài chính', 1, 0, 0, 0, 0),
('GA97', N'Phân tích bảng CĐKT', 1, 0, 0, 0, 0), ('GA98', N'Phân tích lưu chuyển tiền tệ', 1, 0, 0, 0, 0),
('GA99', N'Phân tích kết quả kinh doanh', 1, 0, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible)
SELECT g.GridID, c.ColName, c.ColName, c.GridCaption, c.ColWidth, c.ColType, 0, IF(c.ColType <> 2, '', IF(c.ColName = 'Rate', 'N1', IF(g.GridID IN ('GA95', 'GA96'), 'N2', 'B'))),
       c.ColIndex, 0, c.IsFixed, 1
  FROM AP_tblGridList g CROSS JOIN (
       SELECT 'CodeID' AS ColName, N'Mã số' AS GridCaption, 60 AS ColWidth, 4 AS ColType, 0 AS ColIndex, 1 AS IsFixed
       UNION ALL SELECT 'Content1', N'Chỉ tiêu', 300, 4, 1, 1
       UNION ALL SELECT 'PeriodID', N'Kỳ', 70, 4, 2, 0
       UNION ALL SELECT 'Amount', N'Số kỳ này', 130, 2, 3, 0
       UNION ALL SELECT 'AmountPrev', N'Số kỳ trước', 130, 2, 4, 0
       UNION ALL SELECT 'Diff', N'Chênh lệch', 130, 2, 5, 0
       UNION ALL SELECT 'Rate', N'Tỷ lệ (%)', 80, 2, 6, 0) c
 WHERE g.GridID IN ('GA95', 'GA96', 'GA97', 'GA98', 'GA99');
-- Their pivots (AP_PivotLayout by menu code), laid out as GA29's: the statement's lines down, the periods across, the amount.
INSERT INTO AP_tblPivotGrid (PivotID, FieldID, FieldName, FieldType, FieldFormat, FieldWidth, PivotArea, PivotIndex, IsVisible)
SELECT g.GridID, c.FieldID, c.FieldName, c.FieldType, IF(c.FieldType <> 2, '', IF(g.GridID IN ('GA95', 'GA96'), 'N2', 'B')), c.FieldWidth,
       c.PivotArea, c.PivotIndex, 1
  FROM AP_tblGridList g CROSS JOIN (
       SELECT 'CodeID' AS FieldID, N'Mã số' AS FieldName, 4 AS FieldType, 60 AS FieldWidth, 0 AS PivotArea, 1 AS PivotIndex
       UNION ALL SELECT 'Content1', N'Chỉ tiêu', 4, 300, 0, 2
       UNION ALL SELECT 'PeriodID', N'Kỳ', 4, 70, 1, 3
       UNION ALL SELECT 'Amount', N'Số tiền', 2, 130, 3, 4) c
 WHERE g.GridID IN ('GA95', 'GA96', 'GA97', 'GA98', 'GA99');

-- OM49's pivot (AP_PivotLayout by menu code) over OM_rptAnalysis's columns, laid out as GA29's: vendor and product down, the
-- periods across, branch and item group to filter on, the quantities ordered, received and returned and the amount.
INSERT INTO AP_tblPivotGrid (PivotID, FieldID, FieldName, FieldType, FieldFormat, FieldWidth, PivotArea, PivotIndex, IsVisible) VALUES
('OM49', 'ObjectID', N'Nhà gia công', 4, '', 80, 0, 1, 1), ('OM49', 'ObjectName1', N'Tên nhà gia công', 4, '', 200, 0, 2, 1),
('OM49', 'FItemID', N'Sản phẩm', 4, '', 90, 0, 3, 1), ('OM49', 'ItemName1', N'Tên sản phẩm', 4, '', 200, 0, 4, 1),
('OM49', 'PeriodID', N'Kỳ', 4, '', 70, 1, 5, 1), ('OM49', 'BranchID', N'Chi nhánh', 4, '', 80, 2, 6, 1),
('OM49', 'ItemGrpID', N'Nhóm hàng', 4, '', 80, 2, 7, 1), ('OM49', 'QtyOO', N'SL đặt gia công', 2, 'Q', 100, 3, 8, 1),
('OM49', 'QtyOF', N'SL nhận', 2, 'Q', 100, 3, 9, 1), ('OM49', 'QtyOT', N'SL trả lại', 2, 'Q', 100, 3, 10, 1),
('OM49', 'AmtBefVat', N'Tiền gia công', 2, 'B', 110, 3, 11, 1);

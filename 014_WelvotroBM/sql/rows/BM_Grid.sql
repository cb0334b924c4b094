-- Start-up rows: the grid layouts of BM's plan screens by GridID (menu code; the code with D is the plan's lines): the columns their procedures return.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly) VALUES
('BMS', N'BM:  Kế hoạch bán hàng', 1),
('BMSD', N'BM:  Chi tiết kế hoạch bán hàng', 0),
('BMP', N'BM:  Kế hoạch mua hàng', 1),
('BMPD', N'BM:  Chi tiết kế hoạch mua hàng', 0),
('BMC', N'BM:  Kế hoạch ngân sách', 1),
('BMCD', N'BM:  Chi tiết kế hoạch ngân sách', 0),
('BME', N'BM:  Kế hoạch chi phí', 1),
('BMED', N'BM:  Chi tiết kế hoạch chi phí', 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsFixed, IsAllowEdit, IsVisible) VALUES
('BMS', 'MRowID', 'MRowID', N'Mã phiếu', 100, 4, 0, '', 1, 0, 0, 0),
('BMS', 'BranchID', 'BranchID', N'Đơn vị', 80, 4, 0, '', 2, 0, 0, 1),
('BMS', 'PeriodID', 'PeriodID', N'Kỳ', 70, 4, 0, '', 3, 0, 0, 1),
('BMS', 'ApplyID', 'ApplyID', N'Áp dụng', 70, 4, 0, '', 4, 0, 0, 1),
('BMS', 'Memo1', 'Memo1', N'Diễn giải', 220, 4, 0, '', 5, 0, 0, 1),
('BMS', 'Memo2', 'Memo2', N'Ghi chú', 160, 4, 0, '', 6, 0, 0, 1),
('BMS', 'BudgetAmt', 'BudgetAmt', N'Số tiền', 120, 2, 0, 'n0', 7, 0, 0, 1),
('BMS', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 8, 0, 0, 1),
('BMP', 'MRowID', 'MRowID', N'Mã phiếu', 100, 4, 0, '', 1, 0, 0, 0),
('BMP', 'BranchID', 'BranchID', N'Đơn vị', 80, 4, 0, '', 2, 0, 0, 1),
('BMP', 'PeriodID', 'PeriodID', N'Kỳ', 70, 4, 0, '', 3, 0, 0, 1),
('BMP', 'ApplyID', 'ApplyID', N'Áp dụng', 70, 4, 0, '', 4, 0, 0, 1),
('BMP', 'Memo1', 'Memo1', N'Diễn giải', 220, 4, 0, '', 5, 0, 0, 1),
('BMP', 'Memo2', 'Memo2', N'Ghi chú', 160, 4, 0, '', 6, 0, 0, 1),
('BMP', 'BudgetAmt', 'BudgetAmt', N'Số tiền', 120, 2, 0, 'n0', 7, 0, 0, 1),
('BMP', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 8, 0, 0, 1),
('BMC', 'MRowID', 'MRowID', N'Mã phiếu', 100, 4, 0, '', 1, 0, 0, 0),
('BMC', 'BranchID', 'BranchID', N'Đơn vị', 80, 4, 0, '', 2, 0, 0, 1),
('BMC', 'PeriodID', 'PeriodID', N'Kỳ', 70, 4, 0, '', 3, 0, 0, 1),
('BMC', 'Memo1', 'Memo1', N'Diễn giải', 220, 4, 0, '', 4, 0, 0, 1),
('BMC', 'Memo2', 'Memo2', N'Ghi chú', 160, 4, 0, '', 5, 0, 0, 1),
('BMC', 'BudgetAmt', 'BudgetAmt', N'Số tiền', 120, 2, 0, 'n0', 6, 0, 0, 1),
('BMC', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 7, 0, 0, 1),
('BME', 'MRowID', 'MRowID', N'Mã phiếu', 100, 4, 0, '', 1, 0, 0, 0),
('BME', 'BranchID', 'BranchID', N'Đơn vị', 80, 4, 0, '', 2, 0, 0, 1),
('BME', 'PeriodID', 'PeriodID', N'Kỳ', 70, 4, 0, '', 3, 0, 0, 1),
('BME', 'Memo1', 'Memo1', N'Diễn giải', 220, 4, 0, '', 4, 0, 0, 1),
('BME', 'Memo2', 'Memo2', N'Ghi chú', 160, 4, 0, '', 5, 0, 0, 1),
('BME', 'BudgetAmt', 'BudgetAmt', N'Số tiền', 120, 2, 0, 'n0', 6, 0, 0, 1),
('BME', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 7, 0, 0, 1),
('BMSD', 'DetailID', 'DetailID', N'Mã', 100, 4, 0, '', 1, 0, 1, 1),
('BMSD', 'DetailName', 'DetailName', N'Tên', 220, 4, 0, '', 2, 0, 0, 1),
('BMSD', 'UMID1', 'UMID1', N'ĐVT 1', 70, 4, 6, '', 3, 0, 1, 1),
('BMSD', 'BudgetQty1', 'BudgetQty1', N'Số lượng 1', 90, 2, 1, 'n2', 4, 0, 1, 1),
('BMSD', 'UMID2', 'UMID2', N'ĐVT 2', 70, 4, 6, '', 5, 0, 1, 1),
('BMSD', 'BudgetQty2', 'BudgetQty2', N'Số lượng 2', 90, 2, 1, 'n2', 6, 0, 1, 1),
('BMSD', 'BudgetAmt', 'BudgetAmt', N'Số tiền', 120, 2, 1, 'n0', 7, 0, 1, 1),
('BMSD', 'Remark', 'Remark', N'Ghi chú', 160, 4, 0, '', 8, 0, 1, 1),
('BMPD', 'DetailID', 'DetailID', N'Mã', 100, 4, 0, '', 1, 0, 1, 1),
('BMPD', 'DetailName', 'DetailName', N'Tên', 220, 4, 0, '', 2, 0, 0, 1),
('BMPD', 'UMID', 'UMID', N'ĐVT', 70, 4, 6, '', 3, 0, 1, 1),
('BMPD', 'BudgetQty', 'BudgetQty', N'Số lượng', 90, 2, 1, 'n2', 4, 0, 1, 1),
('BMPD', 'BudgetAmt', 'BudgetAmt', N'Số tiền', 120, 2, 1, 'n0', 5, 0, 1, 1),
('BMPD', 'Remark', 'Remark', N'Ghi chú', 160, 4, 0, '', 6, 0, 1, 1),
('BMCD', 'PRTypeID', 'PRTypeID', N'Loại thu chi', 100, 4, 6, '', 1, 0, 1, 1),
('BMCD', 'PRTypeName1', 'PRTypeName1', N'Tên loại', 220, 4, 0, '', 2, 0, 0, 1),
('BMCD', 'iPRType', 'iPRType', N'iPRType', 50, 1, 0, '', 3, 0, 0, 0),
('BMCD', 'iPRTypeText', 'iPRTypeText', N'Tính chất', 90, 4, 0, '', 4, 0, 0, 1),
('BMCD', 'BudgetAmt', 'BudgetAmt', N'Số tiền', 120, 2, 1, 'n0', 5, 0, 1, 1),
('BMCD', 'Remark', 'Remark', N'Ghi chú', 160, 4, 0, '', 6, 0, 1, 1),
('BMED', 'AcctID', 'AcctID', N'Tài khoản', 90, 4, 6, '', 1, 0, 1, 1),
('BMED', 'AcctName', 'AcctName', N'Tên tài khoản', 200, 4, 0, '', 2, 0, 0, 1),
('BMED', 'ProjID', 'ProjID', N'Dự án', 90, 4, 10, '', 3, 0, 1, 1),
('BMED', 'JobID', 'JobID', N'Công việc', 90, 4, 10, '', 4, 0, 1, 1),
('BMED', 'CostID', 'CostID', N'Khoản mục', 90, 4, 10, '', 5, 0, 1, 1),
('BMED', 'BudgetAmt', 'BudgetAmt', N'Số tiền', 120, 2, 1, 'n0', 6, 0, 1, 1),
('BMED', 'Remark', 'Remark', N'Ghi chú', 160, 4, 0, '', 7, 0, 1, 1);
-- The find bars of the plan screens (FindID = menu code): DataFind the column of the _Find procedure's plan B.
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('BMS', 'B.PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('BMS', 'B.BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 2), ('BMS', 'B.Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 3),
('BMP', 'B.PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('BMP', 'B.BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 2), ('BMP', 'B.Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 3),
('BMC', 'B.PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('BMC', 'B.BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 2), ('BMC', 'B.Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 3),
('BME', 'B.PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('BME', 'B.BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 2), ('BME', 'B.Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 3);
-- The apply-to codes of the sales and purchase plans (the lines' pick list in btnGet follows them).
INSERT INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES
('BMS', 'OS', N'Nhân viên bán hàng', 'Salesman', 1), ('BMS', 'OJ', N'Khách hàng', 'Customer', 2), ('BMS', 'OG', N'Nhóm đối tượng', 'Object group', 3),
('BMS', 'IT', N'Hàng hóa', 'Item', 4), ('BMS', 'IG', N'Nhóm hàng', 'Item group', 5), ('BMS', 'ID', N'Hàng hóa (chi tiết)', 'Item detail', 6);
-- The sales plan report (BM52): period fixed, the plan's line scrolls, unit and value go in their own band.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly) VALUES ('BM52', N'BM:  Kế hoạch bán hàng', 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsFixed, IsAllowEdit, IsVisible) VALUES
('BM52', 'PeriodID', 'PeriodID', N'Kỳ', 70, 4, 0, '', 1, 1, 0, 1), ('BM52', 'BranchID', 'BranchID', N'Đơn vị', 70, 4, 0, '', 2, 0, 0, 1),
('BM52', 'DetailID', 'DetailID', N'Mã', 100, 4, 0, '', 3, 0, 0, 1), ('BM52', 'DetailName', 'DetailName', N'Tên', 220, 4, 0, '', 4, 0, 0, 1),
('BM52', 'UMID', 'UMID', N'ĐVT', 60, 4, 0, '', 5, 0, 0, 1), ('BM52', 'BudgetValue', 'BudgetValue', N'Kế hoạch', 120, 2, 0, 'n2', 6, 0, 0, 1);
-- The sales plan against what was done (BM62): plan, implemented and actual values and their differences.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly) VALUES ('BM62', N'BM:  Kế hoạch bán hàng: Thực hiện', 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsFixed, IsAllowEdit, IsVisible) VALUES
('BM62', 'PeriodID', 'PeriodID', N'Kỳ', 70, 4, 0, '', 1, 1, 0, 1), ('BM62', 'BranchID', 'BranchID', N'Đơn vị', 70, 4, 0, '', 2, 0, 0, 1),
('BM62', 'DetailID', 'DetailID', N'Mã', 100, 4, 0, '', 3, 0, 0, 1), ('BM62', 'DetailName', 'DetailName', N'Tên', 220, 4, 0, '', 4, 0, 0, 1),
('BM62', 'UMID', 'UMID', N'ĐVT', 60, 4, 0, '', 5, 0, 0, 1), ('BM62', 'BudgetValue', 'BudgetValue', N'Kế hoạch', 120, 2, 0, 'n2', 6, 0, 0, 1),
('BM62', 'ImplmValue', 'ImplmValue', N'Thực hiện', 120, 2, 0, 'n2', 7, 0, 0, 1), ('BM62', 'ActualValue', 'ActualValue', N'Thực tế', 120, 2, 0, 'n2', 8, 0, 0, 1),
('BM62', 'ImplmRm', 'ImplmRm', N'Còn lại (thực hiện)', 120, 2, 0, 'n2', 9, 0, 0, 1), ('BM62', 'ActualRm', 'ActualRm', N'Còn lại (thực tế)', 120, 2, 0, 'n2', 10, 0, 0, 1);
-- The pivots of the cash and cost plan reports (PivotID = menu code): the lines down, the periods across, the amounts summed.
-- PivotArea 0 rows, 1 columns, 3 data; FieldType 2 a number in FieldFormat.
INSERT INTO AP_tblPivotGrid (PivotID, FieldID, FieldName, FieldType, FieldFormat, FieldWidth, PivotArea, PivotIndex, IsVisible) VALUES
('BM54', 'PRTypeID', N'Lý do', 4, '', 90, 0, 1, 1), ('BM54', 'PRTypeName1', N'Tên lý do', 4, '', 200, 0, 2, 1), ('BM54', 'PeriodID', N'Kỳ', 4, '', 70, 1, 3, 1),
('BM54', 'BudgetAmt', N'Kế hoạch', 2, 'n0', 110, 3, 4, 1),
('BM64', 'PRTypeID', N'Lý do', 4, '', 90, 0, 1, 1), ('BM64', 'PRTypeName1', N'Tên lý do', 4, '', 200, 0, 2, 1), ('BM64', 'PeriodID', N'Kỳ', 4, '', 70, 1, 3, 1),
('BM64', 'BudgetAmt', N'Kế hoạch', 2, 'n0', 110, 3, 4, 1), ('BM64', 'ActualAmt', N'Thực hiện', 2, 'n0', 110, 3, 5, 1), ('BM64', 'RemainAmt', N'Chênh lệch', 2, 'n0', 110, 3, 6, 1),
('BM55', 'AcctID', N'Tài khoản', 4, '', 90, 0, 1, 1), ('BM55', 'AcctName', N'Tên tài khoản', 4, '', 200, 0, 2, 1), ('BM55', 'ProjID', N'Dự án', 4, '', 80, 0, 3, 1),
('BM55', 'PeriodID', N'Kỳ', 4, '', 70, 1, 4, 1), ('BM55', 'BudgetAmt', N'Kế hoạch', 2, 'n0', 110, 3, 5, 1),
('BM65', 'AcctID', N'Tài khoản', 4, '', 90, 0, 1, 1), ('BM65', 'AcctName', N'Tên tài khoản', 4, '', 200, 0, 2, 1), ('BM65', 'ProjID', N'Dự án', 4, '', 80, 0, 3, 1),
('BM65', 'PeriodID', N'Kỳ', 4, '', 70, 1, 4, 1), ('BM65', 'BudgetAmt', N'Kế hoạch', 2, 'n0', 110, 3, 5, 1), ('BM65', 'ActualAmt', N'Thực hiện', 2, 'n0', 110, 3, 6, 1),
('BM65', 'RemainAmt', N'Chênh lệch', 2, 'n0', 110, 3, 7, 1);

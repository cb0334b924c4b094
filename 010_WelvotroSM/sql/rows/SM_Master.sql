-- The master plan (SM_frmMaster, SM): find bar, list SM, lines SMI and patterns SMP on SM_spMaster_Find's, SM_spMasterItem_Load's and
-- SM_spMasterPattern_Load's columns (5 tick, 10 search), the order line picker's lines SO2SM and the over-plan list SMLMT.
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('SM', 'MasterID', 'MasterID', 4, N'Số kế hoạch', 'Number', 'Like', 1), ('SM', 'Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 2),
('SM', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', '=', 3), ('SM', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 4);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('SM', N'Kế hoạch giao hàng', 1, 1, 1, 0, 1), ('SMI', N'Kế hoạch giao hàng: chi tiết', 0, 0, 0, 0, 1),
('SMP', N'Kế hoạch giao hàng: mẫu', 0, 0, 0, 0, 1), ('SO2SM', N'Đơn hàng: dòng chưa lập kế hoạch', 1, 0, 0, 0, 1),
('SMLMT', N'Kế hoạch vượt đơn hàng', 1, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('SM', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('SM', 'MasterID', 'MasterID', N'Số kế hoạch', 100, 4, 0, '', 1, 0, 0, 1),
('SM', 'MasterDate', 'MasterDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1), ('SM', 'Date1', 'Date1', N'Từ ngày', 80, 3, 0, '', 3, 0, 0, 1),
('SM', 'Date2', 'Date2', N'Đến ngày', 80, 3, 0, '', 4, 0, 0, 1), ('SM', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 5, 0, 0, 1),
('SM', 'AssigneeID', 'AssigneeID', N'Người phụ trách', 90, 4, 0, '', 6, 0, 0, 1), ('SM', 'ProgrSM', 'ProgrSM', N'% đã giao', 70, 2, 0, 'N0', 7, 0, 0, 1),
('SM', 'OrglAmt', 'OrglAmt', N'Giá trị', 110, 2, 0, 'O', 8, 1, 0, 1), ('SM', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 9, 0, 0, 1),
('SM', 'BaseAmt', 'OrglAmt', N'Số tiền', 110, 2, 0, 'B', 10, 1, 0, 0),
('SMI', 'OrderID', 'OrderID', N'Đơn hàng', 100, 4, 0, '', 0, 0, 0, 1), ('SMI', 'ItemID', 'ItemID', N'Mặt hàng', 120, 4, 0, '', 1, 0, 0, 1),
('SMI', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 2, 0, 0, 1), ('SMI', 'SOQtyUM1', 'SOQtyUM1', N'SL đơn hàng', 90, 2, 0, 'Q', 3, 1, 0, 1),
('SMI', 'DevDate', 'DevDate', N'Ngày giao', 80, 3, 3, '', 4, 0, 1, 1), ('SMI', 'QtyUM1', 'QtyUM1', N'SL Đvt 1', 90, 2, 2, 'Q', 5, 1, 1, 1),
('SMI', 'QtyUM2', 'QtyUM2', N'SL Đvt 2', 90, 2, 2, 'Q', 6, 1, 1, 1), ('SMI', 'QtyUM3', 'QtyUM3', N'SL Đvt 3', 90, 2, 2, 'Q', 7, 1, 1, 0),
('SMI', 'ContNo', 'ContNo', N'Số container', 100, 4, 10, '', 8, 0, 1, 1), ('SMI', 'OrglAmt', 'OrglAmt', N'Giá trị', 110, 2, 0, 'O', 9, 1, 0, 1),
('SMI', 'BaseAmt', 'BaseAmt', N'Số tiền', 110, 2, 0, 'B', 10, 1, 0, 0), ('SMI', 'Remark1', 'Remark1', N'Ghi chú', 150, 4, 0, '', 11, 0, 1, 1),
('SMI', 'Remark2', 'Remark2', N'Ghi chú 2', 150, 4, 0, '', 12, 0, 1, 0), ('SMI', 'T07R', 'T07R', 'T07R', 60, 2, 0, '', 13, 0, 0, 0),
('SMP', 'PatternNo', 'PatternNo', N'Mẫu', 100, 4, 0, '', 0, 0, 1, 1), ('SMP', 'PatternName', 'PatternName', N'Tên mẫu', 220, 4, 0, '', 1, 0, 1, 1),
('SMP', 'IsPattern1', 'IsPattern1', N'Mẫu 1', 50, 1, 5, '', 2, 0, 1, 1), ('SMP', 'IsPattern2', 'IsPattern2', N'Mẫu 2', 50, 1, 5, '', 3, 0, 1, 1),
('SMP', 'IsPattern3', 'IsPattern3', N'Mẫu 3', 50, 1, 5, '', 4, 0, 1, 1), ('SMP', 'IsPattern4', 'IsPattern4', N'Mẫu 4', 50, 1, 5, '', 5, 0, 1, 1),
('SMP', 'IsPattern5', 'IsPattern5', N'Mẫu 5', 50, 1, 5, '', 6, 0, 1, 1),
('SO2SM', 'OrderID', 'OrderID', N'Đơn hàng', 100, 4, 0, '', 0, 0, 0, 1), ('SO2SM', 'OrderDate', 'OrderDate', N'Ngày', 80, 3, 0, '', 1, 0, 0, 1),
('SO2SM', 'ItemID', 'ItemID', N'Mặt hàng', 120, 4, 0, '', 2, 0, 0, 1), ('SO2SM', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 3, 0, 0, 1),
('SO2SM', 'SOQtyUM1', 'SOQtyUM1', N'SL đơn hàng', 90, 2, 0, 'Q', 4, 1, 0, 1), ('SO2SM', 'QtyUM1', 'QtyUM1', N'SL còn lại', 90, 2, 0, 'Q', 5, 1, 0, 1),
('SMLMT', 'OrderID', 'OrderID', N'Đơn hàng', 100, 4, 0, '', 0, 0, 0, 1), ('SMLMT', 'ItemID', 'ItemID', N'Mặt hàng', 120, 4, 0, '', 1, 0, 0, 1),
('SMLMT', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 2, 0, 0, 1), ('SMLMT', 'SOQtyUM1', 'SOQtyUM1', N'SL đơn hàng', 90, 2, 0, 'Q', 3, 0, 0, 1),
('SMLMT', 'QtyUM1', 'QtyUM1', N'SL kế hoạch', 90, 2, 0, 'Q', 4, 0, 0, 1);
-- The row menu of the master plan list (SM): the plan's print that its MenuClick runs.
INSERT INTO AP_tblGridMenu (GridID, MenuID, LangID, MenuText, iRow, IsGroup) VALUES
('SM', 'SM71', 'VN', N'Yêu cầu triển khai SX: Tình trạng lập KHTK', 1, 0), ('SM', 'SM71', 'EG', 'Production request: planning status', 1, 0);

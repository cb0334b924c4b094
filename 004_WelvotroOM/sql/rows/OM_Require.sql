-- The outsourcing requirement (OM_frmRequire, OR; MM_tblRequire in 027_WelvotroMM/sql/MM_Require.sql): its entry-map row, find bar,
-- list OR and banded lines ORI (MM_spRequireItem_Load's columns; 6 combo, 7 button, 10 search where the screen loads a list).
INSERT INTO AP_tblEntryMap (TransID, TblName, IDName, DateName, ProgrFn) VALUES ('OR', 'MM_tblRequire', 'RequireID', 'RequireDate', 'MM_fnRequireProgr');
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('OR', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('OR', 'RequireID', 'RequireID', 4, N'Số chứng từ', 'Number', 'Like', 2),
('OR', 'RequireDate', 'RequireDate', 3, N'Ngày', 'Date', '=', 3), ('OR', 'ObjectID', 'ObjectID', 4, N'Nhà gia công', 'Vendor', 'Like', 4),
('OR', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 5);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('OR', N'Yêu cầu đặt gia công', 1, 1, 1, 0, 1), ('ORI', N'Yêu cầu đặt gia công: sản phẩm', 0, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('OR', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('OR', 'RequireID', 'RequireID', N'Số chứng từ', 100, 4, 0, '', 1, 0, 0, 1),
('OR', 'RequireDate', 'RequireDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1), ('OR', 'ObjectID', 'ObjectID', N'Nhà gia công', 80, 4, 0, '', 3, 0, 0, 1),
('OR', 'ObjectName1', 'ObjectName1', N'Tên nhà gia công', 200, 4, 0, '', 4, 0, 0, 1), ('OR', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 5, 0, 0, 1),
('OR', 'StageID', 'StageID', N'Công đoạn', 70, 4, 0, '', 6, 0, 0, 1), ('OR', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 7, 0, 0, 1),
('OR', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 8, 0, 0, 1),
('ORI', 'FItemID', 'FItemID', N'Sản phẩm', 150, 4, 10, '', 0, 0, 1, 1), ('ORI', 'ItemName1', 'ItemName1', N'Tên sản phẩm', 200, 4, 0, '', 1, 0, 0, 1),
('ORI', 'FColorID', 'FColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 1), ('ORI', 'FSizeID', 'FSizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 1),
('ORI', 'AbcID', 'AbcID', N'Phân loại', 60, 4, 10, '', 4, 0, 1, 1), ('ORI', 'LotNo', 'LotNo', N'Số lô', 90, 4, 7, '', 5, 0, 0, 1),
('ORI', 'StoreID', 'StoreID', N'Kho', 70, 4, 6, '', 6, 0, 1, 1), ('ORI', 'VerID', 'VerID', N'Phiên bản ĐM', 70, 4, 6, '', 7, 0, 1, 1),
('ORI', 'UMID1', 'UMID1', N'ĐVT 1', 50, 4, 0, '', 8, 0, 0, 1), ('ORI', 'QtyUM1', 'QtyUM1', N'Số lượng 1', 90, 2, 2, 'N2', 9, 1, 1, 1),
('ORI', 'UMID2', 'UMID2', N'ĐVT 2', 50, 4, 0, '', 10, 0, 0, 1), ('ORI', 'QtyUM2', 'QtyUM2', N'Số lượng 2', 90, 2, 2, 'N2', 11, 1, 1, 1),
('ORI', 'UMID3', 'UMID3', N'ĐVT 3', 50, 4, 0, '', 12, 0, 0, 0), ('ORI', 'QtyUM3', 'QtyUM3', N'Số lượng 3', 90, 2, 2, 'N2', 13, 1, 1, 0),
('ORI', 'CostUM1', 'CostUM1', N'Đơn giá 1', 90, 2, 2, 'N2', 14, 0, 1, 1), ('ORI', 'CostUM2', 'CostUM2', N'Đơn giá 2', 90, 2, 2, 'N2', 15, 0, 1, 0),
('ORI', 'CostAmt', 'CostAmt', N'Thành tiền', 110, 2, 0, 'B', 16, 1, 0, 1), ('ORI', 'DateTime1', 'DateTime1', N'Ngày bắt đầu', 90, 3, 3, '', 17, 0, 1, 1),
('ORI', 'DateTime2', 'DateTime2', N'Ngày giao', 90, 3, 3, '', 18, 0, 1, 1), ('ORI', 'MachineID', 'MachineID', N'Máy', 70, 4, 0, '', 19, 0, 1, 0),
('ORI', 'WorkHour', 'WorkHour', N'Giờ công', 70, 2, 2, 'N2', 20, 0, 1, 0), ('ORI', 'Remark1', 'Remark1', N'Ghi chú', 200, 4, 7, '', 21, 0, 1, 1),
('ORI', 'Remark2', 'Remark2', N'Ghi chú 2', 200, 4, 7, '', 22, 0, 1, 0);
-- The requirement list's row menu (dgvList_MenuClick on MenuID OR): the requirement's print, named as the menu list names it.
INSERT INTO AP_tblGridMenu (GridID, MenuID, LangID, MenuText, iRow, IsGroup) VALUES
('OR', 'MM71', 'VN', N'Yêu cầu SX/GC: Tình trạng lập LSX/GC', 1, 0), ('OR', 'MM71', 'EG', 'Requirement: orders made', 1, 0);

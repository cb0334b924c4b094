-- Start-up rows: QC's grid layouts and find bars. The slip (QC, QC_frmCheck): its list QC (QC_spCheck_Find), items QCI
-- (QC_spCheckItem_Load) and defects QCD (QC_spCheckDetail_Load, combos ColEditor 6); the catalogs QCA, QCB, QCC, QCE, QCS and the
-- standard's lines QCSD; the reports QC51 (QC_rptError) and QC52 (QC_rptItem); the pickers' item lists <kind>2QC (QC_spCheckItem_G..)
-- (the pickers' document lists are their parts' own layouts, by menu code). The slip is a transaction of its own (numbering, approval, re-numbering).
INSERT IGNORE INTO AD_tblTransList (TransID, TransName1, ModuleID, iRow) SELECT l.MenuID, l.MenuName1, l.ModuleID, l.iRow FROM AD_tblMenuList l WHERE l.MenuID = 'QC';
INSERT IGNORE INTO AP_tblEntryMap (TransID, TblName, IDName, DateName) VALUES ('QC', 'QC_tblCheck', 'CheckID', 'CheckDate');
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('QC', N'Phiếu kiểm hàng', 1, 0, 1, 0, 1), ('QCI', N'Phiếu kiểm hàng: mặt hàng', 0, 0, 0, 0, 1), ('QCD', N'Phiếu kiểm hàng: lỗi', 0, 0, 0, 0, 1),
('QCA', N'Phân loại lỗi', 1, 0, 1, 0, 0), ('QCB', N'Phân nhóm lỗi', 1, 0, 1, 0, 0), ('QCC', N'Loại phiếu kiểm hàng', 1, 0, 1, 0, 0),
('QCE', N'Danh sách Mã lỗi', 1, 0, 1, 0, 0), ('QCS', N'Tiêu chuẩn kiểm hàng', 1, 0, 1, 0, 0), ('QCSD', N'Tiêu chuẩn: chi tiết', 0, 0, 0, 0, 0),
('QC51', N'Báo cáo kiểm hàng chi tiết', 1, 0, 1, 1, 1), ('QC52', N'Báo cáo kiểm hàng tổng hợp', 1, 0, 1, 1, 1),
('SO2QC', N'Đơn hàng: mặt hàng kiểm', 1, 0, 1, 0, 1), ('PO2QC', N'Đơn đặt hàng: mặt hàng kiểm', 1, 0, 1, 0, 1),
('MO2QC', N'Lệnh sản xuất: mặt hàng kiểm', 1, 0, 1, 0, 1), ('SI2QC', N'Phiếu bán hàng: mặt hàng kiểm', 1, 0, 1, 0, 1),
('PI2QC', N'Phiếu nhập mua: mặt hàng kiểm', 1, 0, 1, 0, 1), ('IA2QC', N'Phiếu điều chỉnh: mặt hàng kiểm', 1, 0, 1, 0, 1),
('MF2QC', N'Nhập kho hàng SX: mặt hàng kiểm', 1, 0, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('QC', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('QC', 'CheckID', 'CheckID', N'Số phiếu', 100, 4, 0, '', 1, 0, 0, 1),
('QC', 'CheckDate', 'CheckDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1), ('QC', 'TransRS', 'TransRS', N'Chứng từ gốc', 60, 4, 0, '', 3, 0, 0, 1),
('QC', 'ObjectID', 'ObjectID', N'Đối tượng', 80, 4, 0, '', 4, 0, 0, 1), ('QC', 'ObjectName1', 'ObjectName1', N'Tên đối tượng', 180, 4, 0, '', 5, 0, 0, 1),
('QC', 'QCModeName1', 'QCModeName1', N'Loại phiếu kiểm', 120, 4, 0, '', 6, 0, 0, 1), ('QC', 'StandardName1', 'StandardName1', N'Tiêu chuẩn', 120, 4, 0, '', 7, 0, 0, 1),
('QC', 'StaffName', 'StaffName', N'Người kiểm', 120, 4, 0, '', 8, 0, 0, 1), ('QC', 'Memo1', 'Memo1', N'Diễn giải', 200, 4, 0, '', 9, 0, 0, 1),
('QC', 'QtyUM1CK', 'QtyUM1CK', N'SL mẫu kiểm', 90, 2, 0, 'Q', 10, 1, 0, 1), ('QC', 'QtyUM1ER', 'QtyUM1ER', N'SL mẫu lỗi', 90, 2, 0, 'Q', 11, 1, 0, 1),
('QC', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 12, 0, 0, 1), ('QC', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 13, 0, 0, 1),
('QCI', 'RowID', 'RowID', 'RowID', 80, 4, 0, '', 0, 0, 0, 0), ('QCI', 'ViewI3ID', 'ViewI3ID', 'ViewI3ID', 80, 4, 0, '', 1, 0, 0, 0),
('QCI', 'ItemID', 'ItemID', N'Mặt hàng', 120, 4, 0, '', 2, 0, 0, 1), ('QCI', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 3, 0, 0, 1),
('QCI', 'ColorID', 'ColorID', N'Màu', 60, 4, 0, '', 4, 0, 0, 1), ('QCI', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 0, '', 5, 0, 0, 1),
('QCI', 'UMID1', 'UMID1', N'Đvt', 50, 4, 0, '', 6, 0, 0, 1), ('QCI', 'QtyUM1RS', 'QtyUM1RS', N'SL hàng kiểm', 90, 2, 2, 'Q', 7, 1, 1, 1),
('QCI', 'QtyUM1CK', 'QtyUM1CK', N'SL mẫu kiểm', 90, 2, 2, 'Q', 8, 1, 1, 1), ('QCI', 'QtyUM1ER', 'QtyUM1ER', N'SL mẫu lỗi', 90, 2, 2, 'Q', 9, 1, 1, 1),
('QCI', 'QtyUM1OK', 'QtyUM1OK', N'SL mẫu đạt', 90, 2, 2, 'Q', 10, 1, 1, 1), ('QCI', 'QtyUM1PS', 'QtyUM1PS', N'SL hàng đạt', 90, 2, 2, 'Q', 11, 1, 1, 1),
('QCI', 'QtyUM1DM', 'QtyUM1DM', N'SL tính công nợ', 90, 2, 2, 'Q', 12, 1, 1, 1), ('QCI', 'Remark1', 'Remark1', N'Ghi chú', 150, 4, 0, '', 13, 0, 1, 1),
('QCI', 'Remark2', 'Remark2', N'Ghi chú 2', 150, 4, 0, '', 14, 0, 1, 0),
('QCD', 'RowID', 'RowID', 'RowID', 60, 1, 0, '', 0, 0, 0, 0), ('QCD', 'PRowID', 'PRowID', 'PRowID', 80, 4, 0, '', 1, 0, 0, 0),
('QCD', 'ItemID', 'ItemID', N'Mặt hàng', 120, 4, 0, '', 2, 0, 0, 1), ('QCD', 'ColorID', 'ColorID', N'Màu', 60, 4, 0, '', 3, 0, 0, 1),
('QCD', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 0, '', 4, 0, 0, 1), ('QCD', 'ErrorID', 'ErrorID', N'Mã lỗi', 90, 4, 6, '', 5, 0, 1, 1),
('QCD', 'ErrorName1', 'ErrorName1', N'Tên lỗi', 180, 4, 0, '', 6, 0, 0, 1), ('QCD', 'iErrorCK', 'iErrorCK', N'Số lỗi', 80, 2, 2, 'Q', 7, 1, 1, 1),
('QCD', 'MachineID', 'MachineID', N'Máy', 90, 4, 6, '', 8, 0, 1, 1), ('QCD', 'EmpRowID', 'EmpRowID', N'Công nhân', 90, 4, 0, '', 9, 0, 1, 1),
('QCD', 'Remark1', 'Remark1', N'Ghi chú', 150, 4, 0, '', 10, 0, 1, 1), ('QCD', 'Remark2', 'Remark2', N'Ghi chú 2', 150, 4, 0, '', 11, 0, 1, 0),
('QCA', 'ErrorLevelID', 'ErrorLevelID', N'Mã', 80, 4, 0, '', 0, 0, 0, 1), ('QCA', 'ErrorLevelName1', 'ErrorLevelName1', N'Phân loại lỗi', 200, 4, 0, '', 1, 0, 0, 1),
('QCA', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, 5, '', 2, 0, 0, 1),
('QCB', 'ErrorGrpID', 'ErrorGrpID', N'Mã', 80, 4, 0, '', 0, 0, 0, 1), ('QCB', 'ErrorGrpName1', 'ErrorGrpName1', N'Nhóm lỗi', 200, 4, 0, '', 1, 0, 0, 1),
('QCB', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, 5, '', 2, 0, 0, 1),
('QCC', 'QCModeID', 'QCModeID', N'Mã', 80, 4, 0, '', 0, 0, 0, 1), ('QCC', 'QCModeName1', 'QCModeName1', N'Loại phiếu kiểm', 200, 4, 0, '', 1, 0, 0, 1),
('QCC', 'IsErrRatio', 'IsErrRatio', N'Tính tỷ lệ lỗi', 80, 1, 5, '', 2, 0, 0, 1), ('QCC', 'IsErrDebt', 'IsErrDebt', N'Tính công nợ', 80, 1, 5, '', 3, 0, 0, 1),
('QCC', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, 5, '', 4, 0, 0, 1),
('QCE', 'ErrorID', 'ErrorID', N'Mã lỗi', 80, 4, 0, '', 0, 0, 0, 1), ('QCE', 'ErrorName1', 'ErrorName1', N'Tên lỗi', 200, 4, 0, '', 1, 0, 0, 1),
('QCE', 'ErrorGrpName1', 'ErrorGrpName1', N'Nhóm lỗi', 150, 4, 0, '', 2, 0, 0, 1), ('QCE', 'ErrorLevelName1', 'ErrorLevelName1', N'Phân loại lỗi', 150, 4, 0, '', 3, 0, 0, 1),
('QCE', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, 5, '', 4, 0, 0, 1),
('QCS', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('QCS', 'StandardID', 'StandardID', N'Mã', 80, 4, 0, '', 1, 0, 0, 1),
('QCS', 'StandardName1', 'StandardName1', N'Tiêu chuẩn', 200, 4, 0, '', 2, 0, 0, 1), ('QCS', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, 5, '', 3, 0, 0, 1),
('QCSD', 'RowID', 'RowID', 'RowID', 60, 1, 0, '', 0, 0, 0, 0), ('QCSD', 'Target', 'Target', N'Chỉ tiêu', 150, 4, 0, '', 1, 0, 1, 1),
('QCSD', 'Method', 'Method', N'Phương pháp', 150, 4, 0, '', 2, 0, 1, 1), ('QCSD', 'Standard', 'Standard', N'Tiêu chuẩn', 150, 4, 0, '', 3, 0, 1, 1),
('QCSD', 'Margin', 'Margin', N'Dung sai', 100, 4, 0, '', 4, 0, 1, 1), ('QCSD', 'Frequency', 'Frequency', N'Tần suất', 100, 4, 0, '', 5, 0, 1, 1),
('QCSD', 'SamplePer', 'SamplePer', N'% mẫu', 70, 2, 2, 'P', 6, 0, 1, 1),
('QC51', 'CheckID', 'CheckID', N'Số phiếu', 100, 4, 0, '', 0, 0, 0, 1), ('QC51', 'CheckDate', 'CheckDate', N'Ngày', 80, 3, 0, '', 1, 0, 0, 1),
('QC51', 'ObjectName1', 'ObjectName1', N'Đối tượng', 160, 4, 0, '', 2, 0, 0, 1), ('QC51', 'StaffName', 'StaffName', N'Người kiểm', 120, 4, 0, '', 3, 0, 0, 1),
('QC51', 'ItemID', 'ItemID', N'Mặt hàng', 100, 4, 0, '', 4, 0, 0, 1), ('QC51', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 180, 4, 0, '', 5, 0, 0, 1),
('QC51', 'ColorID', 'ColorID', N'Màu', 60, 4, 0, '', 6, 0, 0, 1), ('QC51', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 0, '', 7, 0, 0, 1),
('QC51', 'ErrorID', 'ErrorID', N'Mã lỗi', 80, 4, 0, '', 8, 0, 0, 1), ('QC51', 'ErrorName1', 'ErrorName1', N'Tên lỗi', 160, 4, 0, '', 9, 0, 0, 1),
('QC51', 'ErrorGrpName1', 'ErrorGrpName1', N'Nhóm lỗi', 120, 4, 0, '', 10, 0, 0, 1), ('QC51', 'ErrorLevelName1', 'ErrorLevelName1', N'Phân loại lỗi', 120, 4, 0, '', 11, 0, 0, 1),
('QC51', 'iErrorCK', 'iErrorCK', N'Số lỗi', 80, 2, 0, 'Q', 12, 1, 0, 1), ('QC51', 'MachineID', 'MachineID', N'Máy', 80, 4, 0, '', 13, 0, 0, 1),
('QC51', 'Remark1', 'Remark1', N'Ghi chú', 150, 4, 0, '', 14, 0, 0, 1),
('QC52', 'ObjectID', 'ObjectID', N'Đối tượng', 80, 4, 0, '', 0, 0, 0, 1), ('QC52', 'ObjectName1', 'ObjectName1', N'Tên đối tượng', 160, 4, 0, '', 1, 0, 0, 1),
('QC52', 'ItemID', 'ItemID', N'Mặt hàng', 100, 4, 0, '', 2, 0, 0, 1), ('QC52', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 180, 4, 0, '', 3, 0, 0, 1),
('QC52', 'ColorID', 'ColorID', N'Màu', 60, 4, 0, '', 4, 0, 0, 1), ('QC52', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 0, '', 5, 0, 0, 1),
('QC52', 'UMID1', 'UMID1', N'Đvt', 50, 4, 0, '', 6, 0, 0, 1), ('QC52', 'QtyUM1RS', 'QtyUM1RS', N'SL hàng kiểm', 90, 2, 0, 'Q', 7, 1, 0, 1),
('QC52', 'QtyUM1CK', 'QtyUM1CK', N'SL mẫu kiểm', 90, 2, 0, 'Q', 8, 1, 0, 1), ('QC52', 'QtyUM1ER', 'QtyUM1ER', N'SL mẫu lỗi', 90, 2, 0, 'Q', 9, 1, 0, 1),
('QC52', 'QtyUM1OK', 'QtyUM1OK', N'SL mẫu đạt', 90, 2, 0, 'Q', 10, 1, 0, 1), ('QC52', 'QtyUM1PS', 'QtyUM1PS', N'SL hàng đạt', 90, 2, 0, 'Q', 11, 1, 0, 1),
('QC52', 'QtyUM1DM', 'QtyUM1DM', N'SL tính công nợ', 90, 2, 0, 'Q', 12, 1, 0, 1), ('QC52', 'ErrRatio', 'ErrRatio', N'Tỷ lệ lỗi %', 80, 2, 0, 'P', 13, 0, 0, 1);
-- The pickers' item lists: each the same columns, the document's number under the name its picker reads.
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible)
SELECT g.GridID, c.ColName, c.ColName, c.Caption, c.ColWidth, c.ColType, 0, c.ColFormat, c.ColIndex, c.IsSum, 0, c.IsVisible
  FROM (SELECT 'SO2QC' AS GridID UNION ALL SELECT 'PO2QC' UNION ALL SELECT 'MO2QC' UNION ALL SELECT 'SI2QC' UNION ALL SELECT 'PI2QC'
        UNION ALL SELECT 'IA2QC' UNION ALL SELECT 'MF2QC') g
 CROSS JOIN (SELECT 'DocumentID' AS ColName, N'Số chứng từ' AS Caption, 100 AS ColWidth, 4 AS ColType, '' AS ColFormat, 0 AS ColIndex, 0 AS IsSum, 1 AS IsVisible
       UNION ALL SELECT 'DocumentDate', N'Ngày', 80, 3, '', 1, 0, 1 UNION ALL SELECT 'ObjectName1', N'Đối tượng', 160, 4, '', 2, 0, 1
       UNION ALL SELECT 'ItemID', N'Mặt hàng', 100, 4, '', 3, 0, 1 UNION ALL SELECT 'ItemName1', N'Tên mặt hàng', 180, 4, '', 4, 0, 1
       UNION ALL SELECT 'ColorID', N'Màu', 60, 4, '', 5, 0, 1 UNION ALL SELECT 'SizeID', N'Cỡ', 60, 4, '', 6, 0, 1
       UNION ALL SELECT 'UMID1', N'Đvt', 50, 4, '', 7, 0, 1 UNION ALL SELECT 'QtyUM1', N'Số lượng', 90, 2, 'Q', 8, 1, 1
       UNION ALL SELECT 'ViewI3ID', 'ViewI3ID', 80, 4, '', 9, 0, 0) c;
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('QC', 'CheckID', 'CheckID', 4, N'Số phiếu', 'Number', 'Like', 1), ('QC', 'CheckDate', 'CheckDate', 3, N'Ngày', 'Date', '=', 2),
('QC', 'ObjectID', 'ObjectID', 4, N'Đối tượng', 'Object', 'Like', 3), ('QC', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 4),
('QCA', 'ErrorLevelID', 'ErrorLevelID', 4, N'Mã', 'Code', 'Like', 1), ('QCA', 'ErrorLevelName1', 'ErrorLevelName1', 4, N'Tên', 'Name', 'Like', 2),
('QCB', 'ErrorGrpID', 'ErrorGrpID', 4, N'Mã', 'Code', 'Like', 1), ('QCB', 'ErrorGrpName1', 'ErrorGrpName1', 4, N'Tên', 'Name', 'Like', 2),
('QCC', 'QCModeID', 'QCModeID', 4, N'Mã', 'Code', 'Like', 1), ('QCC', 'QCModeName1', 'QCModeName1', 4, N'Tên', 'Name', 'Like', 2),
('QCE', 'ErrorID', 'ErrorID', 4, N'Mã', 'Code', 'Like', 1), ('QCE', 'ErrorName1', 'ErrorName1', 4, N'Tên', 'Name', 'Like', 2),
('QCS', 'StandardID', 'StandardID', 4, N'Mã', 'Code', 'Like', 1), ('QCS', 'StandardName1', 'StandardName1', 4, N'Tên', 'Name', 'Like', 2);

-- Grid layouts of the sales order (SM_frmOrder, GridID = menu code SO; its lines SOI and their other view SOX, both bound to
-- SM_spOrderItem_Load's columns; its commissions SOC): the columns the screen looks up by name, combos (ColEditor 6) and
-- lookups (10) where it loads a CL list.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('SO', N'Đơn hàng', 1, 0, 1, 0, 1),
('SOI', N'Đơn hàng: mặt hàng', 0, 0, 0, 0, 1),
('SOX', N'Đơn hàng: khác', 0, 0, 0, 0, 1),
('SOC', N'Đơn hàng: hoa hồng', 0, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('SO', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0),
('SO', 'OrderID', 'OrderID', N'Số đơn hàng', 100, 4, 0, '', 1, 0, 0, 1),
('SO', 'OrderDate', 'OrderDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1),
('SO', 'ObjectID', 'ObjectID', N'Khách hàng', 80, 4, 0, '', 3, 0, 0, 1),
('SO', 'ObjectName1', 'ObjectName1', N'Tên khách hàng', 200, 4, 0, '', 4, 0, 0, 1),
('SO', 'Memo1', 'Memo1', N'Diễn giải', 200, 4, 0, '', 5, 0, 0, 1),
('SO', 'OrglID', 'OrglID', N'Loại tiền', 50, 4, 0, '', 6, 0, 0, 1),
('SO', 'OrglAmt', 'OrglAmt', N'Nguyên tệ', 110, 2, 0, 'O', 7, 1, 0, 1),
('SO', 'BaseAmt', 'BaseAmt', N'Số tiền', 110, 2, 0, 'B', 8, 1, 0, 1),
('SO', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 9, 0, 0, 1),
('SO', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 10, 0, 0, 1),
('SOI', 'ItemID', 'ItemID', N'Mặt hàng', 150, 4, 10, '', 0, 0, 1, 1),
('SOI', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 1, 0, 0, 1),
('SOI', 'ColorID', 'ColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 0),
('SOI', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 0),
('SOI', 'AbcID', 'AbcID', N'Phân loại', 60, 4, 10, '', 4, 0, 1, 0),
('SOI', 'UMID', 'UMID', N'Đvt', 60, 4, 6, '', 5, 0, 1, 1),
('SOI', 'QtyUM', 'QtyUM', N'Số lượng', 90, 2, 2, 'Q', 6, 1, 1, 1),
('SOI', 'QtyUM1', 'QtyUM1', N'SL Đvt 1', 90, 2, 2, 'Q', 7, 1, 1, 0),
('SOI', 'QtyUM2', 'QtyUM2', N'SL Đvt 2', 90, 2, 2, 'Q', 8, 1, 1, 0),
('SOI', 'UnitUM', 'UnitUM', N'Đơn giá', 100, 2, 2, 'U', 9, 0, 1, 1),
('SOI', 'OrglAmt', 'OrglAmt', N'Nguyên tệ', 110, 2, 2, 'O', 10, 1, 1, 1),
('SOI', 'BaseAmt', 'BaseAmt', N'Thành tiền', 110, 2, 2, 'B', 11, 1, 1, 1),
('SOI', 'PercentDis', 'PercentDis', N'% CK', 60, 2, 2, 'N2', 12, 0, 1, 1),
('SOI', 'OrglAmtDis', 'OrglAmtDis', N'Nguyên tệ CK', 100, 2, 2, 'O', 13, 1, 1, 0),
('SOI', 'BaseAmtDis', 'BaseAmtDis', N'Tiền CK', 100, 2, 2, 'B', 14, 1, 1, 1),
('SOI', 'OrglAmtBefVat', 'OrglAmtBefVat', N'Nguyên tệ trước thuế', 110, 2, 0, 'O', 15, 1, 0, 0),
('SOI', 'BaseAmtBefVat', 'BaseAmtBefVat', N'Tiền trước thuế', 110, 2, 0, 'B', 16, 1, 0, 1),
('SOI', 'VatID', 'VatID', N'Thuế GTGT', 60, 4, 6, '', 17, 0, 1, 1),
('SOI', 'OrglAmtVat', 'OrglAmtVat', N'Nguyên tệ thuế', 100, 2, 2, 'O', 18, 1, 1, 0),
('SOI', 'BaseAmtVat', 'BaseAmtVat', N'Tiền thuế', 100, 2, 2, 'B', 19, 1, 1, 1),
('SOI', 'OrglAmtAftVat', 'OrglAmtAftVat', N'Nguyên tệ sau thuế', 110, 2, 0, 'O', 20, 1, 0, 0),
('SOI', 'BaseAmtAftVat', 'BaseAmtAftVat', N'Tổng tiền', 110, 2, 0, 'B', 21, 1, 0, 1),
('SOI', 'Remark1', 'Remark1', N'Ghi chú', 150, 4, 0, '', 22, 0, 1, 1),
('SOX', 'ItemID', 'ItemID', N'Mặt hàng', 150, 4, 0, '', 0, 0, 0, 1),
('SOX', 'StoreID', 'StoreID', N'Kho', 80, 4, 6, '', 1, 0, 1, 1),
('SOX', 'DevDate', 'DevDate', N'Ngày giao', 80, 3, 3, '', 2, 0, 1, 1),
('SOX', 'LtdDate', 'LtdDate', N'Hạn giao', 80, 3, 3, '', 3, 0, 1, 1),
('SOX', 'Margin1', 'Margin1', N'Lãi gộp', 100, 2, 0, 'B', 4, 1, 0, 0),
('SOX', 'Margin2', 'Margin2', N'% Lãi gộp', 80, 2, 0, 'N2', 5, 0, 0, 0),
('SOX', 'SignalID', 'SignalID', N'Tín hiệu', 60, 4, 6, '', 6, 0, 1, 1),
('SOX', 'Remark2', 'Remark2', N'Ghi chú 2', 150, 4, 0, '', 7, 0, 1, 1),
('SOC', 'ReceiverID', 'ReceiverID', N'Người nhận', 80, 4, 10, '', 0, 0, 1, 1),
('SOC', 'ReceiverName', 'ReceiverName', N'Tên người nhận', 160, 4, 0, '', 1, 0, 0, 1),
('SOC', 'ItemID', 'ItemID', N'Mặt hàng', 100, 4, 0, '', 2, 0, 1, 1),
('SOC', 'UnitCom1', 'UnitCom1', N'Hoa hồng/Đvt 1', 100, 2, 2, 'U', 3, 0, 1, 1),
('SOC', 'UnitCom2', 'UnitCom2', N'Hoa hồng/Đvt 2', 100, 2, 2, 'U', 4, 0, 1, 1),
('SOC', 'PerCom', 'PerCom', N'% Hoa hồng', 60, 2, 2, 'N2', 5, 0, 1, 1),
('SOC', 'BaseAmt', 'BaseAmt', N'Doanh số', 110, 2, 0, 'B', 6, 1, 0, 1),
('SOC', 'ComAmt', 'ComAmt', N'Hoa hồng', 110, 2, 2, 'B', 7, 1, 1, 1);
-- SO's find bar: the fields of SM_spOrder_Find's list that the screen's default find (iClosed, OrderDate or PeriodID by the
-- voucher's iLoad), a report's drill-down (OrderID) and the dashboard tile's click (iColor) fill.
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('SO', 'OrderID', 'OrderID', 4, N'Số đơn hàng', 'Number', 'Like', 1), ('SO', 'ObjectID', 'ObjectID', 4, N'Khách hàng', 'Customer', 'Like', 2),
('SO', 'OrderDate', 'OrderDate', 3, N'Ngày', 'Date', '=', 3), ('SO', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 4),
('SO', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 5), ('SO', 'iColor', 'iColor', 1, N'Tình trạng', 'Status', '=', 6);
-- SI's and ST's the same on SM_spDelivery_Find's list (alias G): the number a drill-down fills (DocumentID), and the date, period,
-- iHadSV and iClosed of their default finds. IsNoneVat, which their iLoad 0 find also asks for, is left out: with it the list would
-- drop every note saved with the box unticked, as notes are by default.
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('SI', 'DocumentID', 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 1), ('SI', 'ObjectID', 'ObjectID', 4, N'Khách hàng', 'Customer', 'Like', 2),
('SI', 'DocumentDate', 'DocumentDate', 3, N'Ngày', 'Date', '=', 3), ('SI', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 4),
('SI', 'iHadSV', 'iHadSV', 1, N'Đã lập hóa đơn', 'Invoiced', '<=', 5), ('SI', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 6),
('ST', 'DocumentID', 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 1), ('ST', 'ObjectID', 'ObjectID', 4, N'Khách hàng', 'Customer', 'Like', 2),
('ST', 'DocumentDate', 'DocumentDate', 3, N'Ngày', 'Date', '=', 3), ('ST', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 4),
('ST', 'iHadSV', 'iHadSV', 1, N'Đã lập hóa đơn', 'Invoiced', '<=', 5), ('ST', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 6);

-- The delivery note (SM_frmDelivery, GridID SI) and the sales return (SM_frmReturn, ST) the same: their lines XI, the lines'
-- accounts XA (both bound to SM_spDeliveryItem_Load's columns) and their commissions XC.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('SI', N'Phiếu bán hàng', 1, 0, 1, 0, 1),
('SII', N'Phiếu bán hàng: mặt hàng', 0, 0, 0, 0, 1),
('SIA', N'Phiếu bán hàng: hạch toán', 0, 0, 0, 0, 1),
('SIC', N'Phiếu bán hàng: hoa hồng', 0, 0, 0, 0, 1),
('ST', N'Phiếu trả hàng', 1, 0, 1, 0, 1),
('STI', N'Phiếu trả hàng: mặt hàng', 0, 0, 0, 0, 1),
('STA', N'Phiếu trả hàng: hạch toán', 0, 0, 0, 0, 1),
('STC', N'Phiếu trả hàng: hoa hồng', 0, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('SI', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0),
('SI', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 1, 0, 0, 1),
('SI', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1),
('SI', 'ObjectID', 'ObjectID', N'Khách hàng', 80, 4, 0, '', 3, 0, 0, 1),
('SI', 'ObjectName1', 'ObjectName1', N'Tên khách hàng', 200, 4, 0, '', 4, 0, 0, 1),
('SI', 'Memo1', 'Memo1', N'Diễn giải', 200, 4, 0, '', 5, 0, 0, 1),
('SI', 'OrglAmt', 'OrglAmt', N'Nguyên tệ', 110, 2, 0, 'O', 6, 1, 0, 1),
('SI', 'BaseAmt', 'BaseAmt', N'Số tiền', 110, 2, 0, 'B', 7, 1, 0, 1),
('SI', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 8, 0, 0, 1),
('SI', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 9, 0, 0, 1),
('SII', 'ItemID', 'ItemID', N'Mặt hàng', 150, 4, 10, '', 0, 0, 1, 1),
('SII', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 1, 0, 0, 1),
('SII', 'ColorID', 'ColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 0),
('SII', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 0),
('SII', 'AbcID', 'AbcID', N'Phân loại', 60, 4, 10, '', 4, 0, 1, 0),
('SII', 'IdentityID', 'IdentityID', N'Mã định danh', 100, 4, 0, '', 5, 0, 1, 0),
('SII', 'StoreID', 'StoreID', N'Kho', 80, 4, 6, '', 6, 0, 1, 1),
('SII', 'LocalID', 'LocalID', N'Vị trí', 80, 4, 10, '', 7, 0, 1, 0),
('SII', 'UMID', 'UMID', N'Đvt', 60, 4, 6, '', 8, 0, 1, 1),
('SII', 'QtyUM', 'QtyUM', N'Số lượng', 90, 2, 2, 'Q', 9, 1, 1, 1),
('SII', 'QtyUM1', 'QtyUM1', N'SL Đvt 1', 90, 2, 2, 'Q', 10, 1, 1, 0),
('SII', 'QtyUM2', 'QtyUM2', N'SL Đvt 2', 90, 2, 2, 'Q', 11, 1, 1, 0),
('SII', 'UnitUM', 'UnitUM', N'Đơn giá', 100, 2, 2, 'U', 12, 0, 1, 1),
('SII', 'OrglAmt', 'OrglAmt', N'Nguyên tệ', 110, 2, 2, 'O', 13, 1, 1, 1),
('SII', 'BaseAmt', 'BaseAmt', N'Thành tiền', 110, 2, 2, 'B', 14, 1, 1, 1),
('SII', 'PercentDis', 'PercentDis', N'% CK', 60, 2, 2, 'N2', 15, 0, 1, 0),
('SII', 'OrglAmtDis', 'OrglAmtDis', N'Nguyên tệ CK', 100, 2, 2, 'O', 16, 1, 1, 0),
('SII', 'BaseAmtDis', 'BaseAmtDis', N'Tiền CK', 100, 2, 2, 'B', 17, 1, 1, 0),
('SII', 'OrglAmtBefVat', 'OrglAmtBefVat', N'Nguyên tệ trước thuế', 110, 2, 0, 'O', 18, 1, 0, 0),
('SII', 'BaseAmtBefVat', 'BaseAmtBefVat', N'Tiền trước thuế', 110, 2, 0, 'B', 19, 1, 0, 1),
('SII', 'VatID', 'VatID', N'Thuế GTGT', 60, 4, 6, '', 20, 0, 1, 1),
('SII', 'OrglAmtVat', 'OrglAmtVat', N'Nguyên tệ thuế', 100, 2, 2, 'O', 21, 1, 1, 0),
('SII', 'BaseAmtVat', 'BaseAmtVat', N'Tiền thuế', 100, 2, 2, 'B', 22, 1, 1, 1),
('SII', 'OrglAmtAftVat', 'OrglAmtAftVat', N'Nguyên tệ sau thuế', 110, 2, 0, 'O', 23, 1, 0, 0),
('SII', 'BaseAmtAftVat', 'BaseAmtAftVat', N'Tổng tiền', 110, 2, 0, 'B', 24, 1, 0, 1),
('SII', 'Remark1', 'Remark1', N'Ghi chú', 150, 4, 0, '', 25, 0, 1, 1),
('SIA', 'ItemID', 'ItemID', N'Mặt hàng', 150, 4, 0, '', 0, 0, 0, 1),
('SIA', 'IvmAcctID', 'IvmAcctID', N'TK kho', 80, 4, 6, '', 1, 0, 1, 1),
('SIA', 'OffAcctID', 'OffAcctID', N'TK giá vốn', 80, 4, 6, '', 2, 0, 1, 1),
('SIA', 'SaleAcctID', 'SaleAcctID', N'TK doanh thu', 80, 4, 6, '', 3, 0, 1, 1),
('SIA', 'DisAcctID', 'DisAcctID', N'TK chiết khấu', 80, 4, 6, '', 4, 0, 1, 1),
('SIA', 'ProjID', 'ProjID', N'Công trình', 80, 4, 10, '', 5, 0, 1, 1),
('SIA', 'SignalID', 'SignalID', N'Tín hiệu', 60, 4, 6, '', 6, 0, 1, 1),
('SIA', 'FrameID', 'FrameID', N'Khung', 60, 4, 0, '', 7, 0, 0, 0),
('SIA', 'CostUM1', 'CostUM1', N'Giá vốn Đvt 1', 100, 2, 0, 'U', 8, 0, 0, 1),
('SIA', 'CostUM2', 'CostUM2', N'Giá vốn Đvt 2', 100, 2, 0, 'U', 9, 0, 0, 0),
('SIA', 'CostAmt', 'CostAmt', N'Tiền vốn', 110, 2, 0, 'B', 10, 1, 0, 1),
('SIC', 'ReceiverID', 'ReceiverID', N'Người nhận', 80, 4, 10, '', 0, 0, 1, 1),
('SIC', 'ReceiverName', 'ReceiverName', N'Tên người nhận', 160, 4, 0, '', 1, 0, 0, 1),
('SIC', 'ItemID', 'ItemID', N'Mặt hàng', 100, 4, 0, '', 2, 0, 1, 1),
('SIC', 'UnitCom1', 'UnitCom1', N'Hoa hồng/Đvt 1', 100, 2, 2, 'U', 3, 0, 1, 1),
('SIC', 'UnitCom2', 'UnitCom2', N'Hoa hồng/Đvt 2', 100, 2, 2, 'U', 4, 0, 1, 1),
('SIC', 'PerCom', 'PerCom', N'% Hoa hồng', 60, 2, 2, 'N2', 5, 0, 1, 1),
('SIC', 'BaseAmt', 'BaseAmt', N'Doanh số', 110, 2, 0, 'B', 6, 1, 0, 1),
('SIC', 'ComAmt', 'ComAmt', N'Hoa hồng', 110, 2, 2, 'B', 7, 1, 1, 1),
('ST', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0),
('ST', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 1, 0, 0, 1),
('ST', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1),
('ST', 'ObjectID', 'ObjectID', N'Khách hàng', 80, 4, 0, '', 3, 0, 0, 1),
('ST', 'ObjectName1', 'ObjectName1', N'Tên khách hàng', 200, 4, 0, '', 4, 0, 0, 1),
('ST', 'Memo1', 'Memo1', N'Diễn giải', 200, 4, 0, '', 5, 0, 0, 1),
('ST', 'OrglAmt', 'OrglAmt', N'Nguyên tệ', 110, 2, 0, 'O', 6, 1, 0, 1),
('ST', 'BaseAmt', 'BaseAmt', N'Số tiền', 110, 2, 0, 'B', 7, 1, 0, 1),
('ST', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 8, 0, 0, 1),
('ST', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 9, 0, 0, 1),
('STI', 'ItemID', 'ItemID', N'Mặt hàng', 150, 4, 10, '', 0, 0, 1, 1),
('STI', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 1, 0, 0, 1),
('STI', 'ColorID', 'ColorID', N'Màu', 60, 4, 10, '', 2, 0, 1, 0),
('STI', 'SizeID', 'SizeID', N'Cỡ', 60, 4, 10, '', 3, 0, 1, 0),
('STI', 'AbcID', 'AbcID', N'Phân loại', 60, 4, 10, '', 4, 0, 1, 0),
('STI', 'IdentityID', 'IdentityID', N'Mã định danh', 100, 4, 0, '', 5, 0, 1, 0),
('STI', 'StoreID', 'StoreID', N'Kho', 80, 4, 6, '', 6, 0, 1, 1),
('STI', 'LocalID', 'LocalID', N'Vị trí', 80, 4, 10, '', 7, 0, 1, 0),
('STI', 'UMID', 'UMID', N'Đvt', 60, 4, 6, '', 8, 0, 1, 1),
('STI', 'QtyUM', 'QtyUM', N'Số lượng', 90, 2, 2, 'Q', 9, 1, 1, 1),
('STI', 'QtyUM1', 'QtyUM1', N'SL Đvt 1', 90, 2, 2, 'Q', 10, 1, 1, 0),
('STI', 'QtyUM2', 'QtyUM2', N'SL Đvt 2', 90, 2, 2, 'Q', 11, 1, 1, 0),
('STI', 'UnitUM', 'UnitUM', N'Đơn giá', 100, 2, 2, 'U', 12, 0, 1, 1),
('STI', 'OrglAmt', 'OrglAmt', N'Nguyên tệ', 110, 2, 2, 'O', 13, 1, 1, 1),
('STI', 'BaseAmt', 'BaseAmt', N'Thành tiền', 110, 2, 2, 'B', 14, 1, 1, 1),
('STI', 'PercentDis', 'PercentDis', N'% CK', 60, 2, 2, 'N2', 15, 0, 1, 0),
('STI', 'OrglAmtDis', 'OrglAmtDis', N'Nguyên tệ CK', 100, 2, 2, 'O', 16, 1, 1, 0),
('STI', 'BaseAmtDis', 'BaseAmtDis', N'Tiền CK', 100, 2, 2, 'B', 17, 1, 1, 0),
('STI', 'OrglAmtBefVat', 'OrglAmtBefVat', N'Nguyên tệ trước thuế', 110, 2, 0, 'O', 18, 1, 0, 0),
('STI', 'BaseAmtBefVat', 'BaseAmtBefVat', N'Tiền trước thuế', 110, 2, 0, 'B', 19, 1, 0, 1),
('STI', 'VatID', 'VatID', N'Thuế GTGT', 60, 4, 6, '', 20, 0, 1, 1),
('STI', 'OrglAmtVat', 'OrglAmtVat', N'Nguyên tệ thuế', 100, 2, 2, 'O', 21, 1, 1, 0),
('STI', 'BaseAmtVat', 'BaseAmtVat', N'Tiền thuế', 100, 2, 2, 'B', 22, 1, 1, 1),
('STI', 'OrglAmtAftVat', 'OrglAmtAftVat', N'Nguyên tệ sau thuế', 110, 2, 0, 'O', 23, 1, 0, 0),
('STI', 'BaseAmtAftVat', 'BaseAmtAftVat', N'Tổng tiền', 110, 2, 0, 'B', 24, 1, 0, 1),
('STI', 'Remark1', 'Remark1', N'Ghi chú', 150, 4, 0, '', 25, 0, 1, 1),
('STA', 'ItemID', 'ItemID', N'Mặt hàng', 150, 4, 0, '', 0, 0, 0, 1),
('STA', 'IvmAcctID', 'IvmAcctID', N'TK kho', 80, 4, 6, '', 1, 0, 1, 1),
('STA', 'OffAcctID', 'OffAcctID', N'TK giá vốn', 80, 4, 6, '', 2, 0, 1, 1),
('STA', 'SaleAcctID', 'SaleAcctID', N'TK doanh thu', 80, 4, 6, '', 3, 0, 1, 1),
('STA', 'DisAcctID', 'DisAcctID', N'TK chiết khấu', 80, 4, 6, '', 4, 0, 1, 1),
('STA', 'ProjID', 'ProjID', N'Công trình', 80, 4, 10, '', 5, 0, 1, 1),
('STA', 'SignalID', 'SignalID', N'Tín hiệu', 60, 4, 6, '', 6, 0, 1, 1),
('STA', 'FrameID', 'FrameID', N'Khung', 60, 4, 0, '', 7, 0, 0, 0),
('STA', 'CostUM1', 'CostUM1', N'Giá vốn Đvt 1', 100, 2, 0, 'U', 8, 0, 0, 1),
('STA', 'CostUM2', 'CostUM2', N'Giá vốn Đvt 2', 100, 2, 0, 'U', 9, 0, 0, 0),
('STA', 'CostAmt', 'CostAmt', N'Tiền vốn', 110, 2, 0, 'B', 10, 1, 0, 1),
('STC', 'ReceiverID', 'ReceiverID', N'Người nhận', 80, 4, 10, '', 0, 0, 1, 1),
('STC', 'ReceiverName', 'ReceiverName', N'Tên người nhận', 160, 4, 0, '', 1, 0, 0, 1),
('STC', 'ItemID', 'ItemID', N'Mặt hàng', 100, 4, 0, '', 2, 0, 1, 1),
('STC', 'UnitCom1', 'UnitCom1', N'Hoa hồng/Đvt 1', 100, 2, 2, 'U', 3, 0, 1, 1),
('STC', 'UnitCom2', 'UnitCom2', N'Hoa hồng/Đvt 2', 100, 2, 2, 'U', 4, 0, 1, 1),
('STC', 'PerCom', 'PerCom', N'% Hoa hồng', 60, 2, 2, 'N2', 5, 0, 1, 1),
('STC', 'BaseAmt', 'BaseAmt', N'Doanh số', 110, 2, 0, 'B', 6, 1, 0, 1),
('STC', 'ComAmt', 'ComAmt', N'Hoa hồng', 110, 2, 2, 'B', 7, 1, 1, 1);

-- SM67's list (SM_rpt67Implm, GridID SM671): the order line's columns; the stages' column pairs are added at run time.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('SM671', N'Tiến độ triển khai đơn hàng', 1, 0, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible, IsFixed) VALUES
('SM671', 'SOID', 'SOID', N'Số đơn hàng', 100, 4, 0, '', 0, 0, 0, 1, 1),
('SM671', 'OrderDate', 'OrderDate', N'Ngày', 80, 3, 0, '', 1, 0, 0, 1, 1),
('SM671', 'ObjectID', 'ObjectID', N'Khách hàng', 80, 4, 0, '', 2, 0, 0, 1, 0),
('SM671', 'ObjectName1', 'ObjectName1', N'Tên khách hàng', 160, 4, 0, '', 3, 0, 0, 1, 0),
('SM671', 'RItemID', 'RItemID', N'Sản phẩm', 100, 4, 0, '', 4, 0, 0, 1, 0),
('SM671', 'RItemName1', 'RItemName1', N'Tên sản phẩm', 160, 4, 0, '', 5, 0, 0, 1, 0),
('SM671', 'UMID', 'UMID', N'Đvt', 50, 4, 0, '', 6, 0, 0, 1, 0),
('SM671', 'QtyUM1', 'QtyUM1', N'Số lượng', 90, 2, 0, 'Q', 7, 1, 0, 1, 0),
('SM671', 'DevDate', 'DevDate', N'Ngày giao', 80, 3, 0, '', 8, 0, 0, 1, 0);

-- The line grids of the pickers that bring a document's lines into an order, a note or a return (SM_frmOrderGSO/GSQ,
-- SM_frmDeliveryGSO/GIS, SM_frmReturnGSO/GSI/GIR: GridID the source and the target, e.g. SO2SI): the note lines' item columns, read
-- only, after the source document's number and date.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('SO2SI', N'Đơn hàng: mặt hàng còn giao', 1, 0, 0, 0, 1), ('IS2SI', N'Phiếu yêu cầu xuất: mặt hàng', 1, 0, 0, 0, 1),
('SO2ST', N'Đơn hàng: mặt hàng', 1, 0, 0, 0, 1), ('SI2ST', N'Phiếu giao hàng: mặt hàng còn trả', 1, 0, 0, 0, 1),
('IR2ST', N'Phiếu yêu cầu nhập: mặt hàng', 1, 0, 0, 0, 1), ('SQ2SO', N'Báo giá: mặt hàng', 1, 0, 0, 0, 1),
('SO2SO', N'Đơn hàng: mặt hàng', 1, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible)
SELECT g.GridID, c.ColName, c.ColField, c.GridCaption, c.ColWidth, c.ColType, 0, c.ColFormat, c.ColIndex + 2, c.IsSum, 0, c.IsVisible
  FROM AP_tblGridColu c JOIN (SELECT 'SO2SI' AS GridID UNION ALL SELECT 'IS2SI' UNION ALL SELECT 'SO2ST' UNION ALL SELECT 'SI2ST'
       UNION ALL SELECT 'IR2ST' UNION ALL SELECT 'SQ2SO' UNION ALL SELECT 'SO2SO') g
 WHERE c.GridID = 'SII' AND c.ColName IN ('ItemID', 'ItemName1', 'ColorID', 'SizeID', 'UMID', 'QtyUM', 'UnitUM', 'OrglAmt', 'BaseAmt',
       'Remark1', 'Remark2');
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('SO2SI', 'SOID', 'SOID', N'Đơn hàng', 100, 4, 0, '', 0, 0, 0, 1), ('SO2SI', 'SODate', 'SODate', N'Ngày đơn', 80, 3, 0, '', 1, 0, 0, 1),
('SO2ST', 'SOID', 'SOID', N'Đơn hàng', 100, 4, 0, '', 0, 0, 0, 1), ('SO2ST', 'SODate', 'SODate', N'Ngày đơn', 80, 3, 0, '', 1, 0, 0, 1),
('SO2SO', 'SOID', 'SOID', N'Đơn hàng', 100, 4, 0, '', 0, 0, 0, 1), ('SO2SO', 'SODate', 'SODate', N'Ngày đơn', 80, 3, 0, '', 1, 0, 0, 1),
('SI2ST', 'SIID', 'SIID', N'Phiếu giao hàng', 100, 4, 0, '', 0, 0, 0, 1), ('SI2ST', 'SIDate', 'SIDate', N'Ngày phiếu', 80, 3, 0, '', 1, 0, 0, 1),
('SQ2SO', 'SQID', 'SQID', N'Báo giá', 100, 4, 0, '', 0, 0, 0, 1), ('SQ2SO', 'SQDate', 'SQDate', N'Ngày báo giá', 80, 3, 0, '', 1, 0, 0, 1),
('IS2SI', 'RSID', 'RSID', N'Phiếu yêu cầu', 100, 4, 0, '', 0, 0, 0, 1), ('IS2SI', 'RSDate', 'RSDate', N'Ngày phiếu', 80, 3, 0, '', 1, 0, 0, 1),
('IR2ST', 'RSID', 'RSID', N'Phiếu yêu cầu', 100, 4, 0, '', 0, 0, 0, 1), ('IR2ST', 'RSDate', 'RSDate', N'Ngày phiếu', 80, 3, 0, '', 1, 0, 0, 1);

-- SM61's grid (SM_rpt61Trial, GridID SM61): each order line with what was delivered and what is left.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('SM61', N'Đơn hàng: Tình trạng giao hàng', 1, 0, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible, IsFixed) VALUES
('SM61', 'SOID', 'SOID', N'Số đơn hàng', 100, 4, 0, '', 0, 0, 0, 1, 1),
('SM61', 'OrderDate', 'OrderDate', N'Ngày', 80, 3, 0, '', 1, 0, 0, 1, 1),
('SM61', 'ObjectID', 'ObjectID', N'Khách hàng', 80, 4, 0, '', 2, 0, 0, 1, 0),
('SM61', 'ObjectName1', 'ObjectName1', N'Tên khách hàng', 160, 4, 0, '', 3, 0, 0, 1, 0),
('SM61', 'DevDate', 'DevDate', N'Ngày giao', 80, 3, 0, '', 4, 0, 0, 1, 0),
('SM61', 'LtdDate', 'LtdDate', N'Hạn chót', 80, 3, 0, '', 5, 0, 0, 1, 0),
('SM61', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 6, 0, 0, 1, 0),
('SM61', 'ItemName1', 'ItemName1', N'Tên hàng', 160, 4, 0, '', 7, 0, 0, 1, 0),
('SM61', 'UMID', 'UMID', N'Đvt', 50, 4, 0, '', 8, 0, 0, 1, 0),
('SM61', 'QtyUM1', 'QtyUM1', N'SL đặt', 90, 2, 0, 'Q', 9, 1, 0, 1, 0),
('SM61', 'QtyDev', 'QtyDev', N'SL đã giao', 90, 2, 0, 'Q', 10, 1, 0, 1, 0),
('SM61', 'QtyLeft', 'QtyLeft', N'SL còn lại', 90, 2, 0, 'Q', 11, 1, 0, 1, 0),
('SM61', 'ProgrSO', 'ProgrSO', N'% Đã giao', 70, 2, 0, 'N2', 12, 0, 0, 1, 0),
('SM61', 'BaseAmtBefVatSO', 'BaseAmtBefVatSO', N'Tiền đặt', 110, 2, 0, 'B', 13, 1, 0, 1, 0),
('SM61', 'BaseAmtBefVatSI', 'BaseAmtBefVatSI', N'Tiền đã giao', 110, 2, 0, 'B', 14, 1, 0, 1, 0),
('SM61', 'BaseAmtBefVatRM', 'BaseAmtBefVatRM', N'Tiền còn lại', 110, 2, 0, 'B', 15, 1, 0, 1, 0);

-- SM63's grid (SM_rpt63Logs, GridID SM63): the notes and returns of each order line; a double-click on the order's number (column
-- OrderID) opens the order, elsewhere the note.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('SM63', N'Đơn hàng: phiếu giao hàng', 1, 0, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('SM63', 'OrderID', 'OrderID', N'Số đơn hàng', 100, 4, 0, '', 0, 0, 0, 1),
('SM63', 'OrderDate', 'OrderDate', N'Ngày đơn', 80, 3, 0, '', 1, 0, 0, 1),
('SM63', 'ObjectID', 'ObjectID', N'Khách hàng', 80, 4, 0, '', 2, 0, 0, 1),
('SM63', 'ObjectName1', 'ObjectName1', N'Tên khách hàng', 160, 4, 0, '', 3, 0, 0, 1),
('SM63', 'ItemID', 'ItemID', N'Mã hàng', 100, 4, 0, '', 4, 0, 0, 1),
('SM63', 'ItemName1', 'ItemName1', N'Tên hàng', 160, 4, 0, '', 5, 0, 0, 1),
('SM63', 'QtySO', 'QtySO', N'SL đặt', 90, 2, 0, 'Q', 6, 0, 0, 1),
('SM63', 'DocumentID', 'DocumentID', N'Số phiếu', 100, 4, 0, '', 7, 0, 0, 1),
('SM63', 'DocumentDate', 'DocumentDate', N'Ngày phiếu', 80, 3, 0, '', 8, 0, 0, 1),
('SM63', 'QtyUM1', 'QtyUM1', N'SL giao', 90, 2, 0, 'Q', 9, 1, 0, 1),
('SM63', 'BaseAmtBefVat', 'BaseAmtBefVat', N'Tiền hàng', 110, 2, 0, 'B', 10, 1, 0, 1);
-- The row menu of the order list (SO) and of SM61's grid, which reads the same menu ID: the reports that SO's MenuClick prints for the
-- row, the norms' material needs (SMMP), MM's reports of the order, and SM61's closing of the ticked orders (SOCL; SO hides it, SM61
-- shows it alone).
INSERT INTO AP_tblGridMenu (GridID, MenuID, LangID, MenuText, iRow, IsGroup) VALUES
('SO', 'SM61', 'VN', N'Đơn hàng: Tình trạng giao hàng', 1, 0), ('SO', 'SM62', 'VN', N'Tiến độ triển khai (chi tiết)', 2, 0),
('SO', 'SM67', 'VN', N'Tiến độ triển khai (tổng hợp)', 3, 0), ('SO', 'SM63', 'VN', N'Đơn hàng: Phiếu giao hàng', 4, 0),
('SO', 'SM65', 'VN', N'Tình trạng đơn hàng tổng', 5, 0), ('SO', 'SM66', 'VN', N'Đơn hàng: Báo cáo kết thúc đơn hàng', 6, 0),
('SO', 'SM72', 'VN', N'Đơn hàng yêu cầu triển khai SX', 7, 0), ('SO', 'SMMP', 'VN', N'Hoạch định nhu cầu (SX)', 8, 0),
('SO', 'MM81', 'VN', N'Lệnh SX/GC: Tình trạng thực hiện', 9, 0), ('SO', 'MM82', 'VN', N'Lệnh SX/GC: Tình trạng nguyên liệu', 10, 0),
('SO', 'MM88', 'VN', N'Lệnh SX/GC: Báo cáo kết thúc', 11, 0), ('SO', 'MM89', 'VN', N'Lệnh SX/GC: Cân đối sản xuất', 12, 0),
('SO', 'SOCL', 'VN', N'Đóng đơn hàng', 13, 0),
('SO', 'SM61', 'EG', 'Sales order: delivery status', 1, 0), ('SO', 'SM62', 'EG', 'Implementation progress (detail)', 2, 0),
('SO', 'SM67', 'EG', 'Implementation progress (summary)', 3, 0), ('SO', 'SM63', 'EG', 'Sales order: delivery notes', 4, 0),
('SO', 'SM65', 'EG', 'Parent order status', 5, 0), ('SO', 'SM66', 'EG', 'Sales order: closing report', 6, 0),
('SO', 'SM72', 'EG', 'Orders requested for production', 7, 0), ('SO', 'SMMP', 'EG', 'Material requirements (production)', 8, 0),
('SO', 'MM81', 'EG', 'Production order: progress', 9, 0), ('SO', 'MM82', 'EG', 'Production order: materials', 10, 0),
('SO', 'MM88', 'EG', 'Production order: closing report', 11, 0), ('SO', 'MM89', 'EG', 'Production order: balance', 12, 0),
('SO', 'SOCL', 'EG', 'Close the order', 13, 0);
-- SM73's plan lines beside its day columns (JS_BandLayout.DateColAdd adds those).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('SM73', N'Kế hoạch giao hàng', 1, 0, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('SM73', 'SMID', 'SMID', N'Số kế hoạch', 100, 4, 0, '', 0, 0, 0, 1), ('SM73', 'MasterDate', 'MasterDate', N'Ngày', 80, 3, 0, '', 1, 0, 0, 1),
('SM73', 'SOID', 'SOID', N'Đơn hàng', 100, 4, 0, '', 2, 0, 0, 1), ('SM73', 'ObjectID', 'ObjectID', N'Khách hàng', 90, 4, 0, '', 3, 0, 0, 1),
('SM73', 'ObjectName1', 'ObjectName1', N'Tên khách hàng', 200, 4, 0, '', 4, 0, 0, 1),
('SM73', 'ItemID', 'ItemID', N'Mặt hàng', 90, 4, 0, '', 5, 0, 0, 1), ('SM73', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 6, 0, 0, 1),
('SM73', 'QtyUM1', 'QtyUM1', N'Số lượng', 100, 2, 0, 'Q', 7, 1, 0, 1);
-- SM59's pivot (AP_tblPivotGrid by the menu code, as GA29's): customer and item down, item group and document as filters, the figures.
INSERT INTO AP_tblPivotGrid (PivotID, FieldID, FieldName, FieldType, FieldFormat, FieldWidth, PivotArea, PivotIndex, IsVisible) VALUES
('SM59', 'ItemGrpID', N'Nhóm hàng', 4, '', 80, 2, 1, 1), ('SM59', 'DocumentID', N'Số chứng từ', 4, '', 100, 2, 2, 1),
('SM59', 'ObjectID', N'Khách hàng', 4, '', 90, 0, 3, 1), ('SM59', 'ObjectName1', N'Tên khách hàng', 4, '', 200, 0, 4, 1),
('SM59', 'ItemID', N'Mặt hàng', 4, '', 90, 0, 5, 1), ('SM59', 'ItemName1', N'Tên mặt hàng', 4, '', 200, 0, 6, 1),
('SM59', 'QtyUM1', N'Số lượng', 2, 'n2', 100, 3, 7, 1), ('SM59', 'BaseAmtBefVat', N'Doanh thu', 2, 'n0', 110, 3, 8, 1),
('SM59', 'CostAmt', N'Giá vốn', 2, 'n0', 110, 3, 9, 1), ('SM59', 'ProfitAmt', N'Lãi gộp', 2, 'n0', 110, 3, 10, 1);

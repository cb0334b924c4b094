-- The vouchers' numbering and entry panel (AP_tblEntryMap: the header is GA_tblEntry) and the grid layouts of CB_frmVoucher: the list
-- (GridID = FormID: CP for CP/BP, CR for CR/BR; CB_spVoucher_Find), its lines CPD and their VAT/invoice view CPV (both bound to
-- GA_spEntryDetail_Load's columns: combos ColEditor 6 where the screen loads a CL_cmb list, buttons 7 where it handles the click),
-- the request lines CB_frmVoucherGPR picks from (DP2CP; CB_spVoucher_GPR), and the list's find bar.
INSERT INTO AP_tblEntryMap (TransID, TblName, IDName, DateName) VALUES
('CP', 'GA_tblEntry', 'DocumentID', 'DocumentDate'), ('CR', 'GA_tblEntry', 'DocumentID', 'DocumentDate'),
('BP', 'GA_tblEntry', 'DocumentID', 'DocumentDate'), ('BR', 'GA_tblEntry', 'DocumentID', 'DocumentDate');
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('CP', N'Phiếu chi', 1, 1, 1, 0, 1), ('CR', N'Phiếu thu', 1, 1, 1, 0, 1),
('CPD', N'Phiếu thu/chi: hạch toán', 0, 0, 0, 0, 1), ('CPV', N'Phiếu thu/chi: hóa đơn', 0, 0, 0, 0, 1),
('DP2CP', N'Đề xuất thu/chi: chi tiết lấy vào phiếu', 1, 0, 0, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('CP', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('CP', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 1, 0, 0, 1),
('CP', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1), ('CP', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 3, 0, 0, 1),
('CP', 'ObjectID', 'ObjectID', N'Đối tượng', 80, 4, 0, '', 4, 0, 0, 1), ('CP', 'ObjectName1', 'ObjectName1', N'Tên đối tượng', 200, 4, 0, '', 5, 0, 0, 1),
('CP', 'Payer', 'Payer', N'Người nhận', 120, 4, 0, '', 6, 0, 0, 1), ('CP', 'CashAcctID', 'CashAcctID', N'Tài khoản tiền', 80, 4, 0, '', 7, 0, 0, 1),
('CP', 'OrglID', 'OrglID', N'Loại tiền', 50, 4, 0, '', 8, 0, 0, 1), ('CP', 'OrglAmt', 'OrglAmt', N'Nguyên tệ', 110, 2, 0, 'O', 9, 1, 0, 1),
('CP', 'BaseAmt', 'BaseAmt', N'Số tiền', 110, 2, 0, 'B', 10, 1, 0, 1), ('CP', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 11, 0, 0, 1),
('CP', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 12, 0, 0, 1),
('CR', 'MRowID', 'MRowID', 'MRowID', 80, 4, 0, '', 0, 0, 0, 0), ('CR', 'DocumentID', 'DocumentID', N'Số chứng từ', 100, 4, 0, '', 1, 0, 0, 1),
('CR', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 2, 0, 0, 1), ('CR', 'Memo1', 'Memo1', N'Diễn giải', 250, 4, 0, '', 3, 0, 0, 1),
('CR', 'ObjectID', 'ObjectID', N'Đối tượng', 80, 4, 0, '', 4, 0, 0, 1), ('CR', 'ObjectName1', 'ObjectName1', N'Tên đối tượng', 200, 4, 0, '', 5, 0, 0, 1),
('CR', 'Payer', 'Payer', N'Người nộp', 120, 4, 0, '', 6, 0, 0, 1), ('CR', 'CashAcctID', 'CashAcctID', N'Tài khoản tiền', 80, 4, 0, '', 7, 0, 0, 1),
('CR', 'OrglID', 'OrglID', N'Loại tiền', 50, 4, 0, '', 8, 0, 0, 1), ('CR', 'OrglAmt', 'OrglAmt', N'Nguyên tệ', 110, 2, 0, 'O', 9, 1, 0, 1),
('CR', 'BaseAmt', 'BaseAmt', N'Số tiền', 110, 2, 0, 'B', 10, 1, 0, 1), ('CR', 'BranchID', 'BranchID', N'Chi nhánh', 60, 4, 0, '', 11, 0, 0, 1),
('CR', 'CreatorID', 'CreatorID', N'Người tạo', 80, 4, 0, '', 12, 0, 0, 1),
('CPD', 'OffsetID', 'OffsetID', N'Cặp', 40, 4, 0, '', 0, 0, 1, 1), ('CPD', 'AccountID', 'AccountID', N'Tài khoản', 80, 4, 6, '', 1, 0, 1, 1),
('CPD', 'AccountName1', 'AccountName1', N'Tên tài khoản', 160, 4, 0, '', 2, 0, 0, 1), ('CPD', 'Debit', 'Debit', N'Nợ', 110, 2, 2, 'B', 3, 1, 1, 1),
('CPD', 'Credit', 'Credit', N'Có', 110, 2, 2, 'B', 4, 1, 1, 1), ('CPD', 'OrglID', 'OrglID', N'Loại tiền', 50, 4, 0, '', 5, 0, 1, 1),
('CPD', 'OrglRate', 'OrglRate', N'Tỷ giá', 70, 2, 2, 'R', 6, 0, 1, 1), ('CPD', 'OrglAmt', 'OrglAmt', N'Nguyên tệ', 100, 2, 2, 'O', 7, 1, 1, 1),
('CPD', 'DebtObjID', 'DebtObjID', N'Đối tượng', 80, 4, 6, '', 8, 0, 1, 1), ('CPD', 'DebtObjName', 'DebtObjName', N'Tên đối tượng', 160, 4, 0, '', 9, 0, 0, 1),
('CPD', 'RefID', 'RefID', N'Chứng từ công nợ', 100, 4, 7, '', 10, 0, 0, 1), ('CPD', 'BankNo', 'BankNo', N'Tài khoản ngân hàng', 110, 4, 7, '', 11, 0, 0, 1),
('CPD', 'ProjID', 'ProjID', N'Công trình', 80, 4, 6, '', 12, 0, 1, 1), ('CPD', 'JobID', 'JobID', N'Công việc', 80, 4, 6, '', 13, 0, 1, 1),
('CPD', 'CostID', 'CostID', N'Khoản mục phí', 80, 4, 6, '', 14, 0, 1, 1), ('CPD', 'VatID', 'VatID', N'Thuế GTGT', 60, 4, 6, '', 15, 0, 1, 1),
('CPD', 'CFID', 'CFID', N'Lưu chuyển tiền', 60, 4, 6, '', 16, 0, 1, 1), ('CPD', 'Remark1', 'Remark1', N'Diễn giải', 200, 4, 7, '', 17, 0, 1, 1),
('CPD', 'Remark2', 'Remark2', N'Diễn giải (Anh)', 150, 4, 0, '', 18, 0, 1, 0),
('CPV', 'AccountID', 'AccountID', N'Tài khoản', 80, 4, 0, '', 0, 0, 0, 1), ('CPV', 'VatID', 'VatID', N'Thuế GTGT', 60, 4, 0, '', 1, 0, 0, 1),
('CPV', 'VatAcctID', 'VatAcctID', N'TK thuế', 70, 4, 6, '', 2, 0, 1, 1), ('CPV', 'BaseAmtBefVat', 'BaseAmtBefVat', N'Tiền trước thuế', 110, 2, 2, 'B', 3, 1, 1, 1),
('CPV', 'BaseAmtVat', 'BaseAmtVat', N'Tiền thuế', 100, 2, 2, 'B', 4, 1, 1, 1), ('CPV', 'BaseAmtAftVat', 'BaseAmtAftVat', N'Tiền sau thuế', 110, 2, 0, 'B', 5, 1, 0, 1),
('CPV', 'InvForm', 'InvForm', N'Mẫu số', 70, 4, 0, '', 6, 0, 1, 1), ('CPV', 'InvSeri', 'InvSeri', N'Ký hiệu', 70, 4, 0, '', 7, 0, 1, 1),
('CPV', 'InvNo', 'InvNo', N'Số hóa đơn', 80, 4, 0, '', 8, 0, 1, 1), ('CPV', 'InvDate', 'InvDate', N'Ngày hóa đơn', 80, 3, 3, '', 9, 0, 1, 1),
('CPV', 'InvName', 'InvName', N'Tên đơn vị', 180, 4, 7, '', 10, 0, 1, 1), ('CPV', 'InvCode', 'InvCode', N'Mã số thuế', 100, 4, 0, '', 11, 0, 1, 1),
('CPV', 'InvAddr', 'InvAddr', N'Địa chỉ', 200, 4, 0, '', 12, 0, 1, 1), ('CPV', 'InvRemark', 'InvRemark', N'Nội dung', 180, 4, 7, '', 13, 0, 1, 1),
('DP2CP', 'DocumentID', 'DocumentID', N'Số đề xuất', 100, 4, 0, '', 0, 0, 0, 1), ('DP2CP', 'DocumentDate', 'DocumentDate', N'Ngày', 80, 3, 0, '', 1, 0, 0, 1),
('DP2CP', 'AccountID', 'AccountID', N'Tài khoản', 80, 4, 0, '', 2, 0, 0, 1), ('DP2CP', 'DebtObjID', 'DebtObjID', N'Đối tượng', 80, 4, 0, '', 3, 0, 0, 1),
('DP2CP', 'DebtObjName', 'DebtObjName', N'Tên đối tượng', 160, 4, 0, '', 4, 0, 0, 1), ('DP2CP', 'BaseAmt1', 'BaseAmt1', N'Tiền trước thuế', 110, 2, 0, 'B', 5, 1, 0, 1),
('DP2CP', 'BaseAmt2', 'BaseAmt2', N'Tiền thuế', 100, 2, 0, 'B', 6, 1, 0, 1), ('DP2CP', 'BaseAmt', 'BaseAmt', N'Số tiền', 110, 2, 0, 'B', 7, 1, 0, 1),
('DP2CP', 'Remark1', 'Remark1', N'Diễn giải', 200, 4, 0, '', 8, 0, 0, 1);
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('CP', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('CP', 'DocumentID', 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 2),
('CP', 'DocumentDate', 'DocumentDate', 3, N'Ngày', 'Date', '=', 3),
('CR', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('CR', 'DocumentID', 'DocumentID', 4, N'Số chứng từ', 'Number', 'Like', 2),
('CR', 'DocumentDate', 'DocumentDate', 3, N'Ngày', 'Date', '=', 3);

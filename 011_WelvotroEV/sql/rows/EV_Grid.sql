-- Start-up rows: the grid layouts (AP_tblGridList, AP_tblGridColu) and find bars (AP_tblFindBar) of EV's screens, by menu code.
-- EV31's band columns are moved into their bands by EV_rptInvoiceTrial.Grid; ColBand 0/1 are the layout's two default bands.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly) VALUES
('EVA', N'Phân phối hóa đơn', 1),
('EVU', N'Tài khoản tra cứu hóa đơn', 1),
('EV31', N'Tình hình sử dụng hóa đơn', 1),
('EV36', N'Bảng kê hóa đơn điện tử xóa bỏ', 1),
('EV39', N'Bảng kê hóa đơn điện tử', 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsVisible) VALUES
('EVA', 'InvID', 'InvID', N'Mã', 80, 4, 0, '', 1, 0, 0, 1),
('EVA', 'BranchID', 'BranchID', N'Đơn vị', 70, 4, 0, '', 2, 0, 0, 1),
('EVA', 'BranchName', 'BranchName', N'Tên đơn vị', 160, 4, 0, '', 3, 0, 0, 1),
('EVA', 'InvType', 'InvType', N'Loại hóa đơn', 160, 4, 0, '', 4, 0, 0, 1),
('EVA', 'InvForm', 'InvForm', N'Mẫu số', 90, 4, 0, '', 5, 0, 0, 1),
('EVA', 'InvSeri', 'InvSeri', N'Ký hiệu', 80, 4, 0, '', 6, 0, 0, 1),
('EVA', 'InvNo1', 'InvNo1', N'Từ số', 70, 1, 0, 'N0', 7, 0, 0, 1),
('EVA', 'InvNo2', 'InvNo2', N'Đến số', 70, 1, 0, 'N0', 8, 0, 0, 1),
('EVA', 'LastNo', 'LastNo', N'Số đã dùng', 70, 1, 0, 'N0', 9, 0, 0, 1),
('EVA', 'BegDate', 'BegDate', N'Ngày bắt đầu', 90, 3, 0, '', 10, 0, 0, 1),
('EVA', 'IsSplit', 'IsSplit', N'Tách', 50, 1, 5, '', 11, 0, 0, 1),
('EVA', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, 5, '', 12, 0, 0, 1),
('EVU', 'LoginID', 'LoginID', N'Tài khoản', 100, 4, 0, '', 1, 0, 0, 1),
('EVU', 'LoginName', 'LoginName', N'Tên', 180, 4, 0, '', 2, 0, 0, 1),
('EVU', 'LoginEmail', 'LoginEmail', N'Email', 180, 4, 0, '', 3, 0, 0, 1),
('EVU', 'ObjectID', 'ObjectID', N'Mã khách hàng', 100, 4, 0, '', 4, 0, 0, 1),
('EVU', 'ObjectName', 'ObjectName', N'Tên khách hàng', 200, 4, 0, '', 5, 0, 0, 1),
('EVU', 'IsMailSend', 'IsMailSend', N'Gửi mail', 60, 1, 5, '', 6, 0, 0, 1),
('EVU', 'IsLocked', 'IsLocked', N'Khóa', 50, 1, 5, '', 7, 0, 0, 1),
('EV31', 'BranchID', 'BranchID', N'Đơn vị', 70, 4, 0, '', 1, 0, 0, 1),
('EV31', 'InvType', 'InvType', N'Loại hóa đơn', 160, 4, 0, '', 2, 0, 0, 1),
('EV31', 'InvForm', 'InvForm', N'Mẫu số', 90, 4, 0, '', 3, 1, 0, 1),
('EV31', 'InvSeri', 'InvSeri', N'Ký hiệu', 80, 4, 0, '', 4, 1, 0, 1),
('EV31', 'InvCount', 'InvCount', N'Tổng số', 70, 1, 0, 'N0', 5, 1, 1, 1),
('EV31', 'InvNo1B', 'InvNo1B', N'Từ số', 70, 1, 0, 'N0', 6, 1, 0, 1),
('EV31', 'InvNo2B', 'InvNo2B', N'Đến số', 70, 1, 0, 'N0', 7, 1, 0, 1),
('EV31', 'InvNo1A', 'InvNo1A', N'Từ số', 70, 1, 0, 'N0', 8, 1, 0, 1),
('EV31', 'InvNo2A', 'InvNo2A', N'Đến số', 70, 1, 0, 'N0', 9, 1, 0, 1),
('EV31', 'InvNo1', 'InvNo1', N'Từ số', 70, 1, 0, 'N0', 10, 1, 0, 1),
('EV31', 'InvNo2', 'InvNo2', N'Đến số', 70, 1, 0, 'N0', 11, 1, 0, 1),
('EV31', 'iCount', 'iCount', N'Cộng', 60, 1, 0, 'N0', 12, 1, 1, 1),
('EV31', 'iUsed', 'iUsed', N'Đã sử dụng', 70, 1, 0, 'N0', 13, 1, 1, 1),
('EV31', 'iDel', 'iDel', N'Số lượng', 60, 1, 0, 'N0', 14, 1, 1, 1),
('EV31', 'InvDel', 'InvDel', N'Số', 120, 4, 0, '', 15, 1, 0, 1),
('EV31', 'iCancel', 'iCancel', N'Số lượng', 60, 1, 0, 'N0', 16, 1, 1, 1),
('EV31', 'InvCancel', 'InvCancel', N'Số', 120, 4, 0, '', 17, 1, 0, 1),
('EV31', 'InvCountE', 'InvCountE', N'Số lượng', 70, 1, 0, 'N0', 18, 1, 1, 1),
('EV31', 'InvNo1E', 'InvNo1E', N'Từ số', 70, 1, 0, 'N0', 19, 1, 0, 1),
('EV31', 'InvNo2E', 'InvNo2E', N'Đến số', 70, 1, 0, 'N0', 20, 1, 0, 1);
-- EV36 (cancelled) and EV39 (issued) read the same rows (EV_spReport_Rows).
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, ColBand, IsSum, IsVisible)
SELECT g.GridID, c.ColName, c.ColName, c.GridCaption, c.ColWidth, c.ColType, 0, c.ColFormat, c.ColIndex, c.ColBand, c.IsSum,
       c.ColName NOT IN ('DesNoted', 'DesDate') OR g.GridID = 'EV36'
  FROM (SELECT 'EV36' AS GridID UNION ALL SELECT 'EV39') g
 CROSS JOIN (
    SELECT 'BranchID' AS ColName, N'Đơn vị' AS GridCaption, 70 AS ColWidth, 4 AS ColType, '' AS ColFormat, 1 AS ColIndex, 0 AS ColBand, 0 AS IsSum
    UNION ALL SELECT 'InvForm', N'Mẫu số', 90, 4, '', 2, 0, 0
    UNION ALL SELECT 'InvSeri', N'Ký hiệu', 80, 4, '', 3, 0, 0
    UNION ALL SELECT 'InvNo', N'Số hóa đơn', 80, 1, 'B', 4, 0, 0
    UNION ALL SELECT 'InvDate', N'Ngày hóa đơn', 90, 3, '', 5, 1, 0
    UNION ALL SELECT 'StatusName', N'Trạng thái', 100, 4, '', 6, 1, 0
    UNION ALL SELECT 'DocumentID', N'Số chứng từ', 100, 4, '', 7, 1, 0
    UNION ALL SELECT 'DocumentDate', N'Ngày chứng từ', 90, 3, '', 8, 1, 0
    UNION ALL SELECT 'ObjectID', N'Mã khách hàng', 100, 4, '', 9, 1, 0
    UNION ALL SELECT 'ObjectName', N'Tên khách hàng', 200, 4, '', 10, 1, 0
    UNION ALL SELECT 'TaxCode', N'Mã số thuế', 100, 4, '', 11, 1, 0
    UNION ALL SELECT 'Memo1', N'Diễn giải', 200, 4, '', 12, 1, 0
    UNION ALL SELECT 'AmtBefVat', N'Tiền trước thuế', 110, 2, 'B', 13, 1, 1
    UNION ALL SELECT 'VatAmt', N'Tiền thuế', 100, 2, 'B', 14, 1, 1
    UNION ALL SELECT 'Amount', N'Tổng tiền', 110, 2, 'B', 15, 1, 1
    UNION ALL SELECT 'DesNoted', N'Lý do xóa bỏ', 200, 4, '', 16, 1, 0
    UNION ALL SELECT 'DesDate', N'Ngày xóa bỏ', 90, 3, '', 17, 1, 0) c;
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('EVA', 'InvForm', 'InvForm', 4, N'Mẫu số', 'Form', 'Like', 1), ('EVA', 'InvSeri', 'InvSeri', 4, N'Ký hiệu', 'Series', 'Like', 2),
('EVA', 'BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 3),
('EVU', 'LoginID', 'LoginID', 4, N'Tài khoản', 'Login', 'Like', 1), ('EVU', 'LoginName', 'LoginName', 4, N'Tên', 'Name', 'Like', 2),
('EVU', 'ObjectID', 'ObjectID', 4, N'Mã khách hàng', 'Customer', 'Like', 3);
-- The distribution picker of the e-invoice dialogs (EV_cmbInvList: ComboID InvID, from EV_spInvList_Get).
INSERT INTO AP_tblCombo (ComboID, ColField, ColCaption, ColWidth, ColIndex) VALUES
('InvID', 'InvID', N'Mã', 80, 0), ('InvID', 'InvForm', N'Mẫu số', 90, 1), ('InvID', 'InvSeri', N'Ký hiệu', 80, 2),
('InvID', 'InvType', N'Loại hóa đơn', 160, 3);

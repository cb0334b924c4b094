-- The pick dialogs of PM's documents (CZ_spPrintListed_Find by FilterID): purchase orders, requests and price comparisons by number.
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES ('PO', 'PM_tblOrder', 'OrderID', 'Memo1'),
('PR', 'PM_tblRequest', 'RequestID', 'Memo1'), ('PC', 'PM_tblCompare', 'EntryID', 'Memo1');
-- The row menus of the request (PR) and order (PO) lists: the reports that their MenuClick prints for the row.
INSERT INTO AP_tblGridMenu (GridID, MenuID, LangID, MenuText, iRow, IsGroup) VALUES
('PR', 'PM61', 'VN', N'Tình trạng Yêu cầu mua hàng', 1, 0), ('PR', 'PM62', 'VN', N'Bảng kê phiếu so sánh giá', 2, 0),
('PR', 'PM63', 'VN', N'Bảng kê đơn đặt hàng', 3, 0),
('PR', 'PM61', 'EG', 'Purchase request status', 1, 0), ('PR', 'PM62', 'EG', 'Price comparisons', 2, 0),
('PR', 'PM63', 'EG', 'Purchase orders', 3, 0),
('PO', 'PM81', 'VN', N'Đơn đặt hàng: Tình trạng nhận hàng', 1, 0), ('PO', 'PM83', 'VN', N'Đơn đặt hàng: Phiếu mua hàng', 2, 0),
('PO', 'PM85', 'VN', N'Đơn đặt hàng tổng: Tình trạng đặt hàng', 3, 0), ('PO', 'PM84', 'VN', N'Đơn đặt hàng: Lịch hẹn nhận hàng', 4, 0),
('PO', 'PM81', 'EG', 'Purchase order: receipt status', 1, 0), ('PO', 'PM83', 'EG', 'Purchase order: receipts', 2, 0),
('PO', 'PM85', 'EG', 'Parent purchase order: order status', 3, 0), ('PO', 'PM84', 'EG', 'Purchase order: delivery schedule', 4, 0);

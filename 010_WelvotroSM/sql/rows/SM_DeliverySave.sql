-- The lists a note's, order's or quotation's save shows when a check finds lines: another customer or currency than the order's
-- (SOIHR), more than the order holds (SILMT), a price outside the price range (SPRE).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('SOIHR', N'Dòng lấy từ chứng từ khác khách hàng / nguyên tệ', 1, 0, 0, 0, 0), ('SILMT', N'Dòng vượt số lượng đơn hàng', 1, 0, 0, 0, 0),
('SPRE', N'Dòng có đơn giá ngoài khung giá', 1, 0, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible) VALUES
('SOIHR', 'EntryID', 'EntryID', N'Chứng từ', 100, 4, 0, '', 0, 0, 0, 1), ('SOIHR', 'ItemID', 'ItemID', N'Mặt hàng', 120, 4, 0, '', 1, 0, 0, 1),
('SOIHR', 'ObjectID', 'ObjectID', N'Khách hàng', 100, 4, 0, '', 2, 0, 0, 1), ('SOIHR', 'OrglID', 'OrglID', N'Nguyên tệ', 60, 4, 0, '', 3, 0, 0, 1),
('SILMT', 'EntryID', 'EntryID', N'Đơn hàng', 100, 4, 0, '', 0, 0, 0, 1), ('SILMT', 'ItemID', 'ItemID', N'Mặt hàng', 120, 4, 0, '', 1, 0, 0, 1),
('SILMT', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 2, 0, 0, 1), ('SILMT', 'SOQtyUM', 'SOQtyUM', N'SL đơn hàng', 90, 2, 0, 'Q', 3, 0, 0, 1),
('SILMT', 'QtyUM', 'QtyUM', N'SL giao', 90, 2, 0, 'Q', 4, 0, 0, 1),
('SPRE', 'ItemID', 'ItemID', N'Mặt hàng', 120, 4, 0, '', 0, 0, 0, 1), ('SPRE', 'ItemName1', 'ItemName1', N'Tên mặt hàng', 200, 4, 0, '', 1, 0, 0, 1),
('SPRE', 'UMID', 'UMID', N'Đvt', 60, 4, 0, '', 2, 0, 0, 1), ('SPRE', 'UnitUM', 'UnitUM', N'Đơn giá', 100, 2, 0, 'U', 3, 0, 0, 1),
('SPRE', 'UnitMin', 'UnitMin', N'Giá thấp nhất', 100, 2, 0, 'U', 4, 0, 0, 1), ('SPRE', 'UnitMax', 'UnitMax', N'Giá cao nhất', 100, 2, 0, 'U', 5, 0, 0, 1);

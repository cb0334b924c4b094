-- Grid layouts of the attached-files screen (AP_frmFileAttach, APFA) and the e-mail screen (AP_frmEmail: files APEM1, recipients APEM2).
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('APFA', N'Tập tin đính kèm', 0, 1, 0, 0, 0), ('APEM1', N'Tập tin gửi kèm', 1, 0, 0, 0, 0), ('APEM2', N'Người nhận', 0, 0, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColIndex, IsAllowEdit) VALUES
('APFA', 'Name', 'Name', N'Tên tập tin', 250, 4, 0, 1), ('APFA', 'Ext', 'Ext', N'Loại', 60, 4, 1, 0),
('APFA', 'Size', 'Size', N'Dung lượng', 90, 4, 2, 0), ('APFA', 'LastModified', 'LastModified', N'Ngày sửa', 120, 3, 3, 0),
('APEM1', 'FilePath', 'FilePath', N'Tập tin', 400, 4, 0, 0),
('APEM2', 'Name', 'Name', N'Tên người nhận', 200, 4, 0, 1), ('APEM2', 'Address', 'Address', N'Địa chỉ email', 250, 4, 1, 1);

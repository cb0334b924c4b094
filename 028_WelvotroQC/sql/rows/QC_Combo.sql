-- Start-up rows: the columns of the QC combos (QC_cmbErrorList/ErrorGrp/ErrorLevel/QCMode/Standard); the first is the value.
INSERT INTO AP_tblCombo (ComboID, ColField, ColCaption, ColWidth, ColIndex) VALUES
('ErrorID', 'ErrorID', N'Mã lỗi', 70, 0), ('ErrorID', 'ErrorName1', N'Tên lỗi', 180, 1),
('ErrorGrpID', 'ErrorGrpID', N'Mã nhóm', 70, 0), ('ErrorGrpID', 'ErrorGrpName1', N'Tên nhóm lỗi', 180, 1),
('ErrorLevelID', 'ErrorLevelID', N'Mã', 70, 0), ('ErrorLevelID', 'ErrorLevelName1', N'Phân loại lỗi', 180, 1),
('QCModeID', 'QCModeID', N'Mã', 70, 0), ('QCModeID', 'QCModeName1', N'Loại phiếu kiểm', 180, 1),
('StandardID', 'StandardID', N'Mã', 70, 0), ('StandardID', 'StandardName1', N'Tiêu chuẩn', 180, 1);

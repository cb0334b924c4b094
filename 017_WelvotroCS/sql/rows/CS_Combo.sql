-- The columns of the data set picker (CL.CS_cmbDataList, ComboID DataID).
INSERT INTO AP_tblCombo (ComboID, ColField, ColCaption, ColWidth, ColIndex) VALUES
('DataID', 'DataID', N'Mã', 80, 0), ('DataID', 'DataName', N'Dữ liệu nguồn', 200, 1);

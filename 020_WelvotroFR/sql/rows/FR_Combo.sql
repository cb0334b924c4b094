-- The column of the template combo (FR_cmbReportList, ComboID MRowID: it keeps the MRowID and shows the ReportName of FR_spFastReport_List).
INSERT INTO AP_tblCombo (ComboID, ColField, ColCaption, ColWidth, ColIndex) VALUES
('MRowID', 'ReportName', N'Mẫu in', 250, 0);

-- Start-up rows: the columns of HT's shift picker (HT_cmbShiftList, JS_Combo ComboID ShiftID), as HT_spShiftList_Find returns them.
INSERT INTO AP_tblCombo (ComboID, ColField, ColCaption, ColWidth, ColIndex) VALUES
('ShiftID', 'ShiftID', N'Mã ca', 80, 0), ('ShiftID', 'ShiftName1', N'Tên ca', 150, 1);

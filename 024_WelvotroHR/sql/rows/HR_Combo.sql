-- The columns of HR's employee picker (HR_cmbEmpList, JS_Combo ComboID EmpID), as HR_spEmpList_Find returns them.
INSERT INTO AP_tblCombo (ComboID, ColField, ColCaption, ColWidth, ColIndex) VALUES
('EmpID', 'EmpID', N'Mã NV', 80, 0), ('EmpID', 'EmpName', N'Họ và tên', 200, 1), ('EmpID', 'DepartName', N'Bộ phận', 150, 2);

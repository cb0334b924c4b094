-- The columns of HR's pickers (JS_Combo ComboID: HR_cmbEmpList EmpID, HR_cmbAllowance AllowanceID, HR_cmbFoods FoodsID, HT_cmbShiftList
-- ShiftID), as their _Find procedures return them.
INSERT INTO AP_tblCombo (ComboID, ColField, ColCaption, ColWidth, ColIndex) VALUES
('EmpID', 'EmpID', N'Mã NV', 80, 0), ('EmpID', 'EmpName', N'Họ và tên', 200, 1), ('EmpID', 'DepartName', N'Bộ phận', 150, 2),
('AllowanceID', 'AllowanceID', N'Mã', 80, 0), ('AllowanceID', 'AllowanceName1', N'Tên phụ cấp', 200, 1),
('FoodsID', 'FoodsID', N'Mã', 80, 0), ('FoodsID', 'FoodsName', N'Tên suất ăn', 200, 1),
('ShiftID', 'ShiftID', N'Mã ca', 80, 0), ('ShiftID', 'ShiftName1', N'Tên ca', 200, 1);

-- The columns of the machine and spot combos (JS_Combo ComboID MachineID, SpotID of EM_cmbMachine, EM_cmbSpot: the code, then its name),
-- as EM_spMachine_Find and EM_spSpot_Find return them.
INSERT INTO AP_tblCombo (ComboID, ColField, ColCaption, ColWidth, ColIndex) VALUES
('MachineID', 'MachineID', N'Mã máy', 80, 0), ('MachineID', 'MachineName1', N'Tên máy', 200, 1),
('SpotID', 'SpotID', N'Mã', 60, 0), ('SpotID', 'SpotName1', N'Tên', 200, 1);

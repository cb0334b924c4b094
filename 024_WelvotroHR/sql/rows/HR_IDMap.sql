-- Start-up rows: the employee list in CL_tblIDMap, which the employee picker (HR_cmbEmpList.ShowFind, AP_frmPrintListed's 'HRE') reads
-- and HRE's lock button (CL_spIDLock_Set, by EmpID) writes IsLocked through;
-- the allowance kinds, which HRA's change of code (CL_frmReID) renames; the meals, which the meal picker's find (HR_cmbFoods.ShowFind) lists.
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES ('HRE', 'HR_vwEmpPrint', 'EmpID', 'EmpName'), ('HRA', 'HR_tblAllowance', 'AllowanceID', 'AllowanceName1'),
('HRFL', 'HR_tblFoodsList', 'FoodsID', 'FoodsName');

-- Start-up rows: the employee list in CL_tblIDMap, which the employee picker (HR_cmbEmpList.ShowFind, AP_frmPrintListed's 'HRE') reads.
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES ('HRE', 'HR_vwEmpPrint', 'EmpID', 'EmpName');

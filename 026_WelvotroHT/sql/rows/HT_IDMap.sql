-- Start-up rows: the table, key and name column of the shift list that HT25's shift picker (AP_frmPrintList, FilterID HT41) and HS's and
-- HA's salary reports' shift box (AP_frmPrintListed, FilterID HTS) offer.
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES ('HT41', 'HT_tblShiftList', 'ShiftID', 'ShiftName1'),
('HTS', 'HT_tblShiftList', 'ShiftID', 'ShiftName1');
-- The employees that the employee cells' F3 dialog (HR_slkEmp1List, FilterID the screen's code) offers on HTV, HTB, HTA, HT22 and HT58,
-- as HR's own (HRE).
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES ('HTV', 'HR_vwEmpPrint', 'EmpID', 'EmpName'),
('HTB', 'HR_vwEmpPrint', 'EmpID', 'EmpName'), ('HTA', 'HR_vwEmpPrint', 'EmpID', 'EmpName'), ('HT22', 'HR_vwEmpPrint', 'EmpID', 'EmpName'),
('HT58', 'HR_vwEmpPrint', 'EmpID', 'EmpName');

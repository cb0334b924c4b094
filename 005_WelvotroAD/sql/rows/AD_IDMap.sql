-- AD's lists in CL_tblIDMap, which the report pickers read: branches and users.
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES
('ADB', 'AD_tblBranchList', 'BranchID', 'BranchName1'), ('ADU', 'AD_tblUserList', 'UserID', 'UserName');

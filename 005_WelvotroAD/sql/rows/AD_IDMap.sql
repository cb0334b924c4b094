-- AD's lists in CL_tblIDMap, which the report pickers read: branches, users and transactions.
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES
('ADB', 'AD_tblBranchList', 'BranchID', 'BranchName1'), ('ADU', 'AD_tblUserList', 'UserID', 'UserName'),
('ADT', 'AD_tblTransList', 'TransID', 'TransName1');

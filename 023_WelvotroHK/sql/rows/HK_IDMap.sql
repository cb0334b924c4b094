-- Start-up rows: the table, key and name column of each HK catalog menu code (CL_frmReID, CL_frmLock, CL_frmUserAllow).
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES
('HKC', 'HK_tblClassList', 'ClassID', 'ClassName1'), ('HKI1', 'HK_tblIndex1', 'Index1ID', 'Index1Name1'),
('HKI2', 'HK_tblIndex2', 'Index2ID', 'Index2Name1'), ('HKI3', 'HK_tblIndex3', 'Index3ID', 'Index3Name1'),
('HKI4', 'HK_tblIndex4', 'Index4ID', 'Index4Name1'), ('HKI4X', 'HK_tblIndex4Val', 'ValueID', 'ValueName1'),
('HKAZ', 'HK_tblRankList', 'RankID', 'RankName'), ('HK39', 'HK_tblRankList', 'RankID', 'RankName');

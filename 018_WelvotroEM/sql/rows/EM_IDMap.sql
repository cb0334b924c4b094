-- Start-up rows: the table, key and name column of each EM catalog menu code (CL_frmReID, CL_frmLock, CL_frmUserAllow).
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES
('EMC', 'EM_tblCategory', 'MacCateID', 'MacCateName1'), ('EML', 'EM_tblModel', 'ModelID', 'ModelName1'),
('EEL', 'EM_tblMachine', 'MachineID', 'MachineName1'), ('EMG', 'EM_tblProdLine', 'ProdLineID', 'ProdLineName1'),
('ESL', 'EM_tblSpot', 'SpotID', 'SpotName1');

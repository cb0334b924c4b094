-- Start-up rows: the table, key and name column of each EM catalog menu code (CL_frmReID, CL_frmLock, CL_frmUserAllow).
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES
('EMC', 'EM_tblCategory', 'MacCateID', 'MacCateName1'), ('EML', 'EM_tblModel', 'ModelID', 'ModelName1'),
('EEL', 'EM_tblMachine', 'MachineID', 'MachineName1'), ('EMG', 'EM_tblProdLine', 'ProdLineID', 'ProdLineName1'),
('ESL', 'EM_tblSpot', 'SpotID', 'SpotName1'), ('EJL', 'EM_tblService', 'ServiceID', 'ServiceName1'),
-- the pick dialogs: machines (MM56/57's EMM) and work templates (EO's EWL).
('EMM', 'EM_tblMachine', 'MachineID', 'MachineName1'), ('EWL', 'EM_tblWork', 'WorkID', 'WorkName1');
-- EM's documents in AP_tblEntryMap: their numbering (AD_clsTransCode with no table), re-numbering (AP_frmReID) and status panel;
-- the order's progress (the approval's withdraw rule) is EM_fnOrderProgr.
INSERT INTO AP_tblEntryMap (TransID, TblName, IDName, DateName, ProgrFn) VALUES
('EM', 'EM_tblMaster', 'MasterID', 'CreatedDate', ''), ('EO', 'EM_tblOrder', 'OrderID', 'OrderDate', 'EM_fnOrderProgr'),
('ER', 'EM_tblResult', 'ResultID', 'ResultDate', '');

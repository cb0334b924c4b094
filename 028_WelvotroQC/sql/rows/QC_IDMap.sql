-- Start-up rows: the table, key and name column of each QC catalog menu code (locking, re-coding, rights).
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES
('QCA', 'QC_tblErrorLevel', 'ErrorLevelID', 'ErrorLevelName1'), ('QCB', 'QC_tblErrorGrp', 'ErrorGrpID', 'ErrorGrpName1'),
('QCE', 'QC_tblErrorList', 'ErrorID', 'ErrorName1'), ('QCC', 'QC_tblQCMode', 'QCModeID', 'QCModeName1'),
('QCS', 'QC_tblStandard', 'StandardID', 'StandardName1');

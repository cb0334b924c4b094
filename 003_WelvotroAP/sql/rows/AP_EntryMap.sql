-- The document tables of AP_tblEntryMap (AP_Entry.sql) that the parts hold so far.
INSERT INTO AP_tblEntryMap (TransID, TblName, IDName, DateName) VALUES
('GJ', 'GA_tblEntry', 'DocumentID', 'DocumentDate'),
('DP', 'CB_tblRequire', 'DocumentID', 'DocumentDate'), ('DR', 'CB_tblRequire', 'DocumentID', 'DocumentDate'),
('PR', 'PM_tblRequest', 'RequestID', 'RequestDate');

-- SM's documents in AP_tblEntryMap (numbering, re-ID, re-object, entry panel): the order SO, the delivery note SI, the return ST and
-- the invoice SV (GA_tblEntry rows) and the master plan SM; the order's progress is SM_fnOrderProgr, the plan's SM_fnMasterProgr.
INSERT INTO AP_tblEntryMap (TransID, TblName, IDName, DateName, ProgrFn) VALUES ('SO', 'SM_tblOrder', 'OrderID', 'OrderDate', 'SM_fnOrderProgr'),
('SM', 'SM_tblMaster', 'MasterID', 'MasterDate', 'SM_fnMasterProgr');
INSERT IGNORE INTO AP_tblEntryMap (TransID, TblName, IDName, DateName) VALUES ('SI', 'GA_tblEntry', 'DocumentID', 'DocumentDate'),
('ST', 'GA_tblEntry', 'DocumentID', 'DocumentDate'), ('SV', 'GA_tblEntry', 'DocumentID', 'DocumentDate');

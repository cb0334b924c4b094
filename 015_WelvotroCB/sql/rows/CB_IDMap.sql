-- The request pickers of CB81/CB82 (FilterID DP, DR; their Except keeps the one kind): the requests by number.
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES
('DP', 'CB_tblRequire', 'DocumentID', 'Memo1'), ('DR', 'CB_tblRequire', 'DocumentID', 'Memo1');
-- The requests' progress (AP_spEntryBar_Get, the approval's withdraw rule) is CB_fnRequireProgr.
UPDATE AP_tblEntryMap m SET m.ProgrFn = 'CB_fnRequireProgr' WHERE m.TransID IN ('DP', 'DR');

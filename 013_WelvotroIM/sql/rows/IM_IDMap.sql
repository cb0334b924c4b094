-- Start-up rows: the tables behind IM's report pickers (CL_tblIDMap, read by CZ_spPrintListed_Find): the requisitions (RS, IM42-46) by
-- their number, the transfers out (IX, IM82, whose picker keeps TransID 'IX') by theirs.
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES
('RS', 'IM_tblRequire', 'DocumentID', 'DevRequirer'), ('IX', 'GA_tblEntry', 'DocumentID', 'Memo1');

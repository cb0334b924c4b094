-- The pick dialog of the master plans (SM71, SM73: CZ_spPrintListed_Find by FilterID SM), by number.
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES ('SM', 'SM_tblMaster', 'MasterID', 'Memo1');

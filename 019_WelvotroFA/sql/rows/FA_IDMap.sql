-- FA's asset list in CL_tblIDMap, which the asset pickers read (FilterID FL: the reports' AP_AssetListed1, FA_cmbAssetList's find).
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES ('FL', 'FA_tblAssetList', 'AssetID', 'AssetName1');
-- The reports' account picker (FilterID CLA4, FA51-55's AP_AcctListed1) lists the chart of accounts, narrowed by its Except.
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES ('CLA4', 'CL_tblAccountList', 'AccountID', 'AccountName1');

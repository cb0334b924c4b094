-- FA's asset list in CL_tblIDMap, which the asset pickers read (FilterID FL: the reports' AP_AssetListed1, FA_cmbAssetList's find).
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES ('FL', 'FA_tblAssetList', 'AssetID', 'AssetName1');

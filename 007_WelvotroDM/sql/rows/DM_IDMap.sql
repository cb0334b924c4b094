-- The credit contracts' pick dialog (DM_slkCredit's F3, CZ_spPrintListed_Find by FilterID DMC) and the DMC catalog's code screens: by contract number, with its memo.
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES ('DMC', 'DM_tblCredit', 'CreditID', 'Memo1');

-- DMI's runs in the status panel (AP_spEntryBar_Get/Set): a run is known by its MRowID and dated by its last day.
INSERT INTO AP_tblEntryMap (TransID, TblName, IDName, DateName) VALUES ('DMI', 'DM_tblInterest', 'MRowID', 'Date2');

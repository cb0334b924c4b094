-- Start-up rows: the table, key and name column of the shift list that HT25's shift picker (AP_frmPrintList, FilterID HT41) and HS's and
-- HA's salary reports' shift box (AP_frmPrintListed, FilterID HTS) offer.
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES ('HT41', 'HT_tblShiftList', 'ShiftID', 'ShiftName1'),
('HTS', 'HT_tblShiftList', 'ShiftID', 'ShiftName1');

-- SM's documents in AP_tblEntryMap (numbering, re-ID, re-object, entry panel): the order SO.
INSERT INTO AP_tblEntryMap (TransID, TblName, IDName, DateName) VALUES ('SO', 'SM_tblOrder', 'OrderID', 'OrderDate');

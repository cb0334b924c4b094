-- IM's documents in AP_tblEntryMap (numbering, re-ID, entry panel): the vouchers, transfers, requisitions and counts, whose header is
-- GA_tblEntry (IE also MM's clearing voucher, MOC).
INSERT IGNORE INTO AP_tblEntryMap (TransID, TblName, IDName, DateName) VALUES
('II', 'GA_tblEntry', 'DocumentID', 'DocumentDate'), ('IE', 'GA_tblEntry', 'DocumentID', 'DocumentDate'),
('IA', 'GA_tblEntry', 'DocumentID', 'DocumentDate'), ('IT', 'GA_tblEntry', 'DocumentID', 'DocumentDate'),
('IX', 'GA_tblEntry', 'DocumentID', 'DocumentDate'), ('IN', 'GA_tblEntry', 'DocumentID', 'DocumentDate'),
('IST', 'GA_tblEntry', 'DocumentID', 'DocumentDate');
INSERT IGNORE INTO AP_tblEntryMap (TransID, TblName, IDName, DateName, ProgrFn) VALUES
('IS', 'GA_tblEntry', 'DocumentID', 'DocumentDate', 'IM_fnRequireProgr'), ('IR', 'GA_tblEntry', 'DocumentID', 'DocumentDate', 'IM_fnRequireProgr');

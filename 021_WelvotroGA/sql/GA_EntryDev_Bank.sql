-- The object's bank account (CL_tblObjectBank) that a saved entry pays into (CB_clsVoucher.ListSave(BankRowID), CB_frmVoucher's btnObjBank).

DELIMITER //

CREATE PROCEDURE GA_spEntryDev_Bank(IN MRowID VARCHAR(20), IN BankRowID VARCHAR(50))
BEGIN
    INSERT IGNORE INTO GA_tblEntryDev (MRowID, SessionID) VALUES (MRowID, '');
    UPDATE GA_tblEntryDev v SET v.BankRowID = IFNULL(BankRowID, '') WHERE v.MRowID = MRowID AND v.SessionID = '';
END //

DELIMITER ;

-- The saved documents that already carry invoice InvSeri/InvNo (SM_clsSetup.InvCheck2 shows them in a data view, INVDUP).

DELIMITER //

CREATE PROCEDURE GA_spEntryDev_Inv2(IN InvSeri VARCHAR(50), IN InvNo VARCHAR(250))
BEGIN
    SELECT d.MRowID, d.InvForm, d.InvSeri, d.InvNo, d.InvDate, d.InvName, d.InvRemark
      FROM GA_tblEntryDev d
     WHERE d.SessionID = '' AND d.InvSeri = InvSeri AND d.InvNo = InvNo
     ORDER BY d.InvDate, d.MRowID;
END //

DELIMITER ;

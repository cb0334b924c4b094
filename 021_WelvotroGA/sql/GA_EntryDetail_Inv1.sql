-- The invoice number check of a save (PM_clsReceive.InvNoCheck, PM_clsInvoice.InvNoCheck): the documents of TransID, other than
-- MRowID, that already declare the invoice (form, series, number, seller's tax code) staged under SessionID by GA_spEntryDev_Save1.

DELIMITER //

CREATE PROCEDURE GA_spEntryDetail_Inv1(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, d.InvForm, d.InvSeri,
           d.InvNo, d.InvDate, d.InvCode
      FROM GA_tblEntryDev s
      JOIN GA_tblEntryDev d ON d.SessionID = '' AND d.InvNo = s.InvNo AND d.InvSeri = s.InvSeri AND d.InvForm = s.InvForm
                           AND d.InvCode = s.InvCode AND d.MRowID <> IFNULL(MRowID, '')
      JOIN GA_tblEntry e ON e.MRowID = d.MRowID AND e.TransID = TransID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
     WHERE s.SessionID = SessionID AND s.InvNo <> ''
     ORDER BY e.DocumentDate, e.DocumentID;
END //

DELIMITER ;

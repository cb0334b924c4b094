-- The printed voucher (GA_prtEntry1, and the parts' own voucher prints that call it): the entries picked under SessionID
-- (CZ_tblSelectedList, Func.ListPrt) with their lines, only the lines of OffsetID when one is given; z<OutputName>_GA_tmpEntry1/2.

DELIMITER //

CREATE PROCEDURE GA_prtEntry1(IN OffsetID VARCHAR(10), IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.Memo1, e.Memo2, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           IFNULL(o.Address1, '') AS Address1, e.BranchID, e.TransID, e.OrglID, e.OrglRate, e.CreatorID,
           d.iRow, d.OffsetID, d.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, d.Debit, d.Credit, d.OrglAmt,
           d.DebtObjID, IFNULL(p.ObjectName1, '') AS DebtObjName, d.ProjID, d.JobID, d.CostID, d.Remark1, d.Remark2,
           (SELECT SUM(t.Debit) FROM GA_tblEntryDetail t WHERE t.MRowID = e.MRowID AND t.SessionID = ''
               AND (IFNULL(OffsetID, '') = '' OR t.OffsetID = OffsetID)) AS BaseAmt
      FROM GA_tblEntry e
      JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = e.MRowID
      JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
      LEFT JOIN CL_tblObjectList p ON p.ObjectID = d.DebtObjID
      LEFT JOIN CL_tblAccountList a ON a.AccountID = d.AccountID
     WHERE IFNULL(OffsetID, '') = '' OR d.OffsetID = OffsetID
     ORDER BY e.DocumentDate, e.DocumentID, d.iRow;
    CALL GA_spReport_Output(OutputName, 'Entry', 0);
END //

DELIMITER ;

-- The VAT invoice of the vouchers picked under SessionID (the parts' InvVat print option, TransID the caller's kind): the invoice data
-- of each voucher (GA_tblEntryDev, else the lines') with its lines that carry VAT figures; z<OutputName>_GA_tmpInvoice1/2.
DELIMITER //

CREATE PROCEDURE GA_prtInvoice(IN TransID VARCHAR(10), IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           COALESCE(NULLIF(v.InvName, ''), NULLIF(d.InvName, ''), o.ObjectName1, '') AS InvName,
           COALESCE(NULLIF(v.InvAddr, ''), NULLIF(d.InvAddr, ''), o.Address1, '') AS InvAddr,
           COALESCE(NULLIF(v.InvCode, ''), NULLIF(d.InvCode, ''), o.TaxCode, '') AS InvCode,
           IFNULL(NULLIF(v.InvSeri, ''), d.InvSeri) AS InvSeri, IFNULL(NULLIF(v.InvNo, ''), d.InvNo) AS InvNo,
           IFNULL(v.InvDate, IFNULL(d.InvDate, e.DocumentDate)) AS InvDate, IFNULL(v.InvMode, d.InvMode) AS InvMode,
           d.iRow, IF(d.Remark1 <> '', d.Remark1, e.Memo1) AS Remark1, d.VatID, d.BaseAmtBefVat, d.BaseAmtVat,
           d.BaseAmtBefVat + d.BaseAmtVat AS BaseAmtAftVat
      FROM GA_tblEntry e
      JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = e.MRowID
      JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = '' AND (d.BaseAmtBefVat <> 0 OR d.BaseAmtVat <> 0)
      LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = ''
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
     WHERE IFNULL(TransID, '') = '' OR e.TransID = TransID
     ORDER BY e.DocumentDate, e.DocumentID, d.iRow;
    CALL GA_spReport_Output(OutputName, 'Invoice', 0);
END //

DELIMITER ;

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

-- The voucher by offset pairs (GJ2): each debit line of the entries picked under SessionID against the credit lines of its offset,
-- the debit shared out over them by their credits; z<OutputName>_GA_tmpEntryPair1/2.
CREATE PROCEDURE GA_prtEntry2(IN OffsetID VARCHAR(10), IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.Memo1, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, e.TransID,
           b.iRow, b.OffsetID, b.AccountID AS DebAcctID, c.AccountID AS CrdAcctID, b.DebtObjID AS DebObjID, c.DebtObjID AS CrdObjID,
           IF(b.Remark1 <> '', b.Remark1, e.Memo1) AS Remark1, ROUND(b.Debit * c.Credit / t.Credit, 0) AS BaseAmt
      FROM GA_tblEntry e
      JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = e.MRowID
      JOIN GA_tblEntryDetail b ON b.MRowID = e.MRowID AND b.SessionID = '' AND b.Debit <> 0
      JOIN GA_tblEntryDetail c ON c.MRowID = e.MRowID AND c.SessionID = '' AND c.Credit <> 0 AND c.OffsetID = b.OffsetID
      JOIN (SELECT d.MRowID, d.OffsetID, SUM(d.Credit) AS Credit FROM GA_tblEntryDetail d WHERE d.SessionID = '' GROUP BY d.MRowID, d.OffsetID) t
        ON t.MRowID = e.MRowID AND t.OffsetID = b.OffsetID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
     WHERE IFNULL(OffsetID, '') = '' OR b.OffsetID = OffsetID
     ORDER BY e.DocumentDate, e.DocumentID, b.iRow, c.iRow;
    CALL GA_spReport_Output(OutputName, 'EntryPair', 0);
END //

-- The minutes of a debt set-off (GJ3): the lines of the entries picked under SessionID that carry an object (receivable against
-- payable), each object's debit and credit and what is left after the set-off; z<OutputName>_GA_tmpEntryNet1/2.
CREATE PROCEDURE GA_prtEntry3(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.Memo1, d.DebtObjID AS ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           IFNULL(o.Address1, '') AS Address1, IFNULL(o.TaxCode, '') AS TaxCode, d.AccountID, IFNULL(a.AccountName1, '') AS AccountName1,
           SUM(d.Debit) AS Debit, SUM(d.Credit) AS Credit, SUM(d.Debit - d.Credit) AS BaseAmt, MIN(d.iRow) AS iRow
      FROM GA_tblEntry e
      JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = e.MRowID
      JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = '' AND d.DebtObjID <> ''
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = d.DebtObjID
      LEFT JOIN CL_tblAccountList a ON a.AccountID = d.AccountID
     GROUP BY e.MRowID, e.DocumentID, e.DocumentDate, e.Memo1, d.DebtObjID, o.ObjectName1, o.Address1, o.TaxCode, d.AccountID, a.AccountName1
     ORDER BY e.DocumentDate, e.DocumentID, iRow;
    CALL GA_spReport_Output(OutputName, 'EntryNet', 0);
END //

DELIMITER ;

-- The VAT invoice of the vouchers picked under SessionID (the parts' InvVat print option, TransID the caller's kind): the invoice data
-- of each voucher (GA_tblEntryDev, else the lines') with its lines that carry VAT figures, an invoice SV with its own item lines
-- (SM_tblInvoiceItem, as EV's invoice of it reads them) at any VAT rate; z<OutputName>_GA_tmpInvoice1/2.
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
      JOIN (SELECT x.MRowID, x.InvName, x.InvAddr, x.InvCode, x.InvSeri, x.InvNo, x.InvDate, x.InvMode, x.iRow, x.Remark1, x.VatID,
                   x.BaseAmtBefVat, x.BaseAmtVat
              FROM CZ_tblSelectedList xs JOIN GA_tblEntry xe ON xe.MRowID = xs.MRowID AND xe.TransID <> 'SV'
              JOIN GA_tblEntryDetail x ON x.MRowID = xs.MRowID AND x.SessionID = '' AND (x.BaseAmtBefVat <> 0 OR x.BaseAmtVat <> 0)
             WHERE xs.SessionID = SessionID
            UNION ALL
            SELECT i.MRowID, '', '', '', '', '', NULL, '', n.iRow, IFNULL(c.ItemName1, n.ItemID), i.VatID, i.BaseAmtBefVat, i.BaseAmtVat
              FROM CZ_tblSelectedList xs JOIN SM_tblInvoiceItem i ON i.MRowID = xs.MRowID AND i.SessionID = ''
              JOIN SM_tblDeliveryItem n ON n.RowID = i.RowID LEFT JOIN CL_tblItemList c ON c.ItemID = n.ItemID
             WHERE xs.SessionID = SessionID) d ON d.MRowID = e.MRowID
      LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = ''
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
     WHERE IFNULL(TransID, '') = '' OR e.TransID = TransID
     ORDER BY e.DocumentDate, e.DocumentID, d.iRow;
    CALL GA_spReport_Output(OutputName, 'Invoice', 0);
END //

DELIMITER ;

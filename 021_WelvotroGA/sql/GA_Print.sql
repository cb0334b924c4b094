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

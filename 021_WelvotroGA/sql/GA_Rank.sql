-- Renumbering (GA_frmReRank, GRR), invoice ranks (GA_frmInvRank, GIN), invoice search (GA_frmInvSearch, GIS), the VAT offset lines
-- (GA_clsEntry.VatLoad) and the stored balances that GA_frmReCalc (GRB) works out again.

DELIMITER //

-- The journal vouchers of one kind, branch, period and data group in date order, with their number now (DocumentID1) and room
-- for the new one (DocumentID2).
CREATE PROCEDURE GA_spReRank_Load(IN BranchID VARCHAR(10), IN PeriodID VARCHAR(10), IN TransID VARCHAR(10), IN iData TINYINT)
BEGIN
    SELECT e.MRowID, e.TransID, e.DocumentID AS DocumentID1, CAST('' AS CHAR(50)) AS DocumentID2, e.DocumentDate, e.Memo1, e.ObjectID,
           (SELECT IFNULL(SUM(d.Debit), 0) FROM GA_tblEntryDetail d WHERE d.MRowID = e.MRowID AND d.SessionID = '') AS BaseAmt
      FROM GA_tblEntry e
     WHERE e.TransID = TransID AND e.BranchID = BranchID AND DATE_FORMAT(e.DocumentDate, '%Y/%m') = PeriodID
       AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
     ORDER BY e.DocumentDate, e.EntryTime, e.DocumentID;
END //

-- Gives voucher MRowID its new number EntryID2 (none given: it keeps EntryID1).
CREATE PROCEDURE GA_spReRank_Save(IN MRowID VARCHAR(20), IN EntryID1 VARCHAR(50), IN EntryID2 VARCHAR(50))
BEGIN
    UPDATE GA_tblEntry e SET e.DocumentID = EntryID2
     WHERE e.MRowID = MRowID AND e.DocumentID = EntryID1 AND IFNULL(EntryID2, '') <> '';
END //

-- The invoice lines of the period on the input VAT accounts 133* (iInv 1) or the output ones 3331* (iInv 2), numbered first.
CREATE PROCEDURE GA_spInvRank_Load(IN iInv TINYINT, IN PeriodID VARCHAR(10))
BEGIN
    SELECT d.RowID, e.TransID, e.MRowID, e.DocumentID, e.DocumentDate, d.AccountID, d.InvForm, d.InvSeri, d.InvNo, d.InvDate, d.InvName,
           d.InvCode, d.BaseAmtBefVat, d.BaseAmtVat, d.InvRank
      FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
     WHERE d.SessionID = '' AND d.InvNo <> '' AND DATE_FORMAT(e.DocumentDate, '%Y/%m') = PeriodID
       AND IF(d.VatAcctID <> '', d.VatAcctID, d.AccountID) LIKE IF(iInv = 2, '3331%', '133%')
     ORDER BY d.InvRank = 0, d.InvRank, d.InvDate, d.InvNo;
END //

CREATE PROCEDURE GA_spInvRank_Save(IN RowID VARCHAR(20), IN TransID VARCHAR(10), IN InvRank INT, IN CreatorID VARCHAR(20))
BEGIN
    UPDATE GA_tblEntryDetail d SET d.InvRank = IFNULL(InvRank, 0) WHERE d.RowID = RowID AND d.SessionID = '';
END //

-- The vouchers whose invoice number (on a line or in the voucher's invoice data) holds InvNo.
CREATE PROCEDURE GA_spInvSearch(IN InvNo VARCHAR(250))
BEGIN
    SELECT e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, e.Memo1, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, e.BranchID,
           i.InvSeri, i.InvNo, i.InvDate, i.InvName, i.InvCode
      FROM (SELECT d.MRowID, d.InvSeri, d.InvNo, d.InvDate, d.InvName, d.InvCode FROM GA_tblEntryDetail d
             WHERE d.SessionID = '' AND d.InvNo <> '' AND d.InvNo LIKE CONCAT('%', IFNULL(InvNo, ''), '%')
            UNION
            SELECT v.MRowID, v.InvSeri, v.InvNo, v.InvDate, v.InvName, v.InvCode FROM GA_tblEntryDev v
             WHERE v.SessionID = '' AND v.InvNo <> '' AND v.InvNo LIKE CONCAT('%', IFNULL(InvNo, ''), '%')) i
      JOIN GA_tblEntry e ON e.MRowID = i.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
     ORDER BY e.DocumentDate, e.DocumentID;
END //

-- The VAT offset of a branch up to Date2: the output VAT (VatAcctID2, credit balance) is set off against the input VAT (VatAcctID1,
-- debit balance) by the smaller of the two, in the columns of GA_spEntryDetail_Load.
CREATE PROCEDURE GA_spEntryDetail_Vat(IN BranchID VARCHAR(10), IN Date2 DATE, IN VatAcctID1 VARCHAR(50), IN VatAcctID2 VARCHAR(50),
    IN iData TINYINT)
BEGIN
    DECLARE vIn DECIMAL(18,4); DECLARE vOut DECIMAL(18,4); DECLARE vAmt DECIMAL(18,4);
    SELECT IFNULL(SUM(IF(d.AccountID LIKE CONCAT(VatAcctID1, '%'), d.Debit - d.Credit, 0)), 0),
           IFNULL(SUM(IF(d.AccountID LIKE CONCAT(VatAcctID2, '%'), d.Credit - d.Debit, 0)), 0) INTO vIn, vOut
      FROM GA_tblEntry e JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
     WHERE e.DocumentDate <= Date2 AND e.BranchID = BranchID AND (IFNULL(iData, 0) = 0 OR e.iData = iData);
    SET vAmt = GREATEST(LEAST(vIn, vOut), 0);
    SELECT '' AS RowID, '' AS MRowID, x.AccountID, IFNULL(a.AccountName1, '') AS AccountName1, IFNULL(a.iAccount, 9) AS iAccount,
           x.Debit, x.Credit, vAmt AS OrglAmt, '' AS DebtObjID, '' AS DebtObjName, '' AS DebtID, '' AS RefID, 'VND' AS OrglID,
           1 AS OrglRate, '' AS ProjID, '' AS JobID, '' AS JobName1, '' AS CostID, '' AS CostName1, N'Khấu trừ thuế GTGT' AS Remark1,
           'VAT offset' AS Remark2, '1' AS OffsetID, '' AS VatID, '' AS VatAcctID, 0 AS BaseAmtBefVat, 0 AS BaseAmtVat, 0 AS BaseAmtAftVat,
           '' AS InvName, '' AS InvAddr, '' AS InvForm, '' AS InvSeri, '' AS InvNo, NULL AS InvDate, '' AS InvCode, '' AS InvRemark,
           '' AS InvMode, 0 AS InvRank, 0 AS IsImpInv, '' AS CFID, '' AS BankRowID, '' AS PRDRowID, '' AS PRMRowID, x.iRow, 0 AS iLocked
      FROM (SELECT VatAcctID2 AS AccountID, vAmt AS Debit, 0 AS Credit, 1 AS iRow
            UNION ALL SELECT VatAcctID1, 0, vAmt, 2) x
      LEFT JOIN CL_tblAccountList a ON a.AccountID = x.AccountID
     WHERE vAmt <> 0
     ORDER BY x.iRow;
END //

-- GRB's stored balances, worked out again from the lines entered (the account balances themselves the reports sum from the journal
-- as they run, so the account step posts the vouchers of the periods again): the debt documents' balances (DM_tblDebtBal) and the items' lot balances (IM_tblLotBal).
CREATE PROCEDURE YZ_spAcctBal_Calc2(IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10))
BEGIN
    DECLARE vD1 DATE; DECLARE vD2 DATE;
    SELECT MIN(p.Date1), MAX(p.Date2) INTO vD1, vD2 FROM AD_tblPeriodList p WHERE p.PeriodID BETWEEN PeriodID1 AND PeriodID2;
    CALL GA_spEntry_Post('', '', '', '', vD1, vD2);
END //

CREATE PROCEDURE YZ_spDebtBal_Calc2(IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10))
BEGIN
    CALL DM_spDebtBal_Calc2('', '', '');
END //

CREATE PROCEDURE YZ_spItemBal_Calc2(IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10))
BEGIN
    DELETE b FROM IM_tblLotBal b;
    INSERT INTO IM_tblLotBal (ItemID, LotID, StoreID, IvmAcctID, ColorID, SizeID, QtyUM1, QtyUM2, QtyUM3)
    SELECT l.ItemID, l.LotID, l.StoreID, l.IvmAcctID, l.ColorID, l.SizeID, SUM(IF(l.IsInput, 1, -1) * l.QtyUM1),
           SUM(IF(l.IsInput, 1, -1) * l.QtyUM2), SUM(IF(l.IsInput, 1, -1) * l.QtyUM3)
      FROM IM_tblEntryItem l
     WHERE l.LotID <> ''
     GROUP BY l.ItemID, l.LotID, l.StoreID, l.IvmAcctID, l.ColorID, l.SizeID;
END //

DELIMITER ;

-- The invoice status lists: GA33 the internal transfers (IT, IX) with their transport invoice, GA34/35/36 the purchase receipts (PI,
-- PT), outsourcing receipts (OF, OT) and sales notes (SI, ST) line by line against the invoice lines that bill them (PV, OV, SV),
-- GA37 the input invoices and how their documents were paid, GA38 the sales documents of a debt account with their payments by
-- currency.

DELIMITER //

-- The lines staged in GA_tmpInvSt (document, item, A: as received/delivered, B: as invoiced) into GA_tmpOut with the suffixes A and
-- B and RM (what is left): iFilter 1 only the lines not (fully) invoiced, of any date; else the lines of the dates, and IsRemain only
-- those not (fully) invoiced; ObjectID (GA_fnIn, list CLO) picks the objects, EntryID ('', '%', '*' all) one document. The staging
-- keeps the branches picked (ADB).
CREATE PROCEDURE GA_spReport_InvStatus(IN SessionID VARCHAR(20), IN Name VARCHAR(20), IN A VARCHAR(5), IN B VARCHAR(5), IN Date1 DATE,
    IN Date2 DATE, IN ObjectID VARCHAR(50), IN EntryID VARCHAR(50), IN iFilter TINYINT, IN IsRemain BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DELETE s FROM GA_tmpInvSt s
     WHERE NOT GA_fnIn(SessionID, 'CLO', s.ObjectID, ObjectID)
        OR (IFNULL(EntryID, '') NOT IN ('', '%', '*') AND s.DocumentID <> EntryID)
        OR (IFNULL(iFilter, 2) <> 1 AND s.DocumentDate NOT BETWEEN Date1 AND Date2)
        OR ((IFNULL(iFilter, 2) = 1 OR IFNULL(IsRemain, 0) = 1) AND s.QtyA = s.QtyB AND s.BefA = s.BefB AND s.VatA = s.VatB);
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    SET @GA_sql = CONCAT('CREATE TEMPORARY TABLE GA_tmpOut AS SELECT s.MRowID, s.TransID, s.DocumentID, s.DocumentDate, s.ObjectID, ',
        'IFNULL(o.ObjectName1, '''') AS ObjectName1, s.iData, s.InvNo, s.InvSeri, s.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, s.UMID, ',
        's.VatID, s.QtyA AS QtyUM', A, ', s.BefA AS BaseAmtBefVat', A, ', s.VatA AS BaseAmtVat', A, ', s.QtyB AS QtyUM', B,
        ', s.BefB AS BaseAmtBefVat', B, ', s.VatB AS BaseAmtVat', B, ', s.QtyA - s.QtyB AS QtyUMRM, s.BefA - s.BefB AS BaseAmtBefVatRM, ',
        's.VatA - s.VatB AS BaseAmtVatRM FROM GA_tmpInvSt s LEFT JOIN CL_tblObjectList o ON o.ObjectID = s.ObjectID ',
        'LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID ORDER BY s.DocumentDate, s.DocumentID, s.RowID');
    PREPARE GA_stmt FROM @GA_sql; EXECUTE GA_stmt; DEALLOCATE PREPARE GA_stmt;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpInvSt;
    CALL GA_spReport_Output(OutputName, Name, IsReturn);
END //

-- Purchase receipts (PI, returns PT as negative) against the purchase invoice lines (PV) that bill each line.
CREATE PROCEDURE GA_rptInvStatusPM(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN EntryID VARCHAR(50),
    IN iFilter TINYINT, IN iData TINYINT, IN IsRemain BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpInvSt;
    CREATE TEMPORARY TABLE GA_tmpInvSt AS
    SELECT r.RowID, e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, e.ObjectID, e.iData, IFNULL(v.InvNo, '') AS InvNo,
           IFNULL(v.InvSeri, '') AS InvSeri, r.ItemID, r.UMID, r.VatID, IF(e.TransID = 'PT', -1, 1) * r.QtyUM AS QtyA,
           IF(e.TransID = 'PT', -1, 1) * r.BaseAmtBefVat AS BefA, IF(e.TransID = 'PT', -1, 1) * r.BaseAmtVat AS VatA,
           IF(i.RowID IS NULL, 0, IF(e.TransID = 'PT', -1, 1) * r.QtyUM) AS QtyB,
           IFNULL(IF(i.IsPT, -1, 1) * i.BaseAmtBefVat, 0) AS BefB, IFNULL(IF(i.IsPT, -1, 1) * i.BaseAmtVat, 0) AS VatB
      FROM GA_tblEntry e JOIN PM_tblReceiveItem r ON r.MRowID = e.MRowID
      LEFT JOIN PM_tblInvoiceItem i ON i.RowID = r.RowID
      LEFT JOIN GA_tblEntryDev v ON v.MRowID = i.MRowID AND v.SessionID = ''
     WHERE e.TransID IN ('PI', 'PT') AND (IFNULL(iData, 0) = 0 OR e.iData = iData) AND GA_fnIn(SessionID, 'ADB', e.BranchID, '');
    CALL GA_spReport_InvStatus(SessionID, 'InvStatusPM', 'PI', 'PV', Date1, Date2, ObjectID, EntryID, iFilter, IsRemain, IsReturn, OutputName);
END //

-- Outsourcing receipts (OF, returns OT as negative) against the outsourcing invoice lines (OV) that bill each product line.
CREATE PROCEDURE GA_rptInvStatusOM(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN EntryID VARCHAR(50),
    IN iFilter TINYINT, IN iData TINYINT, IN IsRemain BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpInvSt;
    CREATE TEMPORARY TABLE GA_tmpInvSt AS
    SELECT f.RowID, e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, e.ObjectID, e.iData, IFNULL(v.InvNo, '') AS InvNo,
           IFNULL(v.InvSeri, '') AS InvSeri, f.FItemID AS ItemID, f.UMID, f.VatID, IF(e.TransID = 'OT', -1, 1) * f.QtyUM AS QtyA,
           IF(e.TransID = 'OT', -1, 1) * f.AmtBefVat AS BefA, IF(e.TransID = 'OT', -1, 1) * f.AmtOfVat AS VatA,
           IFNULL(IF(i.IsOT, -1, 1) * i.QtyUM, 0) AS QtyB, IFNULL(IF(i.IsOT, -1, 1) * i.AmtBefVat, 0) AS BefB,
           IFNULL(IF(i.IsOT, -1, 1) * i.AmtOfVat, 0) AS VatB
      FROM GA_tblEntry e JOIN MM_tblProductF f ON f.MRowID = e.MRowID AND f.IsScrap = 0
      LEFT JOIN OM_tblInvoiceItem i ON i.RowID = f.RowID
      LEFT JOIN GA_tblEntryDev v ON v.MRowID = i.MRowID AND v.SessionID = ''
     WHERE e.TransID IN ('OF', 'OT') AND (IFNULL(iData, 0) = 0 OR e.iData = iData) AND GA_fnIn(SessionID, 'ADB', e.BranchID, '');
    CALL GA_spReport_InvStatus(SessionID, 'InvStatusOM', 'OF', 'OV', Date1, Date2, ObjectID, EntryID, iFilter, IsRemain, IsReturn, OutputName);
END //

-- Sales notes (SI, returns ST as negative) against the sales invoice lines (SV) that bill each line.
CREATE PROCEDURE GA_rptInvStatusSM(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN EntryID VARCHAR(50),
    IN iFilter TINYINT, IN iData TINYINT, IN IsRemain BOOLEAN, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpInvSt;
    CREATE TEMPORARY TABLE GA_tmpInvSt AS
    SELECT d.RowID, e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, e.ObjectID, e.iData, IFNULL(v.InvNo, '') AS InvNo,
           IFNULL(v.InvSeri, '') AS InvSeri, d.ItemID, d.UMID, d.VatID, IF(e.TransID = 'ST', -1, 1) * d.QtyUM AS QtyA,
           IF(e.TransID = 'ST', -1, 1) * d.BaseAmtBefVat AS BefA, IF(e.TransID = 'ST', -1, 1) * d.BaseAmtVat AS VatA,
           IF(i.RowID IS NULL, 0, IF(e.TransID = 'ST', -1, 1) * d.QtyUM) AS QtyB,
           IFNULL(IF(e.TransID = 'ST', -1, 1) * i.BaseAmtBefVat, 0) AS BefB, IFNULL(IF(e.TransID = 'ST', -1, 1) * i.BaseAmtVat, 0) AS VatB
      FROM GA_tblEntry e JOIN SM_tblDeliveryItem d ON d.MRowID = e.MRowID
      LEFT JOIN SM_tblInvoiceItem i ON i.RowID = d.RowID AND i.MRowID <> ''
      LEFT JOIN GA_tblEntryDev v ON v.MRowID = i.MRowID AND v.SessionID = ''
     WHERE e.TransID IN ('SI', 'ST') AND (IFNULL(iData, 0) = 0 OR e.iData = iData) AND GA_fnIn(SessionID, 'ADB', e.BranchID, '');
    CALL GA_spReport_InvStatus(SessionID, 'InvStatusSM', 'SI', 'SV', Date1, Date2, ObjectID, EntryID, iFilter, IsRemain, IsReturn, OutputName);
END //

-- Internal transfers (IT between stores, IX to another branch) of the dates, line by line, with the transport invoice of their
-- document, of the objects (CLO) and branches (ADB) picked; the pivot reads the list under its own name too.
CREATE PROCEDURE GA_rptInvInt(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN iData TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, m.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, m.StoreID1, m.StoreID2,
           IFNULL(u1.UMName1, IFNULL(c.UMID1, '')) AS UM1Name, m.QtyUM1, IFNULL(u2.UMName1, IFNULL(c.UMID2, '')) AS UM2Name, m.QtyUM2,
           IFNULL(u3.UMName1, IFNULL(c.UMID3, '')) AS UM3Name, m.QtyUM3, m.CostAmt, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           IFNULL(v.InvForm, '') AS InvForm, IFNULL(v.InvSeri, '') AS InvSeri, IFNULL(v.InvNo, '') AS InvNo, v.InvDate
      FROM GA_tblEntry e JOIN IM_tblMoveItem m ON m.MRowID = e.MRowID
      LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = ''
      LEFT JOIN CL_tblItemList c ON c.ItemID = m.ItemID LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
      LEFT JOIN CL_tblItemUM u1 ON u1.UMID = c.UMID1 LEFT JOIN CL_tblItemUM u2 ON u2.UMID = c.UMID2 LEFT JOIN CL_tblItemUM u3 ON u3.UMID = c.UMID3
     WHERE e.TransID IN ('IT', 'IX') AND e.DocumentDate BETWEEN Date1 AND Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
       AND GA_fnIn(SessionID, 'CLO', e.ObjectID, ObjectID) AND GA_fnIn(SessionID, 'ADB', e.BranchID, '')
     ORDER BY e.DocumentDate, e.DocumentID, m.iRow;
    SET @GA_sql = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_GA_tmpInvInt'), '`', '``'), '`');
    SET @GA_sql = CONCAT('CREATE OR REPLACE TABLE ', @GA_sql, ' AS SELECT o.* FROM GA_tmpOut o');
    PREPARE GA_stmt FROM @GA_sql; EXECUTE GA_stmt; DEALLOCATE PREPARE GA_stmt;
    CALL GA_spReport_Output(OutputName, 'InvInt', IsReturn);
END //

-- Input invoices (the invoice lines on 133*) of the dates and how their documents were paid: by bank (BP), cash (CP) or a journal
-- entry (GJ), or on the debt accounts AccountID (GA_fnIn, list CLA; '' or '%': 331*), with the documents that later paid that debt
-- (PayRefID); the branches picked (ADB).
CREATE PROCEDURE GA_rptInvInPay(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN iData TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE vAcct VARCHAR(50) DEFAULT IF(IFNULL(AccountID, '') IN ('', '%'), '331', AccountID);
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, d.InvForm, d.InvSeri, d.InvNo, d.InvDate, d.InvName, d.InvCode,
           d.BaseAmtBefVat, d.BaseAmtVat, d.BaseAmtBefVat + d.BaseAmtVat AS BaseAmtAftVat, e.TransID = 'BP' AS IsBP, e.TransID = 'CP' AS IsCP,
           e.TransID = 'GJ' AS IsGJ,
           EXISTS (SELECT 1 FROM GA_tblEntryDetail k WHERE k.MRowID = e.MRowID AND k.SessionID = '' AND k.Credit > 0 AND GA_fnIn(SessionID, 'CLA', k.AccountID, vAcct)) AS IsDebt,
           IFNULL((SELECT GROUP_CONCAT(DISTINCT p.DocumentID ORDER BY p.DocumentID SEPARATOR ', ')
                     FROM GA_tblEntryDetail q JOIN GA_tblEntry p ON p.MRowID = q.MRowID
                    WHERE q.SessionID = '' AND q.Debit > 0 AND GA_fnIn(SessionID, 'CLA', q.AccountID, vAcct) AND q.DebtID IN (e.MRowID, e.DocumentID) AND p.MRowID <> e.MRowID), '') AS PayRefID
      FROM GA_tblEntry e
      JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = '' AND d.InvNo <> ''
     WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
       AND IF(d.VatAcctID <> '', d.VatAcctID, d.AccountID) LIKE '133%' AND GA_fnIn(SessionID, 'ADB', e.BranchID, '')
     ORDER BY e.DocumentDate, e.DocumentID, d.InvNo;
    CALL GA_spReport_Output(OutputName, 'InvInPay', IsReturn);
END //

-- Sales documents on the debt accounts VatAcctID (GA_fnIn, list CLA; '' or '%': 131*) of the dates and branches picked (ADB), by
-- object, in VND (V), USD (U) or EUR (E): what each put on the debt, what the receipts that name it (DebtID: its own debt document or its number) took off, the bank fee booked in
-- those receipts, and what is left.
CREATE PROCEDURE GA_rptInvOutPay(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN VatAcctID VARCHAR(50), IN iData TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE vAcct VARCHAR(50) DEFAULT IF(IFNULL(VatAcctID, '') IN ('', '%'), '131', VatAcctID);
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT s.MRowID, s.TransID, s.DocumentID, s.DocumentDate, s.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, s.OrglID, s.InvNo,
           s.QtyUMSI, s.BaseAmtSI, IF(s.Cur = 'V', s.OrglSI, 0) AS OrglAmtSIV, IF(s.Cur = 'U', s.OrglSI, 0) AS OrglAmtSIU,
           IF(s.Cur = 'E', s.OrglSI, 0) AS OrglAmtSIE, IF(s.Cur = 'V', s.PayCB, 0) AS PayAmtCBV, IF(s.Cur = 'U', s.PayCB, 0) AS PayAmtCBU,
           IF(s.Cur = 'E', s.PayCB, 0) AS PayAmtCBE, IF(s.Cur = 'V', s.FeeCB, 0) AS PayFeeCBV, IF(s.Cur = 'U', s.FeeCB, 0) AS PayFeeCBU,
           IF(s.Cur = 'E', s.FeeCB, 0) AS PayFeeCBE, IF(s.Cur = 'V', s.OrglSI - s.PayCB - s.FeeCB, 0) AS DebtBalV,
           IF(s.Cur = 'U', s.OrglSI - s.PayCB - s.FeeCB, 0) AS DebtBalU, IF(s.Cur = 'E', s.OrglSI - s.PayCB - s.FeeCB, 0) AS DebtBalE
      FROM (SELECT e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, e.ObjectID, e.OrglID, IFNULL(v.InvNo, '') AS InvNo,
                   CASE WHEN e.OrglID = 'USD' THEN 'U' WHEN e.OrglID = 'EUR' THEN 'E' ELSE 'V' END AS Cur,
                   (SELECT IFNULL(SUM(i.QtyUM), 0) FROM SM_tblDeliveryItem i WHERE i.MRowID = e.MRowID) AS QtyUMSI,
                   SUM(d.Debit - d.Credit) AS BaseAmtSI, SUM(IF(d.Debit > 0, 1, -1) * IF(d.OrglAmt <> 0, d.OrglAmt, d.Debit - d.Credit)) AS OrglSI,
                   IFNULL((SELECT SUM(IF(q.OrglAmt <> 0, q.OrglAmt, q.Credit)) FROM GA_tblEntryDetail q
                            WHERE q.SessionID = '' AND q.Credit > 0 AND GA_fnIn(SessionID, 'CLA', q.AccountID, vAcct) AND q.DebtID IN (e.MRowID, e.DocumentID) AND q.MRowID <> e.MRowID), 0) AS PayCB,
                   IFNULL((SELECT SUM(IF(f.OrglAmt <> 0, f.OrglAmt, f.Debit)) FROM GA_tblEntryDetail f
                            WHERE f.SessionID = '' AND f.Debit > 0 AND f.AccountID NOT LIKE '11%' AND NOT GA_fnIn(SessionID, 'CLA', f.AccountID, vAcct)
                              AND f.MRowID IN (SELECT q.MRowID FROM GA_tblEntryDetail q WHERE q.SessionID = '' AND q.Credit > 0
                                                  AND GA_fnIn(SessionID, 'CLA', q.AccountID, vAcct) AND q.DebtID IN (e.MRowID, e.DocumentID) AND q.MRowID <> e.MRowID)), 0) AS FeeCB
              FROM GA_tblEntry e JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = '' AND GA_fnIn(SessionID, 'CLA', d.AccountID, vAcct) AND d.Debit > 0
              LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = ''
             WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData) AND GA_fnIn(SessionID, 'ADB', e.BranchID, '')
             GROUP BY e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, e.ObjectID, e.OrglID, v.InvNo) s
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = s.ObjectID
     ORDER BY s.ObjectID, s.DocumentDate, s.DocumentID;
    CALL GA_spReport_Output(OutputName, 'InvOutPay', IsReturn);
END //

DELIMITER ;

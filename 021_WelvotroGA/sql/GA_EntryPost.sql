-- The journal lines of the module vouchers (GA_spEntry_Post): each part's vouchers give their debit/credit pairs from their own
-- header, lines and accounts into GA_ttPair (the vouchers being posted are GA_ttVch, IsMod those whose part's table holds them).
-- A pair debits DrAcct and credits CrAcct with Amt (a negative amount goes the other way: returns are the same pairs at -1); the
-- line of the debt account (DebtSide 1 the debit, -1 the credit) carries the debt document, the line of the VAT account (VatSide)
-- the VAT code, the amount before VAT and, with IsInv, the invoice of the voucher. Lines of a pair with the same Tag and KeyAcct
-- share an offset (OffsetID); IsBase: an amount in the base currency (cost, stock). Vouchers "invoiced later" (IsNoneVat) put
-- their VAT on the part's suspense account (the setup's NoneVatAcctID, where one is set) until their invoice (SV, PV, OV) moves it
-- to its VAT account; an invoice also books what its prices differ from its documents'.

DELIMITER //

-- Sales notes SI and returns ST: the amount to the line's sale account against the debt (the discount apart, on DisAcctID, with the
-- setup's IsDisPost), the VAT to VatAcctID (to the VAT cost account CostAcctID when it is not charged, IsVatCost), and the cost
-- (the line's stock line's, which the costing run prices, or the line's own) from the stock account to OffAcctID. Invoices SV.
CREATE PROCEDURE GA_spEntryPost_SM()
BEGIN
    DECLARE vDisPost BOOLEAN DEFAULT IFNULL((SELECT MAX(t.IsDisPost) FROM SM_tblSetup t), 0);
    DECLARE vNone VARCHAR(50) DEFAULT IFNULL((SELECT MAX(t.NoneVatAcctID) FROM SM_tblSetup t), '');
    INSERT INTO GA_ttPair (MRowID, Tag, KeyAcct, DrAcct, CrAcct, Amt, Orgl, IsBase, DebtSide, DebtObjID, DebtID, ProjID, JobID, CostID,
           VatSide, VatID, BefVat, IsInv)
    SELECT x.MRowID, x.Tag, IF(x.Tag = '4', CONCAT(x.DrAcct, '|', x.CrAcct), IF(x.Tag = '3', x.CrAcct, s.DebtAcctID)), x.DrAcct, x.CrAcct,
           x.Amt, x.Orgl, x.Tag = '4', CASE x.Tag WHEN '1' THEN 1 WHEN '2' THEN -1 WHEN '3' THEN IF(s.IsVatCost, 0, 1) ELSE 0 END,
           IF(s.DebtObjID <> '', s.DebtObjID, e.ObjectID), IF(s.DebtID <> '', s.DebtID, e.MRowID), IF(x.ProjID <> '', x.ProjID, s.ProjID),
           s.JobID, s.CostID, IF(x.Tag = '3', -1, 0), x.VatID, x.BefVat, NOT s.IsNoneVat
      FROM (SELECT d.MRowID, k.Tag,
                   CASE k.Tag WHEN '1' THEN h.DebtAcctID WHEN '2' THEN d.DisAcctID WHEN '3' THEN IF(h.IsVatCost, h.CostAcctID, h.DebtAcctID)
                        ELSE d.OffAcctID END AS DrAcct,
                   CASE k.Tag WHEN '1' THEN d.SaleAcctID WHEN '2' THEN h.DebtAcctID WHEN '3' THEN IF(h.IsNoneVat AND vNone <> '', vNone, h.VatAcctID)
                        ELSE d.IvmAcctID END AS CrAcct,
                   v.g * CASE k.Tag WHEN '1' THEN IF(vDisPost, d.BaseAmt, d.BaseAmtBefVat) WHEN '2' THEN IF(vDisPost, d.BaseAmtDis, 0)
                        WHEN '3' THEN d.BaseAmtVat
                        ELSE IFNULL((SELECT SUM(i.CostAmt) FROM IM_tblEntryItem i WHERE i.RowID = d.RowID AND i.MRowID = d.MRowID), d.CostAmt) END AS Amt,
                   v.g * CASE k.Tag WHEN '1' THEN IF(vDisPost, d.OrglAmt, d.OrglAmtBefVat) WHEN '2' THEN IF(vDisPost, d.OrglAmtDis, 0)
                        WHEN '3' THEN d.OrglAmtVat ELSE 0 END AS Orgl,
                   d.ProjID, d.VatID, v.g * d.BaseAmtBefVat AS BefVat
              FROM (SELECT t.MRowID, IF(t.TransID = 'ST', -1, 1) AS g FROM GA_ttVch t WHERE t.IsMod AND t.TransID IN ('SI', 'ST')) v
              JOIN SM_tblDelivery h ON h.MRowID = v.MRowID
              JOIN SM_tblDeliveryItem d ON d.MRowID = v.MRowID
              JOIN (SELECT '1' AS Tag UNION ALL SELECT '2' UNION ALL SELECT '3' UNION ALL SELECT '4') k) x
      JOIN GA_tblEntry e ON e.MRowID = x.MRowID JOIN SM_tblDelivery s ON s.MRowID = x.MRowID;
    -- SV: each line invoices a note's (or return's) line; what its price differs from the note's goes to its sale account, the
    -- note's VAT from the account the note put it on to the invoice's VAT account, and what its VAT differs against the debt.
    INSERT INTO GA_ttPair (MRowID, Tag, KeyAcct, DrAcct, CrAcct, Amt, Orgl, IsBase, DebtSide, DebtObjID, DebtID, ProjID, JobID, CostID,
           VatSide, VatID, BefVat, IsInv)
    SELECT e.MRowID, IF(k.Tag = '1', '1', '3'), IF(k.Tag = '1', h.DebtAcctID, h.VatAcctID),
           IF(k.Tag = '5', IF(n.IsNoneVat AND vNone <> '', vNone, n.VatAcctID), h.DebtAcctID), IF(k.Tag = '1', i.SaleAcctID, h.VatAcctID),
           g.g * CASE k.Tag WHEN '1' THEN i.BaseAmtBefVat - d.BaseAmtBefVat WHEN '5' THEN d.BaseAmtVat ELSE i.BaseAmtVat - d.BaseAmtVat END,
           g.g * CASE k.Tag WHEN '1' THEN i.OrglAmtBefVat - d.OrglAmtBefVat WHEN '5' THEN d.OrglAmtVat ELSE i.OrglAmtVat - d.OrglAmtVat END,
           FALSE, IF(k.Tag = '5', 0, 1), IF(h.DebtObjID <> '', h.DebtObjID, e.ObjectID), e.MRowID, IF(i.ProjID <> '', i.ProjID, h.ProjID),
           h.JobID, h.CostID, IF(k.Tag = '1', 0, -1), i.VatID, IF(k.Tag = '5', g.g * i.BaseAmtBefVat, 0), TRUE
      FROM GA_ttVch t
      JOIN GA_tblEntry e ON e.MRowID = t.MRowID JOIN SM_tblDelivery h ON h.MRowID = t.MRowID
      JOIN SM_tblInvoiceItem i ON i.MRowID = t.MRowID
      JOIN SM_tblDeliveryItem d ON d.RowID = i.RowID JOIN SM_tblDelivery n ON n.MRowID = d.MRowID
      JOIN (SELECT x.MRowID, IF(x.TransID = 'ST', -1, 1) AS g FROM GA_tblEntry x) g ON g.MRowID = d.MRowID
      JOIN (SELECT '1' AS Tag UNION ALL SELECT '3' UNION ALL SELECT '5') k
     WHERE t.IsMod AND t.TransID = 'SV';
END //

-- Receipts PI and returns PT: the goods (before VAT), import and excise taxes on the stock account against the debt (the taxes against
-- their accounts where set), the VAT on VatAcctID against the debt (an import's against VatImpAcctID). Invoices PV.
CREATE PROCEDURE GA_spEntryPost_PM()
BEGIN
    DECLARE vNone VARCHAR(50) DEFAULT IFNULL((SELECT MAX(t.NoneVatAcctID) FROM PM_tblSetup t), '');
    INSERT INTO GA_ttPair (MRowID, Tag, KeyAcct, DrAcct, CrAcct, Amt, Orgl, IsBase, DebtSide, DebtObjID, DebtID, ProjID, JobID, CostID,
           VatSide, VatID, BefVat, IsInv)
    SELECT x.MRowID, x.Tag, IF(x.Tag = '3', x.DrAcct, x.CrAcct), x.DrAcct, x.CrAcct, x.Amt, x.Orgl, FALSE, IF(x.CrAcct = h.DebtAcctID, -1, 0),
           IF(h.DebtObjID <> '', h.DebtObjID, e.ObjectID), e.MRowID, h.ProjID, h.JobID, h.CostID, IF(x.Tag = '3', 1, 0), x.VatID, x.BefVat,
           NOT h.IsNoneVat
      FROM (SELECT r.MRowID, k.Tag, IF(k.Tag = '3', IF(p.IsNoneVat AND vNone <> '', vNone, p.VatAcctID), r.IvmAcctID) AS DrAcct,
                   CASE k.Tag WHEN '1' THEN p.DebtAcctID WHEN '2' THEN IF(p.TaxImpAcctID <> '', p.TaxImpAcctID, p.DebtAcctID)
                        WHEN '4' THEN IF(p.EcsAcctID <> '', p.EcsAcctID, p.DebtAcctID)
                        ELSE IF(p.IsImport AND p.VatImpAcctID <> '', p.VatImpAcctID, p.DebtAcctID) END AS CrAcct,
                   v.g * CASE k.Tag WHEN '1' THEN r.BaseAmtBefVat WHEN '2' THEN r.BaseAmtTax WHEN '4' THEN r.BaseAmtEcs ELSE r.BaseAmtVat END AS Amt,
                   v.g * CASE k.Tag WHEN '1' THEN r.OrglAmtBefVat WHEN '2' THEN r.OrglAmtTax WHEN '4' THEN r.OrglAmtEcs ELSE r.OrglAmtVat END AS Orgl,
                   r.VatID, v.g * (r.BaseAmtBefVat + r.BaseAmtTax + r.BaseAmtEcs) AS BefVat
              FROM (SELECT t.MRowID, IF(t.TransID = 'PT', -1, 1) AS g FROM GA_ttVch t WHERE t.IsMod AND t.TransID IN ('PI', 'PT')) v
              JOIN PM_tblReceive p ON p.MRowID = v.MRowID
              JOIN PM_tblReceiveItem r ON r.MRowID = v.MRowID
              JOIN (SELECT '1' AS Tag UNION ALL SELECT '2' UNION ALL SELECT '3' UNION ALL SELECT '4') k) x
      JOIN GA_tblEntry e ON e.MRowID = x.MRowID JOIN PM_tblReceive h ON h.MRowID = x.MRowID;
    -- PV: each line invoices a receipt's (or return's) line; what its price differs goes to the stock account, the receipt's VAT from
    -- the account the receipt put it on to the invoice's VAT account, and what its VAT differs against the debt.
    INSERT INTO GA_ttPair (MRowID, Tag, KeyAcct, DrAcct, CrAcct, Amt, Orgl, IsBase, DebtSide, DebtObjID, DebtID, ProjID, JobID, CostID,
           VatSide, VatID, BefVat, IsInv)
    SELECT e.MRowID, IF(k.Tag = '1', '1', '3'), IF(k.Tag = '1', h.DebtAcctID, h.VatAcctID), IF(k.Tag = '1', r.IvmAcctID, h.VatAcctID),
           IF(k.Tag = '5', IF(n.IsNoneVat AND vNone <> '', vNone, n.VatAcctID), h.DebtAcctID),
           g.g * CASE k.Tag WHEN '1' THEN i.BaseAmtBefVat - r.BaseAmtBefVat WHEN '5' THEN r.BaseAmtVat ELSE i.BaseAmtVat - r.BaseAmtVat END,
           g.g * CASE k.Tag WHEN '1' THEN i.OrglAmtBefVat - r.OrglAmtBefVat WHEN '5' THEN r.OrglAmtVat ELSE i.OrglAmtVat - r.OrglAmtVat END,
           FALSE, IF(k.Tag = '5', 0, -1), IF(h.DebtObjID <> '', h.DebtObjID, e.ObjectID), e.MRowID, h.ProjID, '', '', IF(k.Tag = '1', 0, 1),
           i.VatID, IF(k.Tag = '5', g.g * i.BaseAmtBefVat, 0), TRUE
      FROM GA_ttVch t
      JOIN GA_tblEntry e ON e.MRowID = t.MRowID JOIN PM_tblInvoice h ON h.MRowID = t.MRowID
      JOIN PM_tblInvoiceItem i ON i.MRowID = t.MRowID
      JOIN PM_tblReceiveItem r ON r.RowID = i.RowID JOIN PM_tblReceive n ON n.MRowID = r.MRowID
      JOIN (SELECT x.MRowID, IF(x.TransID = 'PT', -1, 1) AS g FROM GA_tblEntry x) g ON g.MRowID = r.MRowID
      JOIN (SELECT '1' AS Tag UNION ALL SELECT '3' UNION ALL SELECT '5') k
     WHERE t.IsMod AND t.TransID = 'PV';
END //

-- Stock vouchers II, IE and adjustments IA: a line coming in debits its stock account against its offset account OffAcctID, a line
-- going out the other way, at its cost; the offset line carries the voucher's debt document where it names one.
CREATE PROCEDURE GA_spEntryPost_IM()
BEGIN
    INSERT INTO GA_ttPair (MRowID, Tag, KeyAcct, DrAcct, CrAcct, Amt, Orgl, IsBase, DebtSide, DebtObjID, DebtID, ProjID, JobID, CostID,
           VatSide, VatID, BefVat, IsInv)
    SELECT i.MRowID, '1', CONCAT(IF(i.IsInput, i.IvmAcctID, i.OffAcctID), '|', IF(i.IsInput, i.OffAcctID, i.IvmAcctID)),
           IF(i.IsInput, i.IvmAcctID, i.OffAcctID), IF(i.IsInput, i.OffAcctID, i.IvmAcctID), i.CostAmt, 0, TRUE,
           IF(IFNULL(m.DebtID, '') = '', 0, IF(i.IsInput, -1, 1)), e.ObjectID, IFNULL(m.DebtID, ''), i.ProjID, i.JobID, i.CostID, 0, '', 0, FALSE
      FROM GA_ttVch t
      JOIN GA_tblEntry e ON e.MRowID = t.MRowID JOIN IM_tblEntryItem i ON i.MRowID = t.MRowID
      LEFT JOIN IM_tblEntry m ON m.MRowID = t.MRowID
     WHERE t.IsMod AND t.TransID IN ('II', 'IE', 'IA');
END //

-- Outsourced products received OF and returned OT, and production's MF: the products from the work in progress (OffAcctID) to
-- their stock account at their stock line's cost (which the costing run prices), the materials used from stock to their OffAcctID,
-- at cost (an MF's only those on no order, which leave their store); the outsourcer's fee to ExpAcctID and its VAT against the debt,
-- unless the fee is not booked (IsNoneCost). Invoices OV.
CREATE PROCEDURE GA_spEntryPost_OM()
BEGIN
    DECLARE vNone VARCHAR(50) DEFAULT IFNULL((SELECT MAX(t.NoneVatAcctID) FROM OM_tblSetup t), '');
    INSERT INTO GA_ttPair (MRowID, Tag, KeyAcct, DrAcct, CrAcct, Amt, Orgl, IsBase, DebtSide, DebtObjID, DebtID, ProjID, JobID, CostID,
           VatSide, VatID, BefVat, IsInv)
    SELECT e.MRowID, k.Tag, CASE k.Tag WHEN '1' THEN CONCAT(f.IvmAcctID, '|', f.OffAcctID) WHEN '2' THEN p.DebtAcctID
                                 ELSE IF(p.IsNoneVat AND vNone <> '', vNone, p.VatAcctID) END,
           CASE k.Tag WHEN '1' THEN f.IvmAcctID WHEN '2' THEN p.ExpAcctID ELSE IF(p.IsNoneVat AND vNone <> '', vNone, p.VatAcctID) END,
           IF(k.Tag = '1', f.OffAcctID, p.DebtAcctID),
           t.g * CASE k.Tag WHEN '1' THEN IFNULL((SELECT SUM(i.CostAmt) FROM IM_tblEntryItem i WHERE i.RowID = f.RowID AND i.MRowID = f.MRowID),
                                                  f.CostAmt) WHEN '2' THEN IF(p.IsNoneCost, 0, f.AmtBefVat) ELSE IF(p.IsNoneCost, 0, f.AmtOfVat) END,
           t.g * CASE k.Tag WHEN '1' THEN 0 WHEN '2' THEN IF(p.IsNoneCost, 0, f.AmtBefVat) ELSE IF(p.IsNoneCost, 0, f.AmtOfVat) END,
           k.Tag = '1', IF(k.Tag = '1', 0, -1), e.ObjectID, e.MRowID, IF(f.ProjID <> '', f.ProjID, e.ProjID),
           IF(k.Tag = '1' AND f.JobID <> '', f.JobID, p.JobID), IF(k.Tag = '1' AND f.CostID <> '', f.CostID, p.CostID), IF(k.Tag = '3', 1, 0),
           f.VatID, t.g * f.AmtBefVat, NOT p.IsNoneVat
      FROM (SELECT x.MRowID, IF(x.TransID = 'OT', -1, 1) AS g FROM GA_ttVch x WHERE x.IsMod AND x.TransID IN ('OF', 'OT', 'MF')) t
      JOIN GA_tblEntry e ON e.MRowID = t.MRowID JOIN MM_tblProduct p ON p.MRowID = t.MRowID
      JOIN MM_tblProductF f ON f.MRowID = t.MRowID
      JOIN (SELECT '1' AS Tag UNION ALL SELECT '2' UNION ALL SELECT '3') k ON k.Tag = '1' OR e.TransID <> 'MF'
    UNION ALL
    SELECT e.MRowID, '4', CONCAT(m.OffAcctID, '|', m.IvmAcctID), m.OffAcctID, m.IvmAcctID,
           t.g * IFNULL((SELECT SUM(i.CostAmt) FROM IM_tblEntryItem i WHERE i.RowID = m.RowID AND i.MRowID = m.MRowID), m.CostAmt), 0, TRUE, 0, '', '',
           IF(m.ProjID <> '', m.ProjID, e.ProjID), m.JobID, m.CostID, 0, '', 0, FALSE
      FROM (SELECT x.MRowID, IF(x.TransID = 'OT', -1, 1) AS g FROM GA_ttVch x WHERE x.IsMod AND x.TransID IN ('OF', 'OT', 'MF')) t
      JOIN GA_tblEntry e ON e.MRowID = t.MRowID JOIN MM_tblProductM m ON m.MRowID = t.MRowID
     WHERE e.TransID <> 'MF' OR m.MOMRowID = '';
    -- OV: each line invoices a receipt's (or return's) product line; what its fee differs from what the receipt booked goes to the
    -- receipt's fee account, the receipt's VAT from the account it put it on to the invoice's VAT account, the rest against the debt.
    INSERT INTO GA_ttPair (MRowID, Tag, KeyAcct, DrAcct, CrAcct, Amt, Orgl, IsBase, DebtSide, DebtObjID, DebtID, ProjID, JobID, CostID,
           VatSide, VatID, BefVat, IsInv)
    SELECT e.MRowID, IF(k.Tag = '1', '1', '3'), IF(k.Tag = '1', h.DebtAcctID, h.VatAcctID), IF(k.Tag = '1', p.ExpAcctID, h.VatAcctID),
           IF(k.Tag = '5', IF(p.IsNoneVat AND vNone <> '', vNone, p.VatAcctID), h.DebtAcctID),
           g.g * CASE k.Tag WHEN '1' THEN i.AmtBefVat - IF(p.IsNoneCost, 0, f.AmtBefVat) WHEN '5' THEN IF(p.IsNoneCost, 0, f.AmtOfVat)
                 ELSE i.AmtOfVat - IF(p.IsNoneCost, 0, f.AmtOfVat) END,
           g.g * CASE k.Tag WHEN '1' THEN i.AmtBefVat - IF(p.IsNoneCost, 0, f.AmtBefVat) WHEN '5' THEN IF(p.IsNoneCost, 0, f.AmtOfVat)
                 ELSE i.AmtOfVat - IF(p.IsNoneCost, 0, f.AmtOfVat) END,
           FALSE, IF(k.Tag = '5', 0, -1), e.ObjectID, e.MRowID, e.ProjID, p.JobID, p.CostID, IF(k.Tag = '1', 0, 1), i.VatID,
           IF(k.Tag = '5', g.g * i.AmtBefVat, 0), TRUE
      FROM GA_ttVch t
      JOIN GA_tblEntry e ON e.MRowID = t.MRowID JOIN OM_tblInvoice h ON h.MRowID = t.MRowID
      JOIN OM_tblInvoiceItem i ON i.MRowID = t.MRowID
      JOIN MM_tblProductF f ON f.RowID = i.RowID JOIN MM_tblProduct p ON p.MRowID = f.MRowID
      JOIN (SELECT x.MRowID, IF(x.TransID = 'OT', -1, 1) AS g FROM GA_tblEntry x) g ON g.MRowID = f.MRowID
      JOIN (SELECT '1' AS Tag UNION ALL SELECT '3' UNION ALL SELECT '5') k
     WHERE t.IsMod AND t.TransID = 'OV';
END //

-- The posted vouchers' own debt documents (DebtID the voucher's MRowID, which their debt lines carry when they name no other): made
-- or brought up to date from the voucher (number, date, due date, debt account and object, invoice); one no line carries any more goes.
CREATE PROCEDURE GA_spEntryPost_Debt()
BEGIN
    INSERT INTO DM_tblDebtList (DebtID, RefID, RefDate, DebtDate, DueDate, DebtAcctID, DealObjID, DebtObjID, StaffID, OrglID, OrglRate, TransID,
           BranchID, ProjID, InvForm, InvSeri, InvNo, InvDate, InvRemark, iData, CreatorID)
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.DocumentDate,
           COALESCE((SELECT s.DebtDate FROM SM_tblDelivery s WHERE s.MRowID = e.MRowID), (SELECT r.DebtDate FROM PM_tblReceive r WHERE r.MRowID = e.MRowID),
                    (SELECT p.DebtDate FROM PM_tblInvoice p WHERE p.MRowID = e.MRowID), (SELECT f.DebtDate FROM MM_tblProduct f WHERE f.MRowID = e.MRowID),
                    (SELECT o.DebtDate FROM OM_tblInvoice o WHERE o.MRowID = e.MRowID), (SELECT a.DebtDate FROM FA_tblEntry a WHERE a.MRowID = e.MRowID), e.DocumentDate),
           t.AccountID, e.ObjectID, t.DebtObjID,
           COALESCE((SELECT s.StaffID FROM SM_tblDelivery s WHERE s.MRowID = e.MRowID), (SELECT r.StaffID FROM PM_tblReceive r WHERE r.MRowID = e.MRowID),
                    (SELECT p.StaffID FROM PM_tblInvoice p WHERE p.MRowID = e.MRowID), (SELECT o.StaffID FROM OM_tblInvoice o WHERE o.MRowID = e.MRowID),
                    (SELECT a.StaffID FROM FA_tblEntry a WHERE a.MRowID = e.MRowID), ''),
           e.OrglID, e.OrglRate, e.TransID, e.BranchID, e.ProjID, IFNULL(v.InvForm, ''), IFNULL(v.InvSeri, ''), IFNULL(v.InvNo, ''), v.InvDate,
           e.Memo1, e.iData, e.CreatorID
      FROM (SELECT d.MRowID, MIN(d.AccountID) AS AccountID, MIN(d.DebtObjID) AS DebtObjID
              FROM GA_tblEntryDetail d JOIN GA_ttVch x ON x.MRowID = d.MRowID AND x.IsMod
             WHERE d.SessionID = '' AND d.DebtID = d.MRowID GROUP BY d.MRowID) t
      JOIN GA_tblEntry e ON e.MRowID = t.MRowID
      LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = ''
    ON DUPLICATE KEY UPDATE RefID = VALUES(RefID), RefDate = VALUES(RefDate), DebtDate = VALUES(DebtDate), DueDate = VALUES(DueDate),
           DebtAcctID = VALUES(DebtAcctID), DealObjID = VALUES(DealObjID), DebtObjID = VALUES(DebtObjID), StaffID = VALUES(StaffID),
           OrglID = VALUES(OrglID), OrglRate = VALUES(OrglRate), TransID = VALUES(TransID), BranchID = VALUES(BranchID),
           ProjID = VALUES(ProjID), InvForm = VALUES(InvForm), InvSeri = VALUES(InvSeri), InvNo = VALUES(InvNo), InvDate = VALUES(InvDate),
           InvRemark = VALUES(InvRemark), iData = VALUES(iData);
    DELETE l FROM DM_tblDebtList l JOIN GA_ttVch x ON x.MRowID = l.DebtID AND x.IsMod
     WHERE NOT EXISTS (SELECT 1 FROM GA_tblEntryDetail d WHERE d.DebtID = l.DebtID AND d.SessionID = '');
END //

DELIMITER ;

-- BM's plan reports: the plans whose period lies within PeriodID1..PeriodID2, of the branches picked in AP_Branch (CZ_tblPrintListed 'ADB'
-- under SessionID; none picked is every branch); IsBranch keeps the branches apart, else their figures are summed.

DELIMITER //

-- Writes the session table BM_tmpOut as z<OutputName>_<Name>; returns its rows when IsReturn.
CREATE PROCEDURE BM_spOutput(IN OutputName VARCHAR(100), IN Name VARCHAR(64), IN IsReturn BOOLEAN)
BEGIN
    SET @BM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_', Name), '`', '``'), '`');
    SET @BM_sql = CONCAT('DROP TABLE IF EXISTS ', @BM_tbl);
    PREPARE BM_stmt FROM @BM_sql; EXECUTE BM_stmt; DEALLOCATE PREPARE BM_stmt;
    SET @BM_sql = CONCAT('CREATE TABLE ', @BM_tbl, ' AS SELECT o.* FROM BM_tmpOut o');
    PREPARE BM_stmt FROM @BM_sql; EXECUTE BM_stmt; DEALLOCATE PREPARE BM_stmt;
    IF IsReturn THEN SELECT o.* FROM BM_tmpOut o; END IF;
    DROP TEMPORARY TABLE IF EXISTS BM_tmpOut;
END //

-- Whether a plan of BranchID in PeriodID falls in the report's periods and picked branches.
CREATE FUNCTION BM_fnInReport(SessionID VARCHAR(50), PeriodID1 VARCHAR(10), PeriodID2 VARCHAR(10), BranchID VARCHAR(10), PeriodID VARCHAR(10))
RETURNS BOOLEAN READS SQL DATA
BEGIN
    RETURN EXISTS (SELECT 1 FROM AD_tblPeriodList p
                     JOIN AD_tblPeriodList p1 ON p1.PeriodID = IFNULL(PeriodID1, '')
                     JOIN AD_tblPeriodList p2 ON p2.PeriodID = IF(IFNULL(PeriodID2, '') = '', PeriodID1, PeriodID2)
                    WHERE p.PeriodID = PeriodID AND p.Date1 >= p1.Date1 AND p.Date2 <= p2.Date2)
       AND CZ_fnBranch(SessionID, 'ADB', BranchID);
END //

-- Whether Value fits a report's pick box (AP_PrintListed.Text): a pattern with % (empty or % is every code), or <Listed>, the
-- codes picked into CZ_tblPrintListed under SessionID and ListID.
CREATE FUNCTION BM_fnInList(SessionID VARCHAR(50), ListID VARCHAR(20), Pattern VARCHAR(100), Value VARCHAR(100))
RETURNS BOOLEAN READS SQL DATA
BEGIN
    IF IFNULL(Pattern, '') IN ('', '%') THEN RETURN TRUE; END IF;
    IF Pattern <> '<Listed>' THEN RETURN IFNULL(Value, '') LIKE Pattern; END IF;
    RETURN EXISTS (SELECT 1 FROM CZ_tblPrintListed l WHERE l.SessionID = IFNULL(SessionID, '') AND l.ListID = ListID
                      AND IFNULL(Value, '') LIKE REPLACE(l.PrintID, '*', '%'));
END //

-- The sales plans of the apply-to code by period and line: with a unit (UMID) the quantity planned in that unit, else the amount.
CREATE PROCEDURE BM_rptSalesBudget(IN SessionID VARCHAR(50), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN ApplyID VARCHAR(10),
    IN UMID VARCHAR(20), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE vUM VARCHAR(20) DEFAULT IFNULL(UMID, '');
    DROP TEMPORARY TABLE IF EXISTS BM_tmpOut;
    CREATE TEMPORARY TABLE BM_tmpOut AS
    SELECT s.PeriodID, IF(IsBranch, s.BranchID, '') AS BranchID, s.ApplyID, d.DetailID,
           MAX(CASE WHEN s.ApplyID IN ('IT', 'ID', 'IG') THEN COALESCE(i.ItemName1, g.ItemGrpName1, '') ELSE COALESCE(o.ObjectName1, og.ObjGrpName1, '') END) AS DetailName,
           vUM AS UMID,
           SUM(CASE WHEN vUM = '' THEN d.BudgetAmt WHEN d.UMID1 = vUM THEN d.BudgetQty1 WHEN d.UMID2 = vUM THEN d.BudgetQty2 ELSE 0 END) AS BudgetValue
      FROM BM_tblSales s
      JOIN BM_tblSalesDetail d ON d.MRowID = s.MRowID AND d.SessionID = ''
      LEFT JOIN CL_tblItemList i ON s.ApplyID IN ('IT', 'ID') AND i.ItemID = d.DetailID
      LEFT JOIN CL_tblItemGrp g ON s.ApplyID = 'IG' AND g.ItemGrpID = d.DetailID
      LEFT JOIN CL_tblObjectList o ON s.ApplyID IN ('OS', 'OJ') AND o.ObjectID = d.DetailID
      LEFT JOIN CL_tblObjectGrp og ON s.ApplyID = 'OG' AND og.ObjGrpID = d.DetailID
     WHERE s.ApplyID = IFNULL(ApplyID, '') AND BM_fnInReport(SessionID, PeriodID1, PeriodID2, s.BranchID, s.PeriodID)
       AND (vUM = '' OR vUM IN (d.UMID1, d.UMID2))
     GROUP BY s.PeriodID, IF(IsBranch, s.BranchID, ''), s.ApplyID, d.DetailID
     ORDER BY s.PeriodID, BranchID, d.DetailID;
    CALL BM_spOutput(OutputName, 'BM_tmpSalesBudget2', IsReturn);
END //

-- The cash plans by period and receipt/payment type.
CREATE PROCEDURE BM_rptCashBudget(IN SessionID VARCHAR(50), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS BM_tmpOut;
    CREATE TEMPORARY TABLE BM_tmpOut AS
    SELECT c.PeriodID, IF(IsBranch, c.BranchID, '') AS BranchID, d.PRTypeID, MAX(IFNULL(t.PRTypeName1, '')) AS PRTypeName1,
           MAX(IFNULL(t.iPRType, 0)) AS iPRType, SUM(d.BudgetAmt) AS BudgetAmt
      FROM BM_tblCash c
      JOIN BM_tblCashDetail d ON d.MRowID = c.MRowID AND d.SessionID = ''
      LEFT JOIN CL_tblPRTypeList t ON t.PRTypeID = d.PRTypeID
     WHERE BM_fnInReport(SessionID, PeriodID1, PeriodID2, c.BranchID, c.PeriodID)
     GROUP BY c.PeriodID, IF(IsBranch, c.BranchID, ''), d.PRTypeID
     ORDER BY c.PeriodID, BranchID, d.PRTypeID;
    CALL BM_spOutput(OutputName, 'CB_tmpCashBudget2', IsReturn);
END //

-- The cost plans by period and account, project, job and cost item; the projects and jobs picked keep only their lines.
CREATE PROCEDURE BM_rptCostBudget(IN SessionID VARCHAR(50), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN ProjID VARCHAR(50),
    IN JobID VARCHAR(50), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS BM_tmpOut;
    CREATE TEMPORARY TABLE BM_tmpOut AS
    SELECT c.PeriodID, IF(IsBranch, c.BranchID, '') AS BranchID, d.AcctID, MAX(IFNULL(a.AccountName1, '')) AS AcctName,
           d.ProjID, d.JobID, d.CostID, SUM(d.BudgetAmt) AS BudgetAmt
      FROM BM_tblCost c
      JOIN BM_tblCostDetail d ON d.MRowID = c.MRowID AND d.SessionID = ''
      LEFT JOIN CL_tblAccountList a ON a.AccountID = d.AcctID
     WHERE BM_fnInReport(SessionID, PeriodID1, PeriodID2, c.BranchID, c.PeriodID)
       AND BM_fnInList(SessionID, 'CLR', ProjID, d.ProjID) AND BM_fnInList(SessionID, 'CLJ', JobID, d.JobID)
     GROUP BY c.PeriodID, IF(IsBranch, c.BranchID, ''), d.AcctID, d.ProjID, d.JobID, d.CostID
     ORDER BY c.PeriodID, BranchID, d.AcctID;
    CALL BM_spOutput(OutputName, 'CB_tmpCostBudget2', IsReturn);
END //

DELIMITER ;

-- Plans against what was done: the plan's figure beside the documents of the same period, branch and line.
DELIMITER //

-- The period whose dates hold the day D.
CREATE FUNCTION BM_fnPeriodOf(D DATETIME) RETURNS VARCHAR(10) READS SQL DATA
BEGIN
    RETURN (SELECT p.PeriodID FROM AD_tblPeriodList p WHERE DATE(D) BETWEEN p.Date1 AND p.Date2 ORDER BY p.Date2 - p.Date1, p.PeriodID LIMIT 1);
END //

-- The sales plan against the sales orders (implemented: by order date, or iDate 2 by the line's delivery date) and the sales
-- invoices (actual), by the plan's line: item (IT, ID), item group (IG), customer (OJ), salesman (OS) or customer group (OG);
-- with a unit (UMID) the quantity in that unit, else the amount before VAT. The differences are what the plan still lacks.
CREATE PROCEDURE BM_rptSalesActual(IN SessionID VARCHAR(50), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN ApplyID VARCHAR(10),
    IN UMID VARCHAR(20), IN iDate TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE vUM VARCHAR(20) DEFAULT IFNULL(UMID, '');
    DECLARE vApply VARCHAR(10) DEFAULT IFNULL(ApplyID, '');
    DROP TEMPORARY TABLE IF EXISTS BM_tmpDone;
    CREATE TEMPORARY TABLE BM_tmpDone AS
    SELECT x.PeriodID, x.BranchID,
           CASE WHEN vApply IN ('IT', 'ID') THEN x.ItemID WHEN vApply = 'IG' THEN IFNULL(i.ItemGrpID, '') WHEN vApply = 'OS' THEN x.StaffID
                WHEN vApply = 'OG' THEN IFNULL(o.ObjGrpID, '') ELSE x.ObjectID END AS DetailID,
           x.Kind,
           CASE WHEN vUM = '' THEN x.Amt WHEN x.UMID = vUM THEN x.Qty WHEN i.UMID1 = vUM THEN x.Qty1 WHEN i.UMID2 = vUM THEN x.Qty2
                WHEN i.UMID3 = vUM THEN x.Qty3 WHEN i.UMID = vUM THEN x.Qty1 ELSE 0 END AS Value
      FROM (SELECT BM_fnPeriodOf(IF(IFNULL(iDate, 1) = 2, oi.DevDate, so.OrderDate)) AS PeriodID, so.BranchID, oi.ItemID, so.StaffID, so.ObjectID,
                   1 AS Kind, oi.BaseAmtBefVat AS Amt, oi.UMID, oi.QtyUM AS Qty, oi.QtyUM1 AS Qty1, oi.QtyUM2 AS Qty2, oi.QtyUM3 AS Qty3
              FROM SM_tblOrder so JOIN SM_tblOrderItem oi ON oi.MRowID = so.MRowID
            UNION ALL
            SELECT BM_fnPeriodOf(g.DocumentDate), g.BranchID, ei.ItemID, IFNULL(dl.StaffID, ''), g.ObjectID,
                   2, ii.BaseAmtBefVat, '', 0, ei.QtyUM1, ei.QtyUM2, ei.QtyUM3
              FROM GA_tblEntry g JOIN SM_tblInvoiceItem ii ON ii.MRowID = g.MRowID AND ii.SessionID = ''
              JOIN IM_tblEntryItem ei ON ei.RowID = ii.RowID LEFT JOIN SM_tblDelivery dl ON dl.MRowID = g.MRowID) x
      LEFT JOIN CL_tblItemList i ON i.ItemID = x.ItemID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = x.ObjectID
     WHERE BM_fnInReport(SessionID, PeriodID1, PeriodID2, x.BranchID, x.PeriodID);

    DROP TEMPORARY TABLE IF EXISTS BM_tmpOut;
    CREATE TEMPORARY TABLE BM_tmpOut AS
    SELECT y.PeriodID, y.BranchID, vApply AS ApplyID, y.DetailID,
           MAX(CASE WHEN vApply IN ('IT', 'ID', 'IG') THEN COALESCE(i.ItemName1, g.ItemGrpName1, '') ELSE COALESCE(o.ObjectName1, og.ObjGrpName1, '') END) AS DetailName,
           vUM AS UMID, SUM(y.BudgetValue) AS BudgetValue, SUM(y.ImplmValue) AS ImplmValue, SUM(y.ActualValue) AS ActualValue,
           SUM(y.BudgetValue) - SUM(y.ImplmValue) AS ImplmRm, SUM(y.BudgetValue) - SUM(y.ActualValue) AS ActualRm
      FROM (SELECT s.PeriodID, IF(IsBranch, s.BranchID, '') AS BranchID, d.DetailID,
                   CASE WHEN vUM = '' THEN d.BudgetAmt WHEN d.UMID1 = vUM THEN d.BudgetQty1 WHEN d.UMID2 = vUM THEN d.BudgetQty2 ELSE 0 END AS BudgetValue,
                   0.0 AS ImplmValue, 0.0 AS ActualValue
              FROM BM_tblSales s JOIN BM_tblSalesDetail d ON d.MRowID = s.MRowID AND d.SessionID = ''
             WHERE s.ApplyID = vApply AND BM_fnInReport(SessionID, PeriodID1, PeriodID2, s.BranchID, s.PeriodID)
               AND (vUM = '' OR vUM IN (d.UMID1, d.UMID2))
            UNION ALL
            SELECT t.PeriodID, IF(IsBranch, t.BranchID, ''), t.DetailID, 0, IF(t.Kind = 1, t.Value, 0), IF(t.Kind = 2, t.Value, 0)
              FROM BM_tmpDone t WHERE t.DetailID <> '') y
      LEFT JOIN CL_tblItemList i ON vApply IN ('IT', 'ID') AND i.ItemID = y.DetailID
      LEFT JOIN CL_tblItemGrp g ON vApply = 'IG' AND g.ItemGrpID = y.DetailID
      LEFT JOIN CL_tblObjectList o ON vApply IN ('OS', 'OJ') AND o.ObjectID = y.DetailID
      LEFT JOIN CL_tblObjectGrp og ON vApply = 'OG' AND og.ObjGrpID = y.DetailID
     GROUP BY y.PeriodID, y.BranchID, y.DetailID
     ORDER BY y.PeriodID, y.BranchID, y.DetailID;
    DROP TEMPORARY TABLE IF EXISTS BM_tmpDone;
    CALL BM_spOutput(OutputName, 'BM_tmpSalesActual2', IsReturn);
END //

-- The cash plans against the receipts and payments entered (GA_tblEntry of a receipt/payment type; the voucher's amount, else
-- the entry's debits; a payment type's less than nought, as its plan), by period and type.
CREATE PROCEDURE BM_rptCashActual(IN SessionID VARCHAR(50), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS BM_tmpOut;
    CREATE TEMPORARY TABLE BM_tmpOut AS
    SELECT y.PeriodID, y.BranchID, y.PRTypeID, MAX(IFNULL(t.PRTypeName1, '')) AS PRTypeName1, MAX(IFNULL(t.iPRType, 0)) AS iPRType,
           SUM(y.BudgetAmt) AS BudgetAmt, SUM(y.ActualAmt) AS ActualAmt, SUM(y.BudgetAmt) - SUM(y.ActualAmt) AS RemainAmt
      FROM (SELECT c.PeriodID, IF(IsBranch, c.BranchID, '') AS BranchID, d.PRTypeID, d.BudgetAmt, 0.0 AS ActualAmt
              FROM BM_tblCash c JOIN BM_tblCashDetail d ON d.MRowID = c.MRowID AND d.SessionID = ''
             WHERE BM_fnInReport(SessionID, PeriodID1, PeriodID2, c.BranchID, c.PeriodID)
            UNION ALL
            SELECT e.PeriodID, IF(IsBranch, e.BranchID, ''), e.PRTypeID, 0, IF(e.iPRType = 2, -1, 1) *
                   IFNULL((SELECT v.BaseAmt FROM CB_tblVoucher v WHERE v.MRowID = e.MRowID),
                          (SELECT IFNULL(SUM(ed.Debit), 0) FROM GA_tblEntryDetail ed WHERE ed.MRowID = e.MRowID AND ed.SessionID = ''))
              FROM (SELECT g.MRowID, g.BranchID, g.PRTypeID, IFNULL(pt.iPRType, 0) AS iPRType, BM_fnPeriodOf(g.DocumentDate) AS PeriodID
                      FROM GA_tblEntry g LEFT JOIN CL_tblPRTypeList pt ON pt.PRTypeID = g.PRTypeID WHERE g.PRTypeID <> '') e
             WHERE BM_fnInReport(SessionID, PeriodID1, PeriodID2, e.BranchID, e.PeriodID)) y
      LEFT JOIN CL_tblPRTypeList t ON t.PRTypeID = y.PRTypeID
     GROUP BY y.PeriodID, y.BranchID, y.PRTypeID
     ORDER BY y.PeriodID, y.BranchID, y.PRTypeID;
    CALL BM_spOutput(OutputName, 'CB_tmpCashActual2', IsReturn);
END //

-- The cost plans against the costs entered: the debits less the credits of the plans' accounts, by period, account, project,
-- job and cost item, leaving out the period's closing entries (those with a line on 911) and its production closings (MZ93's and
-- MZ94's, as MZ92 does); the projects and jobs picked keep only their lines.
CREATE PROCEDURE BM_rptCostActual(IN SessionID VARCHAR(50), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN ProjID VARCHAR(50),
    IN JobID VARCHAR(50), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN UserID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS BM_tmpOut;
    CREATE TEMPORARY TABLE BM_tmpOut AS
    SELECT y.PeriodID, y.BranchID, y.AcctID, MAX(IFNULL(a.AccountName1, '')) AS AcctName, y.ProjID, y.JobID, y.CostID,
           SUM(y.BudgetAmt) AS BudgetAmt, SUM(y.ActualAmt) AS ActualAmt, SUM(y.BudgetAmt) - SUM(y.ActualAmt) AS RemainAmt
      FROM (SELECT c.PeriodID, IF(IsBranch, c.BranchID, '') AS BranchID, d.AcctID, d.ProjID, d.JobID, d.CostID, d.BudgetAmt, 0.0 AS ActualAmt
              FROM BM_tblCost c JOIN BM_tblCostDetail d ON d.MRowID = c.MRowID AND d.SessionID = ''
             WHERE BM_fnInReport(SessionID, PeriodID1, PeriodID2, c.BranchID, c.PeriodID)
            UNION ALL
            SELECT e.PeriodID, IF(IsBranch, e.BranchID, ''), e.AccountID, e.ProjID, e.JobID, e.CostID, 0, e.Debit - e.Credit
              FROM (SELECT BM_fnPeriodOf(g.DocumentDate) AS PeriodID, g.BranchID, ed.AccountID, ed.ProjID, ed.JobID, ed.CostID, ed.Debit, ed.Credit
                      FROM GA_tblEntry g JOIN GA_tblEntryDetail ed ON ed.MRowID = g.MRowID AND ed.SessionID = ''
                     WHERE ed.AccountID IN (SELECT cd.AcctID FROM BM_tblCostDetail cd WHERE cd.SessionID = '') AND g.SysID NOT IN ('SX', 'MZ94')
                       AND NOT EXISTS (SELECT 1 FROM GA_tblEntryDetail c WHERE c.MRowID = g.MRowID AND c.SessionID = '' AND c.AccountID LIKE '911%')) e
             WHERE BM_fnInReport(SessionID, PeriodID1, PeriodID2, e.BranchID, e.PeriodID)) y
      LEFT JOIN CL_tblAccountList a ON a.AccountID = y.AcctID
     WHERE BM_fnInList(SessionID, 'CLR', ProjID, y.ProjID) AND BM_fnInList(SessionID, 'CLJ', JobID, y.JobID)
     GROUP BY y.PeriodID, y.BranchID, y.AcctID, y.ProjID, y.JobID, y.CostID
     ORDER BY y.PeriodID, y.BranchID, y.AcctID;
    CALL BM_spOutput(OutputName, 'CB_tmpCostActual2', IsReturn);
END //

DELIMITER ;

-- The plans' prints (ListPrint): the picked plans (CZ_tblSelectedList under SessionID) with their lines, in z<OutputName>_BM_tmp<Plan>.
DELIMITER //

CREATE PROCEDURE BM_prtSales(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS BM_tmpOut;
    CREATE TEMPORARY TABLE BM_tmpOut AS
    SELECT h.MRowID, h.BranchID, h.PeriodID, h.ApplyID, h.Memo1, h.Memo2, d.DetailID,
           CASE WHEN h.ApplyID IN ('IT', 'ID', 'IG') THEN COALESCE(i.ItemName1, g.ItemGrpName1, '') ELSE COALESCE(o.ObjectName1, og.ObjGrpName1, '') END AS DetailName,
           d.UMID1, d.BudgetQty1, d.UMID2, d.BudgetQty2, d.BudgetAmt, d.Remark
      FROM BM_tblSales h JOIN BM_tblSalesDetail d ON d.MRowID = h.MRowID AND d.SessionID = ''
      LEFT JOIN CL_tblItemList i ON h.ApplyID IN ('IT', 'ID') AND i.ItemID = d.DetailID LEFT JOIN CL_tblItemGrp g ON h.ApplyID = 'IG' AND g.ItemGrpID = d.DetailID
      LEFT JOIN CL_tblObjectList o ON h.ApplyID IN ('OS', 'OJ') AND o.ObjectID = d.DetailID LEFT JOIN CL_tblObjectGrp og ON h.ApplyID = 'OG' AND og.ObjGrpID = d.DetailID
     WHERE h.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = IFNULL(SessionID, ''))
     ORDER BY h.PeriodID, h.BranchID, h.MRowID, d.RowID;
    CALL BM_spOutput(OutputName, 'BM_tmpSales', FALSE);
END //

CREATE PROCEDURE BM_prtPurchase(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS BM_tmpOut;
    CREATE TEMPORARY TABLE BM_tmpOut AS
    SELECT h.MRowID, h.BranchID, h.PeriodID, h.ApplyID, h.Memo1, h.Memo2, d.DetailID, COALESCE(i.ItemName1, g.ItemGrpName1, '') AS DetailName,
           d.UMID, d.BudgetQty, d.BudgetAmt, d.Remark
      FROM BM_tblPurchase h JOIN BM_tblPurchaseDetail d ON d.MRowID = h.MRowID AND d.SessionID = ''
      LEFT JOIN CL_tblItemList i ON h.ApplyID IN ('IT', 'ID') AND i.ItemID = d.DetailID LEFT JOIN CL_tblItemGrp g ON h.ApplyID = 'IG' AND g.ItemGrpID = d.DetailID
     WHERE h.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = IFNULL(SessionID, ''))
     ORDER BY h.PeriodID, h.BranchID, h.MRowID, d.RowID;
    CALL BM_spOutput(OutputName, 'BM_tmpPurchase', FALSE);
END //

CREATE PROCEDURE BM_prtCash(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS BM_tmpOut;
    CREATE TEMPORARY TABLE BM_tmpOut AS
    SELECT h.MRowID, h.BranchID, h.PeriodID, h.Memo1, h.Memo2, d.PRTypeID, IFNULL(t.PRTypeName1, '') AS PRTypeName1, d.BudgetAmt, d.Remark
      FROM BM_tblCash h JOIN BM_tblCashDetail d ON d.MRowID = h.MRowID AND d.SessionID = ''
      LEFT JOIN CL_tblPRTypeList t ON t.PRTypeID = d.PRTypeID
     WHERE h.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = IFNULL(SessionID, ''))
     ORDER BY h.PeriodID, h.BranchID, h.MRowID, d.RowID;
    CALL BM_spOutput(OutputName, 'BM_tmpCash', FALSE);
END //

CREATE PROCEDURE BM_prtCost(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS BM_tmpOut;
    CREATE TEMPORARY TABLE BM_tmpOut AS
    SELECT h.MRowID, h.BranchID, h.PeriodID, h.Memo1, h.Memo2, d.AcctID, IFNULL(a.AccountName1, '') AS AcctName, d.ProjID, d.JobID, d.CostID, d.BudgetAmt, d.Remark
      FROM BM_tblCost h JOIN BM_tblCostDetail d ON d.MRowID = h.MRowID AND d.SessionID = ''
      LEFT JOIN CL_tblAccountList a ON a.AccountID = d.AcctID
     WHERE h.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = IFNULL(SessionID, ''))
     ORDER BY h.PeriodID, h.BranchID, h.MRowID, d.RowID;
    CALL BM_spOutput(OutputName, 'BM_tmpCost', FALSE);
END //

DELIMITER ;

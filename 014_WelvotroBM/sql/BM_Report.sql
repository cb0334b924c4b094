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
       AND (NOT EXISTS (SELECT 1 FROM CZ_tblPrintListed l WHERE l.SessionID = IFNULL(SessionID, '') AND l.ListID = 'ADB' AND l.PrintID NOT IN ('', '<Listed>'))
            OR EXISTS (SELECT 1 FROM CZ_tblPrintListed l WHERE l.SessionID = IFNULL(SessionID, '') AND l.ListID = 'ADB'
                          AND BranchID LIKE REPLACE(l.PrintID, '*', '%')));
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

-- The cost plans by period and account, project, job and cost item; a project or job given keeps only its lines.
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
       AND (IFNULL(ProjID, '') = '' OR d.ProjID = ProjID) AND (IFNULL(JobID, '') = '' OR d.JobID = JobID)
     GROUP BY c.PeriodID, IF(IsBranch, c.BranchID, ''), d.AcctID, d.ProjID, d.JobID, d.CostID
     ORDER BY c.PeriodID, BranchID, d.AcctID;
    CALL BM_spOutput(OutputName, 'CB_tmpCostBudget2', IsReturn);
END //

DELIMITER ;

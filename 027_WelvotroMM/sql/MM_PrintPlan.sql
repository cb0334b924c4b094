-- MM's printed plans and norms, for the plans (MM_prtMaster: MP1, MP2) and norms (MM_prtNorm1: MN1, MM_prtNorm2: MN2) picked under
-- SessionID (CZ_tblSelectedList, Func.ListPrt), one row a line with its header, kept as z<OutputName>_MM_tmp<Name>, which the
-- templates read.

DELIMITER //

-- The plans with their product lines (iTree 0, MM_tblMasterR) and the detailed plan's item lines by level (MM_tblMasterPitem under
-- its node MM_tblMasterP): the requirement, the stock set aside, the purchase, production and outsourcing quantities. IsCostPrice
-- (MP2) adds each item's price on the plan's date from the price lists (WM_fnNormCost) and the requirement's amount.
CREATE PROCEDURE MM_prtMaster(IN SessionID VARCHAR(20), IN IsCostPrice BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_ttPrint;
    CREATE TEMPORARY TABLE MM_ttPrint AS
    SELECT m.MRowID, m.MasterID, m.MasterDate, m.BranchID, m.Memo1, q.iTree, q.ItemID, IFNULL(i.ItemName1, '') AS ItemName1,
           IFNULL(i.UMID1, '') AS UMID1, q.ColorID, q.SizeID, q.VerID, q.QtyRQUM1, q.QtyBAUM1, q.QtyPRUM1, q.QtyMRUM1, q.QtyORUM1,
           q.DevDate, q.Remark1,
           IF(IFNULL(IsCostPrice, 0), WM_fnNormCost(q.ItemID, q.ColorID, q.SizeID, m.BranchID, '', m.MasterDate), 0) AS CostUM1,
           IF(IFNULL(IsCostPrice, 0), WM_fnNormCost(q.ItemID, q.ColorID, q.SizeID, m.BranchID, '', m.MasterDate) * q.QtyRQUM1, 0) AS CostAmt,
           q.iRow, m.CreatorID
      FROM MM_tblMaster m JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = m.MRowID
      JOIN (SELECT r.MRowID, 0 AS iTree, r.ItemID, r.ColorID, r.SizeID, r.VerID, r.QtyUM1 AS QtyRQUM1, 0 AS QtyBAUM1, 0 AS QtyPRUM1,
                   0 AS QtyMRUM1, 0 AS QtyORUM1, r.DevDate, r.Remark1, r.iRow
              FROM MM_tblMasterR r
            UNION ALL
            SELECT d.MRowID, IFNULL(p.iTree, 1), d.ItemID, d.ColorID, d.SizeID, d.VerID, d.QtyRQUM1, d.QtyBAUM1, d.QtyPRUM1, d.QtyMRUM1,
                   d.QtyORUM1, d.DevDate1, d.Remark1, d.iRow
              FROM MM_tblMasterPitem d LEFT JOIN MM_tblMasterP p ON p.RowID = d.PRowID) q ON q.MRowID = m.MRowID
      LEFT JOIN CL_tblItemList i ON i.ItemID = q.ItemID
     WHERE q.ItemID <> ''
     ORDER BY m.MasterDate, m.MasterID, q.iTree, q.iRow;
    CALL MM_spPrintKeep(OutputName, 'MM_tmpMaster');
END //

-- The norms with their lines: materials (LineType M: quantity a unit, with its loss NormQty), scrap (S: its rate as LossPer) and
-- process steps (J: the step's amount). IsCost adds the lines' stored prices and amounts; without it they print as 0.
CREATE PROCEDURE MM_prtNorm1(IN SessionID VARCHAR(20), IN IsCost BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_ttPrint;
    CREATE TEMPORARY TABLE MM_ttPrint AS
    SELECT n.MRowID, n.FItemID, IFNULL(f.ItemName1, '') AS FItemName1, IFNULL(f.UMID1, '') AS FUMID1, n.FColorID, n.FSizeID, n.VerID,
           n.VerDate1, n.VerDate2, n.ScrapPer1, n.Memo1, n.iApp, q.LineType, q.MItemID, IFNULL(c.ItemName1, '') AS MItemName1,
           IFNULL(c.UMID1, '') AS UMID1, q.MColorID, q.MSizeID, q.MVerID, q.LossPer, q.QtyUM1, q.QtyUM2,
           q.QtyUM1 * (1 + q.LossPer / 100) AS NormQty, IF(IFNULL(IsCost, 0), q.CostUM1, 0) AS CostUM1,
           IF(IFNULL(IsCost, 0), q.CostAmt, 0) AS CostAmt, q.Remark1, q.iRow, n.CreatorID
      FROM MM_tblNorm n JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = n.MRowID
      JOIN (SELECT 'M' AS LineType, m.MRowID, m.MItemID, m.MColorID, m.MSizeID, m.MVerID, m.LossPer, m.QtyUM1, m.QtyUM2, m.CostUM1,
                   m.CostAmt, m.Remark1, m.iRow
              FROM MM_tblNormM m
            UNION ALL
            SELECT 'S', x.MRowID, x.SItemID, x.SColorID, x.SSizeID, '', x.ScrapPer, 0, 0, 0, 0, x.Remark1, x.iRow FROM MM_tblNormS x
            UNION ALL
            SELECT 'J', j.MRowID, j.StepID, '', '', '', 0, 0, 0, 0, j.StepAmt, j.Remark1, j.iRow FROM MM_tblNormJ j) q ON q.MRowID = n.MRowID
      LEFT JOIN CL_tblItemList f ON f.ItemID = n.FItemID LEFT JOIN CL_tblItemList c ON c.ItemID = q.MItemID
     ORDER BY n.FItemID, n.FColorID, n.FSizeID, n.VerID, FIELD(q.LineType, 'M', 'S', 'J'), q.iRow;
    CALL MM_spPrintKeep(OutputName, 'MM_tmpNorm1');
END //

-- The norms' tree for QtyUM1 products: every material down the levels (a material whose version MVerID names a norm of its own is
-- opened into that norm's materials), with its quantity a unit of its parent (with loss) and for the whole QtyUM1 (Qty). IsCost adds
-- the lines' stored prices and Qty's amount.
CREATE PROCEDURE MM_prtNorm2(IN SessionID VARCHAR(20), IN QtyUM1 DECIMAL(18,4), IN IsCost BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_ttPrint;
    CREATE TEMPORARY TABLE MM_ttPrint AS
    WITH RECURSIVE t AS (
        SELECT n.MRowID AS RootRowID, 1 AS iLevel, n.FItemID AS PItemID, m.MItemID, m.MColorID, m.MSizeID, m.MVerID, m.LossPer,
               CAST(m.QtyUM1 * (1 + m.LossPer / 100) AS DECIMAL(30,8)) AS QtyUnit,
               CAST(IFNULL(QtyUM1, 1) * m.QtyUM1 * (1 + m.LossPer / 100) AS DECIMAL(30,8)) AS Qty, m.CostUM1,
               CAST(LPAD(m.iRow, 5, '0') AS CHAR(200)) AS SortKey, m.Remark1
          FROM MM_tblNorm n JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = n.MRowID
          JOIN MM_tblNormM m ON m.MRowID = n.MRowID
        UNION ALL
        SELECT t.RootRowID, t.iLevel + 1, t.MItemID, m.MItemID, m.MColorID, m.MSizeID, m.MVerID, m.LossPer,
               m.QtyUM1 * (1 + m.LossPer / 100), t.Qty * m.QtyUM1 * (1 + m.LossPer / 100), m.CostUM1,
               CONCAT(t.SortKey, '.', LPAD(m.iRow, 5, '0')), m.Remark1
          FROM t JOIN MM_tblNorm n ON n.FItemID = t.MItemID AND n.FColorID = t.MColorID AND n.FSizeID = t.MSizeID AND n.VerID = t.MVerID
          JOIN MM_tblNormM m ON m.MRowID = n.MRowID
         WHERE t.MVerID <> '' AND t.iLevel < 10)
    SELECT r.MRowID, r.FItemID, IFNULL(f.ItemName1, '') AS FItemName1, r.FColorID, r.FSizeID, r.VerID, IFNULL(QtyUM1, 1) AS QtyUM1,
           t.iLevel, t.PItemID, t.MItemID, IFNULL(c.ItemName1, '') AS MItemName1, IFNULL(c.UMID1, '') AS UMID1, t.MColorID, t.MSizeID,
           t.MVerID, t.LossPer, t.QtyUnit, t.Qty, IF(IFNULL(IsCost, 0), t.CostUM1, 0) AS CostUM1,
           IF(IFNULL(IsCost, 0), t.CostUM1 * t.Qty, 0) AS CostAmt, t.Remark1, t.SortKey, r.CreatorID
      FROM t JOIN MM_tblNorm r ON r.MRowID = t.RootRowID
      LEFT JOIN CL_tblItemList f ON f.ItemID = r.FItemID LEFT JOIN CL_tblItemList c ON c.ItemID = t.MItemID
     ORDER BY r.FItemID, r.FColorID, r.FSizeID, r.VerID, t.SortKey;
    CALL MM_spPrintKeep(OutputName, 'MM_tmpNorm2');
END //

DELIMITER ;

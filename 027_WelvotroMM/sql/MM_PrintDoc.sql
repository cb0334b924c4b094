-- MM's and OM's printed documents, picked under SessionID (CZ_tblSelectedList, Func.ListPrt): production and outsourcing orders
-- (MM_prtOrder: MO1-3, OO1-3), product receipts (MM_prtProduct: MF1, MF2, OF1, OF2, OT1, OT2), requirements (MM_prtRequire: MR1-3,
-- OR1-3) and material moves (MM_prtMove). One row a line with its header, kept as z<OutputName>_MM_tmpPrt<Name>, which the templates read.

DELIMITER //

CREATE PROCEDURE MM_spPrintKeep(IN OutputName VARCHAR(100), IN Name VARCHAR(50))
BEGIN
    SET @MM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_', Name), '`', '``'), '`');
    SET @MM_sql = CONCAT('DROP TABLE IF EXISTS ', @MM_tbl);
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    SET @MM_sql = CONCAT('CREATE TABLE ', @MM_tbl, ' AS SELECT * FROM MM_ttPrint');
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    DROP TEMPORARY TABLE IF EXISTS MM_ttPrint;
END //

-- The orders' products (MM_tmpPrtOrder) and their materials (MM_tmpPrtOrderM). IsPrgr 1 (MO2, OO2) adds to each product what the
-- receipts have taken of it so far (QtyDone) and what is still to make (QtyLeft).
CREATE PROCEDURE MM_prtOrder(IN SessionID VARCHAR(20), IN SignID VARCHAR(50), IN IsPrgr BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_ttPrint;
    CREATE TEMPORARY TABLE MM_ttPrint AS
    SELECT r.MRowID, r.OrderID, r.OrderDate, r.TransID, r.BranchID, r.Memo1, r.Memo2, r.StageID, r.ObjectID,
           IFNULL(o.ObjectName1, '') AS ObjectName1, IFNULL(o.Address1, '') AS Address1, r.DevShipper, r.DevReceiver, r.DevAddr,
           IFNULL(SignID, '') AS SignID, d.iRow, d.FItemID, IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(i.UMID1, '') AS UMID1,
           d.FColorID, d.FSizeID, d.StoreID, d.QtyUM1, d.QtyUM2, d.UMID, d.QtyUM, d.CostOM, d.AmtBefVat, d.VatID, d.AmtOfVat,
           d.MachineID, d.DateTime1, d.DateTime2, d.WorkHour, d.Remark1,
           IF(IFNULL(IsPrgr, 0), IFNULL(p.QtyDone, 0), 0) AS QtyDone, IF(IFNULL(IsPrgr, 0), d.QtyUM1 - IFNULL(p.QtyDone, 0), 0) AS QtyLeft,
           r.CreatorID
      FROM MM_tblOrder r JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = r.MRowID
      JOIN MM_tblOrderF d ON d.MRowID = r.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.ObjectID LEFT JOIN CL_tblItemList i ON i.ItemID = d.FItemID
      LEFT JOIN (SELECT f.MOMRowID, f.FItemID, f.FColorID, f.FSizeID, SUM(IF(g.TransID = 'OT', -f.QtyUM1, f.QtyUM1)) AS QtyDone FROM MM_tblProductF f
                   JOIN CZ_tblSelectedList s2 ON s2.SessionID = SessionID AND s2.MRowID = f.MOMRowID LEFT JOIN GA_tblEntry g ON g.MRowID = f.MRowID
                  GROUP BY f.MOMRowID, f.FItemID, f.FColorID, f.FSizeID) p
             ON p.MOMRowID = d.MRowID AND p.FItemID = d.FItemID AND p.FColorID = d.FColorID AND p.FSizeID = d.FSizeID
     WHERE d.FItemID <> ''
     ORDER BY r.OrderDate, r.OrderID, d.iRow;
    CALL MM_spPrintKeep(OutputName, 'MM_tmpPrtOrder');
    CREATE TEMPORARY TABLE MM_ttPrint AS
    SELECT r.MRowID, r.OrderID, r.OrderDate, r.TransID, r.ObjectID, m.iRow, m.MItemID, IFNULL(i.ItemName1, '') AS ItemName1,
           IFNULL(i.UMID1, '') AS UMID1, m.MColorID, m.MSizeID, m.StoreID, m.LossPer, m.QtyUM1, m.QtyUM2, m.DevDate, m.Remark1
      FROM MM_tblOrder r JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = r.MRowID
      JOIN MM_tblOrderM m ON m.MRowID = r.MRowID LEFT JOIN CL_tblItemList i ON i.ItemID = m.MItemID
     WHERE m.MItemID <> ''
     ORDER BY r.OrderDate, r.OrderID, m.iRow;
    CALL MM_spPrintKeep(OutputName, 'MM_tmpPrtOrderM');
END //

-- The receipts' products (MM_tmpPrtProduct) and the materials they used (MM_tmpPrtProductM).
CREATE PROCEDURE MM_prtProduct(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_ttPrint;
    CREATE TEMPORARY TABLE MM_ttPrint AS
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.BranchID, e.Memo1, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           IFNULL(o.Address1, '') AS Address1, IFNULL(h.StageID, '') AS StageID, IFNULL(h.MachineID, '') AS MachineID,
           IFNULL(h.ShiftID, '') AS ShiftID, IFNULL(h.RunHour, 0) AS RunHour, IFNULL(h.StopHour, 0) AS StopHour, e.OrglID, e.OrglRate,
           d.iRow, d.FItemID, IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(i.UMID1, '') AS UMID1, d.FColorID, d.FSizeID, d.LotID,
           d.StoreID, IFNULL(k.StoreName1, '') AS StoreName1, d.QtyUM1, d.QtyUM2, d.QtyUM3, d.CostUM1, d.CostAmt, d.UMID, d.QtyUM,
           d.CostOM, d.AmtBefVat, d.VatID, d.AmtOfVat, d.AmtBefVat + d.AmtOfVat AS AmtAftVat, d.IsScrap, d.Remark1, e.CreatorID
      FROM GA_tblEntry e JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = e.MRowID
      JOIN MM_tblProductF d ON d.MRowID = e.MRowID LEFT JOIN MM_tblProduct h ON h.MRowID = e.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID LEFT JOIN CL_tblItemList i ON i.ItemID = d.FItemID
      LEFT JOIN CL_tblStoreList k ON k.StoreID = d.StoreID
     WHERE d.FItemID <> ''
     ORDER BY e.DocumentDate, e.DocumentID, d.iRow;
    CALL MM_spPrintKeep(OutputName, 'MM_tmpPrtProduct');
    CREATE TEMPORARY TABLE MM_ttPrint AS
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, m.iRow, m.MItemID, IFNULL(i.ItemName1, '') AS ItemName1,
           IFNULL(i.UMID1, '') AS UMID1, m.MColorID, m.MSizeID, m.LotID, m.StoreID, m.QtyUM1, m.QtyUM2, m.CostUM1, m.CostAmt, m.Remark1
      FROM GA_tblEntry e JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = e.MRowID
      JOIN MM_tblProductM m ON m.MRowID = e.MRowID LEFT JOIN CL_tblItemList i ON i.ItemID = m.MItemID
     WHERE m.MItemID <> ''
     ORDER BY e.DocumentDate, e.DocumentID, m.iRow;
    CALL MM_spPrintKeep(OutputName, 'MM_tmpPrtProductM');
END //

-- iReport 1: the lines alone; 2: with the item's stock now (QtyStock); 3: with that stock and what the open orders still have to
-- make of it (their products less the receipts that took them).
CREATE PROCEDURE MM_prtRequire(IN SessionID VARCHAR(20), IN iReport TINYINT, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_ttPrint;
    CREATE TEMPORARY TABLE MM_ttPrint AS
    SELECT r.MRowID, r.RequireID, r.RequireDate, r.TransID, r.BranchID, r.Memo1, r.Memo2, r.StageID, r.ObjectID,
           IFNULL(o.ObjectName1, '') AS ObjectName1, r.DevReceiver, r.DevAddr, d.iRow, d.FItemID, IFNULL(i.ItemName1, '') AS ItemName1,
           IFNULL(i.UMID1, '') AS UMID1, d.FColorID, d.FSizeID, d.StoreID, d.QtyUM1, d.QtyUM2, d.MachineID, d.DateTime1, d.DateTime2,
           d.Remark1,
           CASE WHEN IFNULL(iReport, 1) < 2 THEN 0 ELSE IM_fnQtyBal(d.FItemID, d.FColorID, d.FSizeID, '', '', 1) END
           + CASE WHEN IFNULL(iReport, 1) < 3 THEN 0
                  ELSE IFNULL((SELECT SUM(b.QtyUM1 - IFNULL((SELECT SUM(c.QtyUM1) FROM MM_tblProductF c WHERE c.MOMRowID = b.MRowID AND c.FItemID = b.FItemID AND c.FColorID = b.FColorID AND c.FSizeID = b.FSizeID), 0))
                                 FROM MM_tblOrderF b JOIN MM_tblOrder a ON a.MRowID = b.MRowID
                                WHERE a.iClosed = 0 AND b.FItemID = d.FItemID AND b.FColorID = d.FColorID AND b.FSizeID = d.FSizeID), 0)
             END AS QtyStock,
           IFNULL(iReport, 1) AS iReport, r.CreatorID
      FROM MM_tblRequire r JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = r.MRowID
      JOIN MM_tblRequireItem d ON d.MRowID = r.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = r.ObjectID LEFT JOIN CL_tblItemList i ON i.ItemID = d.FItemID
     WHERE d.FItemID <> ''
     ORDER BY r.RequireDate, r.RequireID, d.iRow;
    CALL MM_spPrintKeep(OutputName, 'MM_tmpPrtRequire');
END //

-- The moves' material lines, from one order (MOMRowID1) to another (MOMRowID2).
CREATE PROCEDURE MM_prtMove(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_ttPrint;
    CREATE TEMPORARY TABLE MM_ttPrint AS
    SELECT v.MRowID, v.DocumentID, v.DocumentDate, v.TransID, v.BranchID, v.Memo1, v.Memo2, v.StageID, v.ObjectID,
           IFNULL(o.ObjectName1, '') AS ObjectName1, d.iRow, d.MItemID, IFNULL(i.ItemName1, '') AS ItemName1,
           IFNULL(i.UMID1, '') AS UMID1, d.MColorID, d.MSizeID, d.LotID, d.StoreID, d.QtyUM1, d.QtyUM2,
           IFNULL((SELECT a.OrderID FROM MM_tblOrder a WHERE a.MRowID = d.MOMRowID1), '') AS MOID1,
           IFNULL((SELECT a.OrderID FROM MM_tblOrder a WHERE a.MRowID = d.MOMRowID2), '') AS MOID2,
           d.Remark1, v.CreatorID
      FROM MM_tblMove v JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = v.MRowID
      JOIN MM_tblMoveM d ON d.MRowID = v.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = v.ObjectID LEFT JOIN CL_tblItemList i ON i.ItemID = d.MItemID
     WHERE d.MItemID <> ''
     ORDER BY v.DocumentDate, v.DocumentID, d.iRow;
    CALL MM_spPrintKeep(OutputName, 'MM_tmpPrtMove');
END //

-- The production statistics' product lines (MW), each with its day's machine, shift and department and its order.
CREATE PROCEDURE MM_prtStatistic(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_ttPrint;
    CREATE TEMPORARY TABLE MM_ttPrint AS
    SELECT w.MRowID, w.DocumentID, w.DocumentDate, w.BranchID, w.Memo1, w.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, w.MachineID,
           IFNULL(e.MachineName1, '') AS MachineName1, w.ShiftID, w.RunHour, w.StopHour, d.iRow, SUBSTRING_INDEX(d.ViewI3ID, '|', 1) AS ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(a.OrderID, '') AS MOID, d.UMID, d.QtyUM1, d.QtyUM2, d.IsScrap, w.CreatorID
      FROM MM_tblStatistic w JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = w.MRowID
      JOIN MM_tblStatisticItem d ON d.MRowID = w.MRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = w.ObjectID LEFT JOIN EM_tblMachine e ON e.MachineID = w.MachineID
      LEFT JOIN CL_tblItemList i ON i.ItemID = SUBSTRING_INDEX(d.ViewI3ID, '|', 1) LEFT JOIN MM_tblOrder a ON a.MRowID = d.MOMRowID
     ORDER BY w.DocumentDate, w.DocumentID, d.iRow;
    CALL MM_spPrintKeep(OutputName, 'MM_tmpPrtStatistic');
END //

DELIMITER ;

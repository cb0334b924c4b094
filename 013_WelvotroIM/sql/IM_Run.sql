-- IM's calculations over the stock lines (IM_tblEntryItem): weighted average cost for a period (IMZ1/IMZ2, IM_clsViewAvg) written
-- into the lines going out, the zero-stock clean-up voucher (IM_spViewAvg_Scale, its accounts by item group in IM_tblViewScale),
-- the lines of clean-up and count-adjustment vouchers (IMZA/IMZB, IST), revaluation (IMZE), data checks (IMZ3), and the
-- receipt/issue lines of the other getters of IM_frmInside. A data layer (iData) takes its own documents and the common ones (1).

CREATE TABLE IM_tblViewScale (
    ItemGrpID  VARCHAR(50) NOT NULL PRIMARY KEY,
    CostAcctID VARCHAR(50) NOT NULL DEFAULT '',
    ProjID     VARCHAR(50) NOT NULL DEFAULT '',
    JobID      VARCHAR(50) NOT NULL DEFAULT ''
);

DELIMITER //

-- The balance (quantity, value) of each item, colour, size (and account with IsAcct, lot with IsLot, branch with IsBranch) before
-- Date1, and its receipts from outside the item's stock (not transfers) from Date1 to Date2, in IM_ttAvg with the average cost.
CREATE PROCEDURE IM_spViewAvg_Calc(IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN iData TINYINT, IN IsBranch BOOLEAN,
    IN IsAcct BOOLEAN, IN IsLot BOOLEAN, IN IsExpII BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttAvg;
    CREATE TEMPORARY TABLE IM_ttAvg AS
    SELECT i.ItemID, i.ColorID, i.SizeID, IF(IsAcct, i.IvmAcctID, '') AS IvmAcctID, IF(IsLot, i.LotID, '') AS LotID,
           IF(IsBranch, e.BranchID, '') AS BranchID,
           SUM(IF(e.DocumentDate < Date1, IF(i.IsInput, 1, -1) * i.QtyUM1, 0)
             + IF(e.DocumentDate >= Date1 AND i.IsInput AND NOT (e.TransID IN ('IT', 'IN') OR (IsExpII AND e.TransID IN ('II', 'MF'))), i.QtyUM1, 0)) AS Qty,
           SUM(IF(e.DocumentDate < Date1, IF(i.IsInput, 1, -1) * i.CostAmt, 0)
             + IF(e.DocumentDate >= Date1 AND i.IsInput AND NOT (e.TransID IN ('IT', 'IN') OR (IsExpII AND e.TransID IN ('II', 'MF'))), i.CostAmt, 0)) AS Amt,
           CAST(0 AS DECIMAL(24,8)) AS AvgCost
      FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
     WHERE e.DocumentDate <= Date2 AND e.iData IN (1, IFNULL(iData, e.iData))
       AND (NOT IFNULL(IsBranch, 0) OR IFNULL(BranchID, '') = '' OR e.BranchID = BranchID)
     GROUP BY i.ItemID, i.ColorID, i.SizeID, IF(IsAcct, i.IvmAcctID, ''), IF(IsLot, i.LotID, ''), IF(IsBranch, e.BranchID, '');
    UPDATE IM_ttAvg a SET a.AvgCost = IF(a.Qty = 0, 0, a.Amt / a.Qty);
END //

-- Weighted average cost over Date1..Date2: the value of every line going out (and of the transfer lines coming in, which take the
-- value of their line out; of internal receipts, II and production's MF, too with IsExpII) becomes its quantity at the average cost.
-- IsNoneSet leaves the lines as they are. The averages also go to z<OutputName>_IM_ViewAvg for the grid.
CREATE PROCEDURE IM_spViewAvg_Run(IN MenuID VARCHAR(10), IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN iData TINYINT,
    IN IsBranch BOOLEAN, IN IsAcct BOOLEAN, IN IsLot BOOLEAN, IN IsExpII BOOLEAN, IN IsNoneSet BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE vAcct BOOLEAN DEFAULT IFNULL(IsAcct, 0);
    DECLARE vLot BOOLEAN DEFAULT IFNULL(IsLot, 0);
    DECLARE vBr BOOLEAN DEFAULT IFNULL(IsBranch, 0);
    CALL IM_spViewAvg_Calc(BranchID, Date1, Date2, iData, vBr, vAcct, vLot, IFNULL(IsExpII, 0));
    IF NOT IFNULL(IsNoneSet, 0) THEN
        UPDATE IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
          JOIN IM_ttAvg a ON a.ItemID = i.ItemID AND a.ColorID = i.ColorID AND a.SizeID = i.SizeID AND a.IvmAcctID = IF(vAcct, i.IvmAcctID, '')
                         AND a.LotID = IF(vLot, i.LotID, '') AND a.BranchID = IF(vBr, e.BranchID, '')
           SET i.CostAmt = ROUND(i.QtyUM1 * a.AvgCost, 2)
         WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND e.iData IN (1, IFNULL(iData, e.iData)) AND a.Qty <> 0
           AND (NOT i.IsInput OR (IFNULL(IsExpII, 0) AND e.TransID IN ('II', 'MF')));
        UPDATE IM_tblEntryItem i JOIN IM_tblEntryItem o ON o.RowID = CONCAT(LEFT(i.RowID, 18), '.0') AND o.MRowID = i.MRowID
           SET i.CostAmt = o.CostAmt
         WHERE i.IsInput AND i.RowID LIKE '%.1';
        UPDATE IM_tblMoveItem m JOIN IM_tblEntryItem o ON o.RowID = CONCAT(LEFT(m.RowID, 18), '.0') SET m.CostAmt = o.CostAmt;
    END IF;
    IF IFNULL(OutputName, '') <> '' THEN
        SET @IM_t = REPLACE(CONCAT('z', OutputName, '_IM_ViewAvg'), '`', '``');
        SET @IM_sql = CONCAT('DROP TABLE IF EXISTS `', @IM_t, '`');
        PREPARE IM_stmt FROM @IM_sql; EXECUTE IM_stmt; DEALLOCATE PREPARE IM_stmt;
        SET @IM_sql = CONCAT('CREATE TABLE `', @IM_t, '` AS SELECT a.* FROM IM_ttAvg a');
        PREPARE IM_stmt FROM @IM_sql; EXECUTE IM_stmt; DEALLOCATE PREPARE IM_stmt;
    END IF;
    DROP TEMPORARY TABLE IF EXISTS IM_ttAvg;
END //

-- A clean-up voucher (IE, SysID IMZ) dated DocumentDate that takes out the value left on items whose stock is 0 there, against
-- the cost account of the item's group (IM_tblViewScale). Without IsAcct the stock and value span the item's stock accounts, as
-- the average does; each account's value then goes out on its own line.
CREATE PROCEDURE IM_spViewAvg_Scale(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN Memo1 VARCHAR(250),
    IN BranchID VARCHAR(10), IN iData TINYINT, IN IsBranch BOOLEAN, IN IsAcct BOOLEAN, IN IsLot BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttScale;
    CREATE TEMPORARY TABLE IM_ttScale AS
    SELECT t.*, SUM(t.Qty) OVER w AS GQty, SUM(t.Amt) OVER w AS GAmt
      FROM (SELECT i.ItemID, i.ColorID, i.SizeID, i.StoreID, i.IvmAcctID, IF(IFNULL(IsLot, 0), i.LotID, '') AS LotID,
                   SUM(IF(i.IsInput, 1, -1) * i.QtyUM1) AS Qty, SUM(IF(i.IsInput, 1, -1) * i.CostAmt) AS Amt
              FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
             WHERE e.DocumentDate <= DocumentDate AND e.iData IN (1, IFNULL(iData, e.iData))
               AND (NOT IFNULL(IsBranch, 0) OR IFNULL(BranchID, '') = '' OR e.BranchID = BranchID)
             GROUP BY i.ItemID, i.ColorID, i.SizeID, i.StoreID, i.IvmAcctID, IF(IFNULL(IsLot, 0), i.LotID, '')) t
    WINDOW w AS (PARTITION BY t.ItemID, t.ColorID, t.SizeID, t.StoreID, t.LotID, IF(IFNULL(IsAcct, 0), t.IvmAcctID, ''));
    DELETE s FROM IM_ttScale s WHERE s.GQty <> 0 OR s.GAmt = 0 OR s.Amt = 0;
    IF EXISTS (SELECT 1 FROM IM_ttScale s) THEN
        INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, EntryTime, Memo1, BranchID, TransID, iData, SysID, CreatorID)
        VALUES (MRowID, IFNULL(DocumentID, ''), DocumentDate, NOW(), IFNULL(Memo1, ''), IFNULL(BranchID, ''), 'IE', IFNULL(iData, 1), 'IMZ',
                IFNULL(CreatorID, ''));
        INSERT INTO IM_tblEntry (MRowID) VALUES (MRowID);
        INSERT INTO IM_tblEntryItem (RowID, MRowID, ItemID, ColorID, SizeID, LotID, CostAmt, StoreID, IvmAcctID, OffAcctID, ProjID, JobID, IsInput, iRow)
        SELECT LEFT(REPLACE(UUID(), '-', ''), 20), MRowID, s.ItemID, s.ColorID, s.SizeID, s.LotID, s.Amt, s.StoreID, s.IvmAcctID,
               IFNULL(v.CostAcctID, ''), IFNULL(v.ProjID, ''), IFNULL(v.JobID, ''), 0, 0
          FROM IM_ttScale s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID LEFT JOIN IM_tblViewScale v ON v.ItemGrpID = c.ItemGrpID;
    END IF;
    DROP TEMPORARY TABLE IF EXISTS IM_ttScale;
END //

-- Deletes the clean-up vouchers (SysID IMZ) of the periods PeriodID1..PeriodID2 (yyyy/MM) in the data layer iData.
CREATE PROCEDURE IM_spViewAvg_Del(IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN BranchID VARCHAR(10), IN IsBranch BOOLEAN,
    IN iData TINYINT, IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttDel;
    CREATE TEMPORARY TABLE IM_ttDel AS
    SELECT e.MRowID FROM GA_tblEntry e
     WHERE e.SysID = 'IMZ' AND DATE_FORMAT(e.DocumentDate, '%Y/%m') BETWEEN PeriodID1 AND PeriodID2 AND e.iData = IFNULL(iData, e.iData)
       AND (NOT IFNULL(IsBranch, 0) OR IFNULL(BranchID, '') = '' OR e.BranchID = BranchID);
    DELETE i FROM IM_tblEntryItem i JOIN IM_ttDel d ON d.MRowID = i.MRowID;
    DELETE m FROM IM_tblEntry m JOIN IM_ttDel d ON d.MRowID = m.MRowID;
    DELETE g FROM GA_tblEntryDetail g JOIN IM_ttDel d ON d.MRowID = g.MRowID;
    DELETE e FROM GA_tblEntry e JOIN IM_ttDel d ON d.MRowID = e.MRowID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttDel;
END //

CREATE PROCEDURE IM_spViewScale_Load()
BEGIN
    SELECT g.ItemGrpID, g.ItemGrpName1, IFNULL(v.CostAcctID, '') AS CostAcctID, IFNULL(v.ProjID, '') AS ProjID, IFNULL(v.JobID, '') AS JobID,
           IFNULL(a.IsProj, 0) + 0 AS IsProj, IFNULL(a.IsJob, 0) + 0 AS IsJob
      FROM CL_tblItemGrp g LEFT JOIN IM_tblViewScale v ON v.ItemGrpID = g.ItemGrpID LEFT JOIN CL_tblAccountList a ON a.AccountID = v.CostAcctID
     ORDER BY g.ItemGrpID;
END //

CREATE PROCEDURE IM_spViewScale_Save(IN ItemGrpID VARCHAR(50), IN CostAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50))
BEGIN
    REPLACE INTO IM_tblViewScale (ItemGrpID, CostAcctID, ProjID, JobID)
    VALUES (ItemGrpID, IFNULL(CostAcctID, ''), IFNULL(ProjID, ''), IFNULL(JobID, ''));
END //

-- The balance of each item line (store StoreID, or every store) at Date2 in IM_ttBal: quantity and value.
CREATE PROCEDURE IM_spViewBal(IN StoreID VARCHAR(50), IN Date2 DATETIME, IN iData TINYINT)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttBal;
    CREATE TEMPORARY TABLE IM_ttBal AS
    SELECT i.ItemID, i.ColorID, i.SizeID, i.AbcID, i.LotID, i.StoreID, i.IvmAcctID,
           SUM(IF(i.IsInput, 1, -1) * i.QtyUM1) AS QtyUM1, SUM(IF(i.IsInput, 1, -1) * i.QtyUM2) AS QtyUM2,
           SUM(IF(i.IsInput, 1, -1) * i.QtyUM3) AS QtyUM3, SUM(IF(i.IsInput, 1, -1) * i.CostAmt) AS CostAmt
      FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
     WHERE e.DocumentDate <= DATE(IFNULL(Date2, NOW())) AND e.iData IN (1, IFNULL(iData, e.iData))
       AND (IFNULL(StoreID, '') = '' OR i.StoreID = StoreID)
     GROUP BY i.ItemID, i.ColorID, i.SizeID, i.AbcID, i.LotID, i.StoreID, i.IvmAcctID;
END //

-- Voucher lines (IM_spInsideItem_Load's columns) from IM_ttLines.
CREATE PROCEDURE IM_spViewBal_Out()
BEGIN
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, '' AS SOMRowID, '' AS MPMRowID, '' AS MOMRowID, '' AS EOMRowID,
           '' AS IRSRowID, '' AS SODRowID, b.ItemID, b.ColorID, b.SizeID, b.AbcID, b.LotID, b.QtyUM1, b.QtyUM2, b.QtyUM3, b.CostAmt, b.StoreID,
           '' AS LocalID, b.IvmAcctID, '' AS OffAcctID, '' AS ProjID, '' AS JobID, '' AS CostID, '' AS MachineID, '' AS SpotID, '' AS Remark1,
           '' AS Remark2, FALSE AS IsFixed, FALSE AS IsImp, FALSE AS IsScale, b.IdentityID, '' AS RdRowID, '' AS ViewF3ID, b.IsInput,
           0 AS iRow, IFNULL(l.LotNo, '') AS LotNo, IF(b.QtyUM1 = 0, 0, b.CostAmt / b.QtyUM1) AS CostUM1,
           IF(b.QtyUM2 = 0, 0, b.CostAmt / b.QtyUM2) AS CostUM2, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3, IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3,
           IFNULL(c.iDecUM1, 2) AS iDecUM1, IFNULL(c.iDecUM2, 2) AS iDecUM2, IFNULL(c.iDecUM3, 2) AS iDecUM3, IFNULL(c.IsLotSeri, 0) AS IsLotSeri,
           0 AS iLocked
      FROM IM_ttLines b LEFT JOIN CL_tblItemList c ON c.ItemID = b.ItemID LEFT JOIN CL_tblItemLot l ON l.LotID = b.LotID
     ORDER BY b.StoreID, b.ItemID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttLines;
END //

-- Issue lines that bring each balance to 0: its quantity and value (IsNoneAmt: its quantity only, the lines carrying no value).
CREATE PROCEDURE IM_spInsideItem_Izb(IN StoreID VARCHAR(50), IN Date2 DATETIME, IN iData TINYINT, IN IsNoneAmt BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spViewBal(StoreID, Date2, iData);
    DROP TEMPORARY TABLE IF EXISTS IM_ttLines;
    CREATE TEMPORARY TABLE IM_ttLines AS
    SELECT b.ItemID, b.ColorID, b.SizeID, b.AbcID, b.LotID, b.StoreID, b.IvmAcctID, b.QtyUM1, b.QtyUM2, b.QtyUM3,
           IF(IFNULL(IsNoneAmt, 0), 0, b.CostAmt) AS CostAmt, '' AS IdentityID, FALSE AS IsInput
      FROM IM_ttBal b WHERE b.QtyUM1 <> 0 OR (NOT IFNULL(IsNoneAmt, 0) AND b.CostAmt <> 0);
    CALL IM_spViewBal_Out();
END //

-- Lines that clear small remainders: quantity (unit iQtyUM) between QtyVal1 and QtyVal2, out when positive, in when negative.
CREATE PROCEDURE IM_spInsideItem_CLR(IN StoreID VARCHAR(50), IN Date2 DATETIME, IN iData TINYINT, IN iQtyUM TINYINT, IN QtyVal1 DECIMAL(18,4),
    IN QtyVal2 DECIMAL(18,4), IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spViewBal(StoreID, Date2, iData);
    DROP TEMPORARY TABLE IF EXISTS IM_ttLines;
    CREATE TEMPORARY TABLE IM_ttLines AS
    SELECT b.ItemID, b.ColorID, b.SizeID, b.AbcID, b.LotID, b.StoreID, b.IvmAcctID, ABS(b.QtyUM1) AS QtyUM1, ABS(b.QtyUM2) AS QtyUM2,
           ABS(b.QtyUM3) AS QtyUM3, ABS(b.CostAmt) AS CostAmt, '' AS IdentityID, b.QtyUM1 < 0 AS IsInput
      FROM IM_ttBal b
     WHERE CASE IFNULL(iQtyUM, 1) WHEN 2 THEN b.QtyUM2 WHEN 3 THEN b.QtyUM3 ELSE b.QtyUM1 END BETWEEN IFNULL(QtyVal1, 0) AND IFNULL(QtyVal2, 0)
       AND (b.QtyUM1 <> 0 OR b.CostAmt <> 0);
    CALL IM_spViewBal_Out();
END //

-- Lines that bring the books to the latest count (IST) of store StoreID up to Date2: iAdj 1 each identity code counted (IdentityID of
-- the count's lines), 2 each item counted as a whole (its identity codes together), 9 every item the store holds (one not counted comes
-- to 0). IsNoneAmt: the lines carry no value.
CREATE PROCEDURE IM_spInsideItem_IST(IN StoreID VARCHAR(50), IN Date2 DATETIME, IN iData TINYINT, IN iAdj TINYINT, IN IsNoneAmt BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    DECLARE vAdj TINYINT DEFAULT IFNULL(iAdj, 9);
    DECLARE vRec VARCHAR(20) DEFAULT (SELECT e.MRowID FROM GA_tblEntry e JOIN IM_tblRecord r ON r.MRowID = e.MRowID
                                        WHERE r.StoreID = StoreID AND e.DocumentDate <= DATE(IFNULL(Date2, NOW()))
                                        ORDER BY e.DocumentDate DESC, e.EntryTime DESC LIMIT 1);
    DROP TEMPORARY TABLE IF EXISTS IM_ttLines;
    CREATE TEMPORARY TABLE IM_ttLines AS
    SELECT d.ItemID, d.ColorID, d.SizeID, d.AbcID, d.LotID, d.IdentityID, StoreID AS StoreID, d.IvmAcctID, ABS(d.Dif) AS QtyUM1,
           CAST(0 AS DECIMAL(18,4)) AS QtyUM2, CAST(0 AS DECIMAL(18,4)) AS QtyUM3,
           IF(IFNULL(IsNoneAmt, 0) OR d.BalQty = 0, 0, ROUND(ABS(d.Dif) * d.BalAmt / d.BalQty, 2)) AS CostAmt, d.Dif > 0 AS IsInput
      FROM (SELECT k.ItemID, k.ColorID, k.SizeID, k.AbcID, k.LotID, k.IdentityID, MAX(k.IvmAcctID) AS IvmAcctID, SUM(k.Cnt) - SUM(k.BalQty) AS Dif,
                   SUM(k.BalQty) AS BalQty, SUM(k.BalAmt) AS BalAmt
              FROM (SELECT r.ItemID, r.ColorID, r.SizeID, r.AbcID, r.LotID, IF(vAdj = 1, r.IdentityID, '') AS IdentityID, r.IvmAcctID,
                           r.QtyUM1 AS Cnt, 0 AS BalQty, 0 AS BalAmt
                      FROM IM_tblRecordItem r WHERE r.MRowID = vRec AND (vAdj <> 1 OR r.IdentityID <> '')
                    UNION ALL
                    SELECT i.ItemID, i.ColorID, i.SizeID, i.AbcID, i.LotID, IF(vAdj = 1, i.IdentityID, ''), i.IvmAcctID, 0,
                           IF(i.IsInput, 1, -1) * i.QtyUM1, IF(i.IsInput, 1, -1) * i.CostAmt
                      FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
                     WHERE e.DocumentDate <= DATE(IFNULL(Date2, NOW())) AND e.iData IN (1, IFNULL(iData, e.iData)) AND i.StoreID = StoreID
                       AND CASE vAdj WHEN 1 THEN EXISTS (SELECT 1 FROM IM_tblRecordItem r WHERE r.MRowID = vRec AND r.IdentityID <> ''
                                                            AND r.IdentityID = i.IdentityID)
                                     WHEN 2 THEN EXISTS (SELECT 1 FROM IM_tblRecordItem r WHERE r.MRowID = vRec AND r.ItemID = i.ItemID
                                                            AND r.ColorID = i.ColorID AND r.SizeID = i.SizeID)
                                     ELSE vRec IS NOT NULL END) k
             GROUP BY k.ItemID, k.ColorID, k.SizeID, k.AbcID, k.LotID, k.IdentityID) d
     WHERE d.Dif <> 0;
    CALL IM_spViewBal_Out();
END //

-- Revaluation of the stock of BranchID (store StoreID, or every store) at Date2 to the costs of the latest approved cost sheet
-- (IM_tblEvalute, period of Date2 or before): CostAmt what the issue takes out, the book value less the new; items not on the sheet stay.
CREATE PROCEDURE IM_spEvaluteCalc_EV(IN BranchID VARCHAR(10), IN StoreID VARCHAR(50), IN Date2 DATE, IN iData TINYINT, IN IsOnlyEV BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    DECLARE vEV VARCHAR(20) DEFAULT (SELECT v.MRowID FROM IM_tblEvalute v
                                       WHERE v.PeriodID <= DATE_FORMAT(Date2, '%Y/%m') AND (IFNULL(BranchID, '') = '' OR v.BranchID = BranchID)
                                       ORDER BY v.PeriodID DESC LIMIT 1);
    CALL IM_spViewBal(StoreID, Date2, iData);
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, b.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, b.ColorID, b.SizeID,
           b.LotID, b.StoreID, b.IvmAcctID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3,
           IFNULL(c.Factor1, 1) AS Factor1, b.QtyUM1, b.CostAmt AS CostOld, IFNULL(v.CostUM1, 0) AS CostUM1,
           ROUND(b.QtyUM1 * IFNULL(v.CostUM1, 0), 2) AS CostNew, b.CostAmt - ROUND(b.QtyUM1 * IFNULL(v.CostUM1, 0), 2) AS CostAmt,
           '' AS OffAcctID, '' AS ProjID, '' AS JobID, '' AS CostID, b.AbcID, '' AS SOMRowID, '' AS MPMRowID, '' AS MOMRowID, '' AS SODRowID,
           '' AS LocalID, '' AS IdentityID, '' AS Remark1, '' AS Remark2, '' AS ViewF3ID
      FROM IM_ttBal b LEFT JOIN CL_tblItemList c ON c.ItemID = b.ItemID
      LEFT JOIN IM_tblEvaluteItem v ON v.MRowID = vEV AND v.SessionID = '' AND v.ItemID = b.ItemID AND v.ColorID = b.ColorID AND v.SizeID = b.SizeID
     WHERE b.QtyUM1 <> 0 AND ROUND(b.QtyUM1 * IFNULL(v.CostUM1, 0), 2) <> b.CostAmt AND v.ItemID IS NOT NULL
     ORDER BY b.StoreID, b.ItemID;
END //

-- Data checks from Date1 to Date2 (iCheck 1: lines with no item or store; 2: lines going out with no value; 3: documents with no line;
-- 4: stock below zero at Date2).
CREATE PROCEDURE IM_spChecking(IN Date1 DATE, IN Date2 DATE, IN iCheck TINYINT)
BEGIN
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.Memo1, e.BranchID, IFNULL(i.ItemID, '') AS ItemID, IFNULL(i.StoreID, '') AS StoreID,
           IFNULL(i.QtyUM1, 0) AS QtyUM1, IFNULL(i.CostAmt, 0) AS CostAmt,
           CASE IFNULL(iCheck, 1) WHEN 1 THEN N'Thiếu mã hàng/kho' WHEN 2 THEN N'Xuất kho chưa có giá' WHEN 3 THEN N'Chứng từ không có dòng'
                ELSE N'Tồn kho âm' END AS Remark
      FROM GA_tblEntry e LEFT JOIN IM_tblEntryItem i ON i.MRowID = e.MRowID
     WHERE e.DocumentDate BETWEEN Date1 AND Date2
       AND e.TransID IN ('II', 'IE', 'IA', 'IT', 'IX', 'IN')
       AND CASE IFNULL(iCheck, 1)
             WHEN 1 THEN i.RowID IS NOT NULL AND (i.ItemID = '' OR i.StoreID = '')
             WHEN 2 THEN i.RowID IS NOT NULL AND NOT i.IsInput AND i.QtyUM1 <> 0 AND i.CostAmt = 0
             WHEN 3 THEN i.RowID IS NULL
             ELSE i.RowID IS NOT NULL AND IM_fnQtyBal(i.ItemID, i.ColorID, i.SizeID, i.StoreID, '', 1) < 0 END
     ORDER BY e.DocumentDate, e.DocumentID;
END //

-- ---------------------------------------------------------------- getters of IM_frmInside (II/IE)
CREATE PROCEDURE IM_spInside_Info(IN SOID VARCHAR(20), IN RSID VARCHAR(20))
BEGIN
    SELECT e.ObjectID, IFNULL(q.IEModeID, '') AS IEmodeID, e.Memo1, e.Memo2, IFNULL(q.DevReceiver, '') AS DevReceiver,
           IFNULL(q.DevAddr, '') AS DevAddr
      FROM GA_tblEntry e LEFT JOIN IM_tblRequire q ON q.MRowID = e.MRowID
     WHERE e.MRowID = IF(IFNULL(RSID, '') <> '', RSID, SOID);
END //

-- Lines (IM_ttLines2 with IM_tblEntryItem's columns) as voucher lines with their item.
CREATE PROCEDURE IM_spInsideItem_Out()
BEGIN
    SELECT q.*, IFNULL(l.LotNo, '') AS LotNo, IF(q.QtyUM1 = 0, 0, q.CostAmt / q.QtyUM1) AS CostUM1, IF(q.QtyUM2 = 0, 0, q.CostAmt / q.QtyUM2) AS CostUM2,
           IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3,
           IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3, IFNULL(c.iDecUM1, 2) AS iDecUM1, IFNULL(c.iDecUM2, 2) AS iDecUM2,
           IFNULL(c.iDecUM3, 2) AS iDecUM3, IFNULL(c.IsLotSeri, 0) AS IsLotSeri, 0 AS iLocked, '' AS RSID
      FROM IM_ttLines2 q LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID LEFT JOIN CL_tblItemLot l ON l.LotID = q.LotID
     WHERE q.QtyUM1 > 0 OR q.ItemID <> ''
     ORDER BY q.iRow;
    DROP TEMPORARY TABLE IF EXISTS IM_ttLines2;
END //

-- The lines of the requisitions (IS for IE, IR for II) picked under SessionID (or of the one whose number was typed in the box,
-- handed on as SessionID with IsLoad), less what vouchers carried out, as voucher lines.
CREATE PROCEDURE IM_spInsideItem_GRS(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttLines2;
    CREATE TEMPORARY TABLE IM_ttLines2 AS
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, r.SOMRowID, r.MPMRowID, r.MOMRowID, r.EOMRowID, r.RowID AS IRSRowID,
           r.SODRowID, r.ItemID, r.ColorID, r.SizeID, r.AbcID, r.LotID,
           IF(k.dRowID IS NOT NULL, k.QtyUM1, r.QtyUM1 - IM_fnQtyRS(r.RowID)) AS QtyUM1, IF(k.dRowID IS NOT NULL, k.QtyUM2, r.QtyUM2) AS QtyUM2,
           IF(k.dRowID IS NOT NULL, k.QtyUM3, r.QtyUM3) AS QtyUM3, CAST(0 AS DECIMAL(18,4)) AS CostAmt, r.StoreID, r.LocalID, '' AS IvmAcctID,
           '' AS OffAcctID, '' AS ProjID, '' AS JobID, '' AS CostID, r.MachineID, '' AS SpotID, r.Remark1, r.Remark2, FALSE AS IsFixed,
           FALSE AS IsImp, FALSE AS IsScale, '' AS IdentityID, '' AS RdRowID, r.ViewF3ID, r.iRow, r.RowID AS dRowID, e.DocumentID
      FROM IM_tblRequireItem r JOIN GA_tblEntry e ON e.MRowID = r.MRowID
      LEFT JOIN CZ_tblItemList k ON k.SessionID = SessionID AND k.dRowID = r.RowID
     WHERE (IFNULL(IsLoad, 0) AND (k.dRowID IS NOT NULL OR e.DocumentID = SessionID))
        OR (NOT IFNULL(IsLoad, 0) AND EXISTS (SELECT 1 FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID AND s.MRowID = r.MRowID));
    DELETE q FROM IM_ttLines2 q WHERE q.QtyUM1 <= 0;
    CALL IM_spInsideItem_Out();
END //

-- The lines a picker ticked under SessionID (CZ_tblItemList) from a source kept outside IM (sales orders: SOMRowID = mRowID).
CREATE PROCEDURE IM_spInsideItem_Pick(IN SessionID VARCHAR(20), IN IsSO BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttLines2;
    CREATE TEMPORARY TABLE IM_ttLines2 AS
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, IF(IsSO, k.mRowID, k.SOMRowID) AS SOMRowID, k.MPMRowID, k.MOMRowID,
           '' AS EOMRowID, '' AS IRSRowID, IF(k.SODRowID <> '', k.SODRowID, k.dRowID) AS SODRowID, k.ItemID, k.ColorID, k.SizeID, k.AbcID,
           k.LotID, k.QtyUM1, k.QtyUM2, k.QtyUM3, CAST(0 AS DECIMAL(18,4)) AS CostAmt, k.StoreID, k.LocalID, k.IvmAcctID, '' AS OffAcctID,
           '' AS ProjID, '' AS JobID, '' AS CostID, '' AS MachineID, '' AS SpotID, '' AS Remark1, '' AS Remark2, FALSE AS IsFixed,
           FALSE AS IsImp, FALSE AS IsScale, '' AS IdentityID, '' AS RdRowID, k.ViewF3ID, 0 AS iRow
      FROM CZ_tblItemList k WHERE k.SessionID = SessionID AND k.ItemID <> '';
    CALL IM_spInsideItem_Out();
END //

-- The picker's lines (IsLoad 0): those of the orders ticked under SessionID (mRowID, dRowID: order and line); IsLoad 1: those it kept,
-- as a requisition's lines for TransIV IS or IR, else as a voucher's. A number typed in the box comes as SessionID with IsLoad 1: every
-- line of the order of that number is ticked (IM_spRequireItem_Ticked clears them after).
CREATE PROCEDURE IM_spInsideItem_GSO(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttPick;
    CREATE TEMPORARY TABLE IM_ttPick AS
        SELECT d.MRowID AS mRowID, d.RowID AS dRowID, o.OrderID AS DocumentID, d.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, d.ColorID,
               d.SizeID, d.AbcID, d.StoreID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, d.QtyUM1, d.QtyUM2, d.QtyUM3
          FROM SM_tblOrderItem d JOIN SM_tblOrder o ON o.MRowID = d.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
         WHERE EXISTS (SELECT 1 FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID AND s.MRowID = d.MRowID) OR o.OrderID = SessionID;
    INSERT INTO CZ_tblItemList (SessionID, mRowID, dRowID, ItemID, ColorID, SizeID, AbcID, StoreID, QtyUM1, QtyUM2, QtyUM3)
    SELECT SessionID, p.mRowID, p.dRowID, p.ItemID, p.ColorID, p.SizeID, p.AbcID, p.StoreID, p.QtyUM1, p.QtyUM2, p.QtyUM3
      FROM IM_ttPick p WHERE IFNULL(IsLoad, 0) AND p.DocumentID = SessionID;
    CALL IM_spRequireItem_Ticked(SessionID, IF(TransIV IN ('IS', 'IR'), 'SO', ''), IsLoad);
END //

-- The BOM picker of an issue (IE): IsLoad 0, the lines of the internal receipts (II) ticked under SessionID, each with its receipt's
-- number (IIID) and the version of its product's norm (VerID), MRowID the line; IsLoad 1, the materials of the lines it kept (CZ's
-- mRowID, with the version chosen in AbcID) by that version of the norm, for the line's quantity, as issue lines.
CREATE PROCEDURE IM_spInsideItem_GII(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttLines2;
    IF IFNULL(IsLoad, 0) THEN
        CREATE TEMPORARY TABLE IM_ttLines2 AS
        SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, i.SOMRowID, i.MPMRowID, i.MOMRowID, '' AS EOMRowID, '' AS IRSRowID,
               i.SODRowID, m.MItemID AS ItemID, m.MColorID AS ColorID, m.MSizeID AS SizeID, '' AS AbcID, '' AS LotID,
               CAST(i.QtyUM1 * m.QtyUM1 * (1 + m.LossPer / 100) AS DECIMAL(18,4)) AS QtyUM1,
               CAST(i.QtyUM1 * m.QtyUM2 * (1 + m.LossPer / 100) AS DECIMAL(18,4)) AS QtyUM2,
               CAST(i.QtyUM1 * m.QtyUM3 * (1 + m.LossPer / 100) AS DECIMAL(18,4)) AS QtyUM3, CAST(0 AS DECIMAL(18,4)) AS CostAmt,
               IFNULL(c.StoreID, '') AS StoreID, '' AS LocalID, IFNULL(c.IvmAcctID, '') AS IvmAcctID, '' AS OffAcctID, '' AS ProjID, '' AS JobID,
               '' AS CostID, '' AS MachineID, '' AS SpotID, '' AS Remark1, '' AS Remark2, FALSE AS IsFixed, FALSE AS IsImp, FALSE AS IsScale,
               '' AS IdentityID, '' AS RdRowID, i.ViewF3ID, ROW_NUMBER() OVER (ORDER BY i.iRow, m.iRow) AS iRow
          FROM CZ_tblItemList k JOIN IM_tblEntryItem i ON i.RowID = k.mRowID
          JOIN MM_tblNormM m ON m.MRowID = MM_fnNormID(i.ItemID, i.ColorID, i.SizeID, k.AbcID) LEFT JOIN CL_tblItemList c ON c.ItemID = m.MItemID
         WHERE k.SessionID = SessionID;
    ELSE
        CREATE TEMPORARY TABLE IM_ttLines2 AS
        SELECT i.RowID, i.RowID AS MRowID, i.SOMRowID, i.MPMRowID, i.MOMRowID, i.EOMRowID, i.IRSRowID, i.SODRowID, i.ItemID, i.ColorID, i.SizeID,
               i.AbcID, i.LotID, i.QtyUM1, i.QtyUM2, i.QtyUM3, i.CostAmt, i.StoreID, i.LocalID, i.IvmAcctID, i.OffAcctID, i.ProjID, i.JobID,
               i.CostID, i.MachineID, i.SpotID, i.Remark1, i.Remark2, i.IsFixed, i.IsImp, i.IsScale, i.IdentityID, i.RdRowID, i.ViewF3ID, i.iRow,
               e.DocumentID AS IIID, IFNULL((SELECT n.VerID FROM MM_tblNorm n WHERE n.MRowID = MM_fnNormID(i.ItemID, i.ColorID, i.SizeID, '')), '') AS VerID
          FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
         WHERE e.TransID = 'II' AND EXISTS (SELECT 1 FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID AND s.MRowID = i.MRowID);
    END IF;
    CALL IM_spInsideItem_Out();
END //

-- The lines of the identity labels scanned under SessionID (SS_frmIdentityRget, SS_frmIdentityWget: SS_tmpIdentity, a line a label with
-- its item, store, place and weighed quantities) and of the scale (SS_tmpItemScale, weighed lines: IsScale; the item is the first part
-- of ViewI3ID).
CREATE PROCEDURE IM_spInsideItem_GSS(IN SessionID VARCHAR(20))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttLines2;
    CREATE TEMPORARY TABLE IM_ttLines2 AS
    SELECT CAST(LEFT(REPLACE(UUID(), '-', ''), 20) AS CHAR(20)) AS RowID, CAST('' AS CHAR(20)) AS MRowID, s.SOmRowID AS SOMRowID,
           CAST('' AS CHAR(20)) AS MPMRowID, CAST('' AS CHAR(20)) AS MOMRowID, CAST('' AS CHAR(20)) AS EOMRowID, CAST('' AS CHAR(20)) AS IRSRowID,
           CAST('' AS CHAR(20)) AS SODRowID, l.ItemID, CAST('' AS CHAR(50)) AS ColorID, CAST('' AS CHAR(50)) AS SizeID, s.AbcID,
           CAST('' AS CHAR(50)) AS LotID, s.QtyUM1, s.QtyUM2, s.QtyUM3, CAST(0 AS DECIMAL(18,4)) AS CostAmt, s.StoreID, s.LocalID,
           IF(s.IvmAcctID = '', IFNULL(c.IvmAcctID, ''), s.IvmAcctID) AS IvmAcctID, CAST('' AS CHAR(50)) AS OffAcctID, CAST('' AS CHAR(50)) AS ProjID,
           CAST('' AS CHAR(50)) AS JobID, CAST('' AS CHAR(50)) AS CostID, CAST('' AS CHAR(50)) AS MachineID, CAST('' AS CHAR(50)) AS SpotID,
           CAST('' AS CHAR(250)) AS Remark1, CAST('' AS CHAR(250)) AS Remark2, FALSE AS IsFixed, FALSE AS IsImp, TRUE AS IsScale, s.IdentityID,
           s.RdRowID, CAST('' AS CHAR(50)) AS ViewF3ID, CAST(ROW_NUMBER() OVER (ORDER BY s.CreatedDate, s.IdentityID) AS SIGNED) AS iRow
      FROM SS_tmpIdentity s JOIN SS_tblIdentityList l ON l.IdentityID = s.IdentityID LEFT JOIN CL_tblItemList c ON c.ItemID = l.ItemID
     WHERE s.SessionID = SessionID;
    INSERT INTO IM_ttLines2 (RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, EOMRowID, IRSRowID, SODRowID, ItemID, ColorID, SizeID, AbcID, LotID,
           QtyUM1, QtyUM2, QtyUM3, CostAmt, StoreID, LocalID, IvmAcctID, OffAcctID, ProjID, JobID, CostID, MachineID, SpotID, Remark1, Remark2,
           IsFixed, IsImp, IsScale, IdentityID, RdRowID, ViewF3ID, iRow)
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20), '', '', '', '', '', '', '', SUBSTRING_INDEX(s.ViewI3ID, '|', 1), '', '', s.AbcID, '', s.QtyUM1,
           s.QtyUM2, s.QtyUM3, 0, s.StoreID, s.LocalID, '', '', '', '', '', '', '', '', '', 0, 0, 1, '', s.RdRowID, '', s.RowNo
      FROM SS_tmpItemScale s WHERE s.SessionID = SessionID AND s.ViewI3ID <> '';
    CALL IM_spInsideItem_Out();
END //

-- The lines of document DataID (a voucher, an adjustment or a transfer's stock lines) as new lines of the voucher being entered.
CREATE PROCEDURE IM_spInsideItem_IHR(IN DataID VARCHAR(20), IN EntryID VARCHAR(20), IN TransID2 VARCHAR(10))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttLines2;
    CREATE TEMPORARY TABLE IM_ttLines2 AS
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, i.SOMRowID, i.MPMRowID, i.MOMRowID, i.EOMRowID, i.IRSRowID, i.SODRowID,
           i.ItemID, i.ColorID, i.SizeID, i.AbcID, i.LotID, i.QtyUM1, i.QtyUM2, i.QtyUM3, i.CostAmt, i.StoreID, i.LocalID, i.IvmAcctID,
           i.OffAcctID, i.ProjID, i.JobID, i.CostID, i.MachineID, i.SpotID, i.Remark1, i.Remark2, i.IsFixed, i.IsImp, i.IsScale, i.IdentityID,
           i.RdRowID, i.ViewF3ID, i.iRow
      FROM IM_tblEntryItem i WHERE i.MRowID = DataID;
    CALL IM_spInsideItem_Out();
END //

CREATE PROCEDURE IM_spInsideItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @IM_sql = CONCAT('SELECT s.*, IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2 FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_IM_tmpEntryItem'), '`', '``'), '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE IM_stmt FROM @IM_sql;
    EXECUTE IM_stmt;
    DEALLOCATE PREPARE IM_stmt;
END //

-- MM's clean-up vouchers stage their lines through IM_spInsideTmp_Save.
CREATE PROCEDURE IM_spInsideItem_Save1(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN SOMRowID VARCHAR(20), IN MPMRowID VARCHAR(20),
    IN MOMRowID VARCHAR(20), IN EOMRowID VARCHAR(20), IN IRSRowID VARCHAR(20), IN SODRowID VARCHAR(20), IN ItemID VARCHAR(50),
    IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN AbcID VARCHAR(50), IN LotID VARCHAR(50), IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4),
    IN QtyUM3 DECIMAL(18,4), IN CostAmt DECIMAL(18,4), IN StoreID VARCHAR(50), IN LocalID VARCHAR(50), IN IvmAcctID VARCHAR(50),
    IN OffAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN MachineID VARCHAR(50), IN SpotID VARCHAR(50),
    IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN IsFixed BOOLEAN, IN IsImp BOOLEAN, IN ViewF3ID VARCHAR(50), IN iRow INT,
    IN RowState VARCHAR(10))
BEGIN
    CALL IM_spInsideTmp_Save(SessionID, RowID, '', SOMRowID, MPMRowID, MOMRowID, EOMRowID, IRSRowID, SODRowID, ItemID, ColorID, SizeID, AbcID,
         LotID, QtyUM1, QtyUM2, QtyUM3, CostAmt, StoreID, LocalID, IvmAcctID, OffAcctID, ProjID, JobID, CostID, MachineID, SpotID, Remark1,
         Remark2, IsFixed, IsImp, 0, '', '', ViewF3ID, NULL, iRow, RowState);
END //

-- The vouchers from Date1 to Date2 for the Excel sheet (IsItem: one row a line, else a row a voucher), as z<OutputName>_IM_InsideExcel.
CREATE PROCEDURE IM_spInsideExcel_Get(IN Date1 DATE, IN Date2 DATE, IN IsItem BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.Memo1, e.ObjectID, e.BranchID, IF(IsItem, i.ItemID, '') AS ItemID,
           IF(IsItem, i.StoreID, '') AS StoreID, SUM(i.QtyUM1) AS QtyUM1, SUM(i.CostAmt) AS CostAmt
      FROM GA_tblEntry e JOIN IM_tblEntryItem i ON i.MRowID = e.MRowID
     WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND e.TransID IN ('II', 'IE')
     GROUP BY e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.Memo1, e.ObjectID, e.BranchID, IF(IsItem, i.RowID, '')
     ORDER BY e.DocumentDate, e.DocumentID;
END //

-- Makes vouchers of TransID from the sheet that AP_ImportExcel saved as z<OutputName>_IM_InsideExcel (DocumentID, DocumentDate,
-- Memo1, ObjectID, ItemID, StoreID, IvmAcctID, QtyUM1, CostAmt): one voucher a DocumentID.
CREATE PROCEDURE IM_spInsideExcel_Save(IN TransID VARCHAR(10), IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SET @IM_t = REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_IM_InsideExcel'), '`', '``');
    SET @IM_sql = CONCAT('CREATE TEMPORARY TABLE IM_ttXls AS SELECT x.* FROM `', @IM_t, '` x');
    DROP TEMPORARY TABLE IF EXISTS IM_ttXls;
    PREPARE IM_stmt FROM @IM_sql; EXECUTE IM_stmt; DEALLOCATE PREPARE IM_stmt;
    DROP TEMPORARY TABLE IF EXISTS IM_ttDoc2;
    CREATE TEMPORARY TABLE IM_ttDoc2 AS
    SELECT x.DocumentID, MIN(x.DocumentDate) AS DocumentDate, MIN(x.Memo1) AS Memo1, MIN(x.ObjectID) AS ObjectID,
           LEFT(REPLACE(UUID(), '-', ''), 20) AS MRowID
      FROM IM_ttXls x GROUP BY x.DocumentID;
    INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, EntryTime, Memo1, ObjectID, TransID, CreatorID)
    SELECT d.MRowID, d.DocumentID, d.DocumentDate, NOW(), IFNULL(d.Memo1, ''), IFNULL(d.ObjectID, ''), TransID, IFNULL(CreatorID, '') FROM IM_ttDoc2 d;
    INSERT INTO IM_tblEntry (MRowID) SELECT d.MRowID FROM IM_ttDoc2 d;
    INSERT INTO IM_tblEntryItem (RowID, MRowID, ItemID, StoreID, IvmAcctID, QtyUM1, CostAmt, IsInput)
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20), d.MRowID, x.ItemID, IFNULL(x.StoreID, ''), IFNULL(x.IvmAcctID, ''), IFNULL(x.QtyUM1, 0),
           IFNULL(x.CostAmt, 0), TransID = 'II'
      FROM IM_ttXls x JOIN IM_ttDoc2 d ON d.DocumentID = x.DocumentID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttXls;
    DROP TEMPORARY TABLE IF EXISTS IM_ttDoc2;
END //

DELIMITER ;

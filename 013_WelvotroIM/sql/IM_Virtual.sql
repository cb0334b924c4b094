-- IM's provisional stock (IM19) and safety stock (IM20): for each item, the stock at Date2 (D) and what the open orders dated up to
-- Date2 will add or take: purchase orders (PO, +) less IM's receipts from them, products of production orders (MF, +) less their
-- receipts, materials of production orders (ME, -) less their issues, sales orders (SO, -; 2: the reserving lines only) less IM's
-- issues for them. An IM line belongs to an order by SOMRowID (PO, SO) or MOMRowID (MO). VQtyUM1 = D + PO + MF - ME - SO.

DELIMITER //

CREATE PROCEDURE IM_spRpt_Virtual(IN SessionID VARCHAR(50), IN Date2 DATE, IN BranchID VARCHAR(10), IN iData TINYINT, IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN IsPO BOOLEAN, IN IsMF BOOLEAN, IN IsME BOOLEAN, IN IsSO TINYINT)
BEGIN
    CALL IM_spRpt_Lines(SessionID, Date2, BranchID, iData, '', StoreID, '', ItemGrpID, ItemID, '', '', '', 0, 0, 0, 0, 0, 0, 0);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOrd;
    CREATE TEMPORARY TABLE IM_ttOrd (ItemID VARCHAR(50), Kind CHAR(2), Qty DECIMAL(18,4));
    IF IFNULL(IsPO, 0) THEN
        INSERT INTO IM_ttOrd SELECT d.ItemID, 'PO', d.QtyUM1 - IFNULL((SELECT SUM(r.QtyUM1) FROM IM_ttRpt r JOIN IM_tblEntryItem x ON x.RowID = r.RowID
                                          WHERE r.IsInput AND x.SOMRowID = d.MRowID AND r.ItemID = d.ItemID), 0)
          FROM PM_tblOrderItem d JOIN PM_tblOrder o ON o.MRowID = d.MRowID WHERE o.OrderDate <= Date2;
    END IF;
    IF IFNULL(IsMF, 0) THEN
        INSERT INTO IM_ttOrd SELECT f.FItemID, 'MF', f.QtyUM1 - IFNULL((SELECT SUM(r.QtyUM1) FROM IM_ttRpt r JOIN IM_tblEntryItem x ON x.RowID = r.RowID
                                          WHERE r.IsInput AND x.MOMRowID = f.MRowID AND r.ItemID = f.FItemID), 0)
          FROM MM_tblOrderF f JOIN MM_tblOrder o ON o.MRowID = f.MRowID WHERE o.OrderDate <= Date2 AND o.iClosed = 0 AND NOT f.IsScrap;
    END IF;
    IF IFNULL(IsME, 0) THEN
        INSERT INTO IM_ttOrd SELECT m.MItemID, 'ME', m.QtyUM1 - IFNULL((SELECT SUM(r.QtyUM1) FROM IM_ttRpt r JOIN IM_tblEntryItem x ON x.RowID = r.RowID
                                          WHERE NOT r.IsInput AND x.MOMRowID = m.MRowID AND r.ItemID = m.MItemID), 0)
          FROM MM_tblOrderM m JOIN MM_tblOrder o ON o.MRowID = m.MRowID WHERE o.OrderDate <= Date2 AND o.iClosed = 0;
    END IF;
    IF IFNULL(IsSO, 0) > 0 THEN
        INSERT INTO IM_ttOrd SELECT d.ItemID, 'SO', d.QtyUM1 - IFNULL((SELECT SUM(r.QtyUM1) FROM IM_ttRpt r JOIN IM_tblEntryItem x ON x.RowID = r.RowID
                                          WHERE NOT r.IsInput AND x.SOMRowID = d.MRowID AND r.ItemID = d.ItemID), 0)
          FROM SM_tblOrderItem d JOIN SM_tblOrder o ON o.MRowID = d.MRowID WHERE DATE(o.OrderDate) <= Date2 AND (IsSO = 1 OR d.IsReserve);
    END IF;
    DELETE o FROM IM_ttOrd o WHERE o.Qty <= 0 OR NOT IM_fnIn(SessionID, 'CLI', o.ItemID, ItemID)
        OR NOT IM_fnIn(SessionID, 'CLIG', IFNULL((SELECT c.ItemGrpID FROM CL_tblItemList c WHERE c.ItemID = o.ItemID), ''), ItemGrpID);
    DROP TEMPORARY TABLE IF EXISTS IM_ttVir;
    CREATE TEMPORARY TABLE IM_ttVir AS
    SELECT k.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.ItemGrpID, '') AS ItemGrpID, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL((SELECT SUM(IF(r.IsInput, 1, -1) * r.QtyUM1) FROM IM_ttRpt r WHERE r.ItemID = k.ItemID), 0) AS DQtyUM1,
           IFNULL((SELECT SUM(IF(r.IsInput, 1, -1) * r.CostAmt) FROM IM_ttRpt r WHERE r.ItemID = k.ItemID), 0) AS DCostAmt,
           IFNULL((SELECT SUM(o.Qty) FROM IM_ttOrd o WHERE o.ItemID = k.ItemID AND o.Kind = 'PO'), 0) AS POQtyUM1,
           IFNULL((SELECT SUM(o.Qty) FROM IM_ttOrd o WHERE o.ItemID = k.ItemID AND o.Kind = 'MF'), 0) AS MFQtyUM1,
           IFNULL((SELECT SUM(o.Qty) FROM IM_ttOrd o WHERE o.ItemID = k.ItemID AND o.Kind = 'ME'), 0) AS MEQtyUM1,
           IFNULL((SELECT SUM(o.Qty) FROM IM_ttOrd o WHERE o.ItemID = k.ItemID AND o.Kind = 'SO'), 0) AS SOQtyUM1
      FROM (SELECT r.ItemID FROM IM_ttRpt r UNION SELECT o.ItemID FROM IM_ttOrd o) k LEFT JOIN CL_tblItemList c ON c.ItemID = k.ItemID;
    ALTER TABLE IM_ttVir ADD VQtyUM1 DECIMAL(18,4) NOT NULL DEFAULT 0, ADD DCostUM1 DECIMAL(18,4) NOT NULL DEFAULT 0;
    UPDATE IM_ttVir v SET v.VQtyUM1 = v.DQtyUM1 + v.POQtyUM1 + v.MFQtyUM1 - v.MEQtyUM1 - v.SOQtyUM1,
                          v.DCostUM1 = IF(v.DQtyUM1 = 0, 0, v.DCostAmt / v.DQtyUM1);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOrd;
    DROP TEMPORARY TABLE IF EXISTS IM_ttRpt;
END //

CREATE PROCEDURE IM_rpt19Virtual(IN SessionID VARCHAR(50), IN Date2 DATE, IN BranchID VARCHAR(10), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN IsPO BOOLEAN, IN IsMF BOOLEAN, IN IsME BOOLEAN, IN IsSO TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Virtual(SessionID, Date2, BranchID, iData, StoreID, ItemGrpID, ItemID, IsPO, IsMF, IsME, IsSO);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS SELECT v.* FROM IM_ttVir v
     WHERE v.DQtyUM1 <> 0 OR v.POQtyUM1 <> 0 OR v.MFQtyUM1 <> 0 OR v.MEQtyUM1 <> 0 OR v.SOQtyUM1 <> 0;
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp19Virtual2');
    SELECT o.* FROM IM_ttOut o ORDER BY o.ItemID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    DROP TEMPORARY TABLE IF EXISTS IM_ttVir;
END //

-- Against the limits of the stock limit sheets (IML) in force at Date2, per item (iItem 1) or item group (2), on quantity
-- (iValue 1: the provisional quantity) or value (2: the stock's value): iLimit 1 those under their minimum, 2 those over their
-- maximum, 3 either. ShortValue: what is missing to the minimum; OverValue: what passes the maximum.
CREATE PROCEDURE IM_rpt20Safety(IN SessionID VARCHAR(50), IN Date2 DATE, IN BranchID VARCHAR(10), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN iLimit TINYINT, IN iValue TINYINT, IN iItem TINYINT,
    IN IsPO BOOLEAN, IN IsMF BOOLEAN, IN IsME BOOLEAN, IN IsSO TINYINT, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Virtual(SessionID, Date2, BranchID, iData, StoreID, ItemGrpID, ItemID, IsPO, IsMF, IsME, IsSO);
    DROP TEMPORARY TABLE IF EXISTS IM_ttLim;
    CREATE TEMPORARY TABLE IM_ttLim AS
    SELECT IF(IFNULL(iItem, 1) = 2, i.ItemGrpID, i.ItemID) AS LimitID, MAX(i.MinQty) AS MinQty, MAX(i.MaxQty) AS MaxQty,
           MAX(i.MinAmt) AS MinAmt, MAX(i.MaxAmt) AS MaxAmt
      FROM IM_tblSafetyStockItem i JOIN IM_tblSafetyStock s ON s.MRowID = i.MRowID
     WHERE i.SessionID = '' AND Date2 BETWEEN IFNULL(s.Date1, Date2) AND IFNULL(s.Date2, Date2) AND IM_fnIn(SessionID, 'CLS', s.StoreID, StoreID)
       AND IF(IFNULL(iItem, 1) = 2, i.ItemID = '', i.ItemID <> '')
     GROUP BY IF(IFNULL(iItem, 1) = 2, i.ItemGrpID, i.ItemID);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT x.*, GREATEST(x.MinLimit - x.StockValue, 0) AS ShortValue, GREATEST(x.StockValue - x.MaxLimit, 0) AS OverValue
      FROM (SELECT l.LimitID, IF(IFNULL(iItem, 1) = 2, MAX(v.ItemGrpID), MAX(v.ItemID)) AS ItemID,
                   IF(IFNULL(iItem, 1) = 2, MAX(g.ItemGrpName1), MAX(v.ItemName1)) AS ItemName1, l.LimitID AS ItemGrpID, MAX(v.UMID1) AS UMID1,
                   IFNULL(SUM(v.DQtyUM1), 0) AS DQtyUM1, IFNULL(SUM(v.DCostAmt), 0) AS DCostAmt, IFNULL(SUM(v.POQtyUM1), 0) AS POQtyUM1,
                   IFNULL(SUM(v.MFQtyUM1), 0) AS MFQtyUM1, IFNULL(SUM(v.MEQtyUM1), 0) AS MEQtyUM1, IFNULL(SUM(v.SOQtyUM1), 0) AS SOQtyUM1,
                   IFNULL(SUM(v.VQtyUM1), 0) AS VQtyUM1, IF(iValue = 2, l.MinAmt, l.MinQty) AS MinLimit, IF(iValue = 2, l.MaxAmt, l.MaxQty) AS MaxLimit,
                   IF(iValue = 2, IFNULL(SUM(v.DCostAmt), 0), IFNULL(SUM(v.VQtyUM1), 0)) AS StockValue
              FROM IM_ttLim l LEFT JOIN IM_ttVir v ON IF(IFNULL(iItem, 1) = 2, v.ItemGrpID, v.ItemID) = l.LimitID
              LEFT JOIN CL_tblItemGrp g ON g.ItemGrpID = l.LimitID
             GROUP BY l.LimitID, l.MinQty, l.MaxQty, l.MinAmt, l.MaxAmt) x
     WHERE (IFNULL(iLimit, 3) IN (1, 3) AND x.StockValue < x.MinLimit) OR (IFNULL(iLimit, 3) IN (2, 3) AND x.MaxLimit > 0 AND x.StockValue > x.MaxLimit);
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp20Safety');
    SELECT o.* FROM IM_ttOut o ORDER BY o.LimitID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    DROP TEMPORARY TABLE IF EXISTS IM_ttLim;
    DROP TEMPORARY TABLE IF EXISTS IM_ttVir;
END //

DELIMITER ;

DELIMITER //

-- The age at Date2 of each item's stock (per account and store): iDate 1 from its last receipt other than a transfer (bought or
-- made), 2 from its last receipt of any kind, 3 per lot and place from the lot's making date (its first receipt when it has none),
-- 4 per identity code from its first receipt. AgeDays: the days from that date to Date2.
CREATE PROCEDURE IM_rpt24Aged(IN SessionID VARCHAR(50), IN Date2 DATE, IN IvmAcctID VARCHAR(250), IN StoreID VARCHAR(250),
    IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN iDate TINYINT, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Lines(SessionID, Date2, NULL, iData, IvmAcctID, StoreID, '', ItemGrpID, ItemID, '', '', '', 1, 1, IFNULL(iDate, 1) >= 3, 0, 0, 0,
         IFNULL(iDate, 1) = 3);
    IF IFNULL(iDate, 1) = 4 THEN
        UPDATE IM_ttRpt r JOIN IM_tblEntryItem x ON x.RowID = r.RowID SET r.LotID = x.IdentityID;
    END IF;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT t.*, IF(t.DQtyUM1 = 0, 0, t.DCostAmt / t.DQtyUM1) AS DCostUM1, IF(t.DQtyUM2 = 0, 0, t.DCostAmt / t.DQtyUM2) AS DCostUM2,
           IF(t.DQtyUM3 = 0, 0, t.DCostAmt / t.DQtyUM3) AS DCostUM3, DATEDIFF(Date2, t.AgedDate) AS AgeDays
      FROM (SELECT r.ItemID, MAX(r.ItemName1) AS ItemName1, MAX(r.ItemGrpID) AS ItemGrpID, MAX(r.UMID1) AS UMID1, MAX(r.UMID2) AS UMID2,
                   MAX(r.UMID3) AS UMID3, r.IvmAcctID, r.StoreID, r.LocalID, r.LotID, IFNULL(MAX(l.LotNo), r.LotID) AS LotNo,
                   MAX(l.MfdDate) AS MfdDate, MAX(l.ExpDate) AS ExpDate,
                   SUM(IF(r.IsInput, 1, -1) * r.QtyUM1) AS DQtyUM1, SUM(IF(r.IsInput, 1, -1) * r.QtyUM2) AS DQtyUM2,
                   SUM(IF(r.IsInput, 1, -1) * r.QtyUM3) AS DQtyUM3, SUM(IF(r.IsInput, 1, -1) * r.CostAmt) AS DCostAmt,
                   CASE IFNULL(iDate, 1)
                        WHEN 1 THEN MAX(IF(r.IsInput AND r.TransID NOT IN ('IT', 'IX', 'IN'), r.DocumentDate, NULL))
                        WHEN 2 THEN MAX(IF(r.IsInput, r.DocumentDate, NULL))
                        WHEN 3 THEN IFNULL(DATE(MAX(l.MfdDate)), MIN(IF(r.IsInput, r.DocumentDate, NULL)))
                        ELSE MIN(IF(r.IsInput, r.DocumentDate, NULL)) END AS AgedDate
              FROM IM_ttRpt r LEFT JOIN CL_tblItemLot l ON l.LotID = r.LotID AND r.LotID <> ''
             GROUP BY r.ItemID, r.IvmAcctID, r.StoreID, r.LocalID, r.LotID) t
     WHERE t.DQtyUM1 <> 0 OR t.DCostAmt <> 0;
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp24Aged2');
    SELECT o.* FROM IM_ttOut o ORDER BY o.ItemID, o.IvmAcctID, o.StoreID, o.LocalID, o.LotID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    DROP TEMPORARY TABLE IF EXISTS IM_ttRpt;
END //

-- The turnover of each item's stock from Date1 to Date2: the average stock (AvgAmt, the mean of the opening and closing value), the
-- value in (BCostAmt) or out (CCostAmt) over it (iCycle 1: in, 2: out) as Cycle, and the days one turn takes (CycleDays).
CREATE PROCEDURE IM_rpt25Cycle(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN BranchID VARCHAR(10), IN IvmAcctID VARCHAR(250),
    IN StoreID VARCHAR(250), IN ItemGrpID VARCHAR(250), IN ItemID VARCHAR(250), IN iData TINYINT, IN iCycle TINYINT, IN IsBranch BOOLEAN,
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spRpt_Lines(SessionID, Date2, BranchID, iData, IvmAcctID, StoreID, '', ItemGrpID, ItemID, '', '', '', 0, 0, 0, 0, 0, 0, 0);
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT y.*, IF(y.Cycle = 0, 0, (DATEDIFF(Date2, Date1) + 1) / y.Cycle) AS CycleDays
      FROM (SELECT x.*, (x.ACostAmt + x.DCostAmt) / 2 AS AvgAmt, (x.AQtyUM1 + x.DQtyUM1) / 2 AS AvgQtyUM1,
                   IF(x.ACostAmt + x.DCostAmt = 0, 0, IF(IFNULL(iCycle, 2) = 1, x.BCostAmt, x.CCostAmt) / ((x.ACostAmt + x.DCostAmt) / 2)) AS Cycle
              FROM (SELECT t.*, t.AQtyUM1 + t.BQtyUM1 - t.CQtyUM1 AS DQtyUM1, t.ACostAmt + t.BCostAmt - t.CCostAmt AS DCostAmt
                      FROM (SELECT r.ItemID, MAX(r.ItemName1) AS ItemName1, MAX(r.ItemGrpID) AS ItemGrpID, MAX(r.UMID1) AS UMID1,
                                   SUM(IF(r.DocumentDate < Date1, IF(r.IsInput, 1, -1) * r.QtyUM1, 0)) AS AQtyUM1,
                                   SUM(IF(r.DocumentDate < Date1, IF(r.IsInput, 1, -1) * r.CostAmt, 0)) AS ACostAmt,
                                   SUM(IF(r.DocumentDate >= Date1 AND r.IsInput, r.QtyUM1, 0)) AS BQtyUM1,
                                   SUM(IF(r.DocumentDate >= Date1 AND r.IsInput, r.CostAmt, 0)) AS BCostAmt,
                                   SUM(IF(r.DocumentDate >= Date1 AND NOT r.IsInput, r.QtyUM1, 0)) AS CQtyUM1,
                                   SUM(IF(r.DocumentDate >= Date1 AND NOT r.IsInput, r.CostAmt, 0)) AS CCostAmt
                              FROM IM_ttRpt r GROUP BY r.ItemID) t) x) y;
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp25Cycle2');
    SELECT o.* FROM IM_ttOut o ORDER BY o.ItemID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    DROP TEMPORARY TABLE IF EXISTS IM_ttRpt;
END //

DELIMITER ;

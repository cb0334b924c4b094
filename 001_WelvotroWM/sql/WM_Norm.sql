-- Material norms of sales orders (WM_clsNormSO, WM_frmNormSO) and sales invoices (WM_clsNormSI, WM_frmNormSI): the material lines
-- of each order line (SODRowID), staged under a save's SessionID in WM_tblNormTmp, then kept in WM_tblNormSO / WM_tblNormSI.

CREATE TABLE WM_tblNormTmp (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    SIMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    SOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID     VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt   DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    KEY (SessionID)
);

CREATE TABLE WM_tblNormSO (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    SOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID     VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt   DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    KEY (SOMRowID)
);

-- An invoice's norm lines also keep the debt voucher (DebtID) they were put on.
CREATE TABLE WM_tblNormSI (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    SIMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    SOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    DebtID    VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID     VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt   DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    KEY (SIMRowID)
);

DELIMITER //

-- One staged line of a save (both screens' ItemSave through TableSave).
CREATE PROCEDURE WM_spNormTmp_Save(IN SessionID VARCHAR(20), IN SIMRowID VARCHAR(20), IN SOMRowID VARCHAR(20), IN SODRowID VARCHAR(20),
    IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN AbcID VARCHAR(50), IN QtyUM1 DECIMAL(18,4),
    IN QtyUM2 DECIMAL(18,4), IN CostUM1 DECIMAL(18,4), IN CostUM2 DECIMAL(18,4), IN CostAmt DECIMAL(18,4), IN Remark1 VARCHAR(250),
    IN Remark2 VARCHAR(250), IN iRow VARCHAR(250))
BEGIN
    INSERT INTO WM_tblNormTmp (SessionID, SIMRowID, SOMRowID, SODRowID, ItemID, ColorID, SizeID, AbcID, QtyUM1, QtyUM2, CostUM1, CostUM2,
        CostAmt, Remark1, Remark2, iRow)
    VALUES (SessionID, IFNULL(SIMRowID, ''), IFNULL(SOMRowID, ''), IFNULL(SODRowID, ''), IFNULL(ItemID, ''), IFNULL(ColorID, ''),
        IFNULL(SizeID, ''), IFNULL(AbcID, ''), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(CostUM1, 0), IFNULL(CostUM2, 0),
        IFNULL(CostAmt, 0), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(CAST(NULLIF(iRow, '') AS SIGNED), 0));
END //

-- The order lines (SODRowID) of the staged save that hold no material with a quantity: each row returned stops the save.
CREATE PROCEDURE WM_spNormTmp_Chk(IN MRowID VARCHAR(20), IN TransID VARCHAR(10), IN SessionID VARCHAR(20))
BEGIN
    SELECT t.SOMRowID, t.SODRowID, TransID AS TransID, MRowID AS MRowID, COUNT(*) AS iLines
      FROM WM_tblNormTmp t
     WHERE t.SessionID = SessionID
     GROUP BY t.SOMRowID, t.SODRowID
    HAVING SUM(CASE WHEN t.ItemID <> '' AND t.QtyUM1 > 0 THEN 1 ELSE 0 END) = 0;
END //

CREATE PROCEDURE WM_spNormSO_Save(IN SessionID VARCHAR(20), IN SOMRowID VARCHAR(20))
BEGIN
    DELETE n FROM WM_tblNormSO n WHERE n.SOMRowID = SOMRowID;
    INSERT INTO WM_tblNormSO (SOMRowID, SODRowID, ItemID, ColorID, SizeID, AbcID, QtyUM1, QtyUM2, CostUM1, CostUM2, CostAmt, Remark1, Remark2, iRow)
    SELECT SOMRowID, t.SODRowID, t.ItemID, t.ColorID, t.SizeID, t.AbcID, t.QtyUM1, t.QtyUM2, t.CostUM1, t.CostUM2, t.CostAmt, t.Remark1,
           t.Remark2, t.iRow
      FROM WM_tblNormTmp t WHERE t.SessionID = SessionID AND t.ItemID <> '' ORDER BY t.RowID;
    DELETE t FROM WM_tblNormTmp t WHERE t.SessionID = SessionID;
END //

CREATE PROCEDURE WM_spNormSO_Del(IN SOMRowID VARCHAR(20))
BEGIN
    DELETE n FROM WM_tblNormSO n WHERE n.SOMRowID = SOMRowID;
END //

CREATE PROCEDURE WM_spNormSO_Load(IN SOMRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT n.RowID, n.SOMRowID, n.SODRowID, n.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, n.ColorID, n.SizeID, n.AbcID,
           IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2,
           IFNULL(c.IsColor, 0) AS IsColor, IFNULL(c.IsSize, 0) AS IsSize, IFNULL(c.IsAbc, 0) AS IsAbc, IFNULL(c.Factor1, 0) AS Factor1,
           n.QtyUM1, n.QtyUM2, n.CostUM1, n.CostUM2, n.CostAmt, n.Remark1, n.Remark2, n.iRow
      FROM WM_tblNormSO n LEFT JOIN CL_tblItemList c ON c.ItemID = n.ItemID
     WHERE n.SOMRowID = SOMRowID
     ORDER BY n.iRow, n.RowID;
END //

CREATE PROCEDURE WM_spNormSI_Save(IN SessionID VARCHAR(20), IN SIMRowID VARCHAR(20), IN DebtID VARCHAR(20))
BEGIN
    DELETE n FROM WM_tblNormSI n WHERE n.SIMRowID = SIMRowID;
    INSERT INTO WM_tblNormSI (SIMRowID, SOMRowID, SODRowID, DebtID, ItemID, ColorID, SizeID, AbcID, QtyUM1, QtyUM2, CostUM1, CostUM2, CostAmt,
        Remark1, Remark2, iRow)
    SELECT SIMRowID, t.SOMRowID, t.SODRowID, IFNULL(DebtID, ''), t.ItemID, t.ColorID, t.SizeID, t.AbcID, t.QtyUM1, t.QtyUM2, t.CostUM1,
           t.CostUM2, t.CostAmt, t.Remark1, t.Remark2, t.iRow
      FROM WM_tblNormTmp t WHERE t.SessionID = SessionID AND t.ItemID <> '' ORDER BY t.RowID;
    DELETE t FROM WM_tblNormTmp t WHERE t.SessionID = SessionID;
END //

CREATE PROCEDURE WM_spNormSI_Del(IN SIMRowID VARCHAR(20))
BEGIN
    DELETE n FROM WM_tblNormSI n WHERE n.SIMRowID = SIMRowID;
END //

CREATE PROCEDURE WM_spNormSI_Load(IN SIMRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT n.RowID, n.SIMRowID, n.SOMRowID, n.SODRowID, n.DebtID, n.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, n.ColorID, n.SizeID,
           n.AbcID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.iDecUM1, 0) AS iDecUM1,
           IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.Factor1, 0) AS Factor1, n.QtyUM1, n.QtyUM2, n.CostUM1, n.CostUM2, n.CostAmt,
           n.Remark1, n.Remark2, n.iRow
      FROM WM_tblNormSI n LEFT JOIN CL_tblItemList c ON c.ItemID = n.ItemID
     WHERE n.SIMRowID = SIMRowID
     ORDER BY n.iRow, n.RowID;
END //

DELIMITER ;

DELIMITER //

-- An order's norm lines worked out afresh: each product line (SODRowID) times its product's MM norm (MM_fnNormID; the material's
-- quantity per product unit plus its loss), priced by the material price lists on the order's date (WM_fnNormCost). The columns
-- are WM_spNormSO_Load's; the screen then works the second unit and the amount (AP_QtyCalc).
CREATE PROCEDURE WM_spNormSO_Calc(IN SOMRowID VARCHAR(20))
BEGIN
    SELECT 0 AS RowID, d.MRowID AS SOMRowID, d.RowID AS SODRowID, m.MItemID AS ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           m.MColorID AS ColorID, m.MSizeID AS SizeID, '' AS AbcID, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2,
           IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.IsColor, 0) AS IsColor, IFNULL(c.IsSize, 0) AS IsSize,
           IFNULL(c.IsAbc, 0) AS IsAbc, IFNULL(c.Factor1, 0) AS Factor1,
           ROUND(d.QtyUM1 * m.QtyUM1 * (1 + m.LossPer / 100), 4) AS QtyUM1, ROUND(d.QtyUM1 * m.QtyUM2 * (1 + m.LossPer / 100), 4) AS QtyUM2,
           WM_fnNormCost(m.MItemID, m.MColorID, m.MSizeID, o.BranchID, '', DATE(o.OrderDate)) AS CostUM1, 0.0 AS CostUM2, 0.0 AS CostAmt,
           d.ItemID AS Remark1, '' AS Remark2, d.iRow * 1000 + m.iRow AS iRow
      FROM SM_tblOrderItem d JOIN SM_tblOrder o ON o.MRowID = d.MRowID
      JOIN MM_tblNormM m ON m.MRowID = MM_fnNormID(d.ItemID, d.ColorID, d.SizeID, '')
      LEFT JOIN CL_tblItemList c ON c.ItemID = m.MItemID
     WHERE d.MRowID = SOMRowID
     ORDER BY d.iRow, m.iRow;
END //

-- An invoice's norm lines worked out afresh: each line's share of its order line's norm (WM_tblNormSO, in proportion to the
-- quantities, at the order's costs) or, for a line with no order norm, its product's MM norm priced on the invoice's date.
CREATE PROCEDURE WM_spNormSI_Calc(IN SIMRowID VARCHAR(20))
BEGIN
    SELECT 0 AS RowID, d.MRowID AS SIMRowID, IFNULL(b.SOMRowID, '') AS SOMRowID, IFNULL(b.SODRowID, '') AS SODRowID, '' AS DebtID,
           n.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, n.ColorID, n.SizeID, n.AbcID, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.Factor1, 0) AS Factor1,
           ROUND(n.QtyUM1 * d.QtyUM1 / so.QtyUM1, 4) AS QtyUM1, ROUND(n.QtyUM2 * d.QtyUM1 / so.QtyUM1, 4) AS QtyUM2, n.CostUM1, n.CostUM2,
           0.0 AS CostAmt, d.ItemID AS Remark1, '' AS Remark2, d.iRow * 1000 + n.iRow AS iRow
      FROM SM_tblDeliveryItem d JOIN SM_tblDeliverySub b ON b.RowID = d.RowID
      JOIN SM_tblOrderItem so ON so.RowID = b.SODRowID AND so.QtyUM1 <> 0
      JOIN WM_tblNormSO n ON n.SODRowID = b.SODRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = n.ItemID
     WHERE d.MRowID = SIMRowID
    UNION ALL
    SELECT 0, d.MRowID, IFNULL(b.SOMRowID, ''), IFNULL(b.SODRowID, ''), '', m.MItemID, IFNULL(c.ItemName1, ''), m.MColorID, m.MSizeID, '',
           IFNULL(c.UMID1, ''), IFNULL(c.UMID2, ''), IFNULL(c.iDecUM1, 0), IFNULL(c.iDecUM2, 0), IFNULL(c.Factor1, 0),
           ROUND(d.QtyUM1 * m.QtyUM1 * (1 + m.LossPer / 100), 4), ROUND(d.QtyUM1 * m.QtyUM2 * (1 + m.LossPer / 100), 4),
           WM_fnNormCost(m.MItemID, m.MColorID, m.MSizeID, e.BranchID, '', e.DocumentDate), 0.0, 0.0, d.ItemID, '', d.iRow * 1000 + m.iRow
      FROM SM_tblDeliveryItem d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
      LEFT JOIN SM_tblDeliverySub b ON b.RowID = d.RowID
      JOIN MM_tblNormM m ON m.MRowID = MM_fnNormID(d.ItemID, d.ColorID, d.SizeID, '')
      LEFT JOIN CL_tblItemList c ON c.ItemID = m.MItemID
     WHERE d.MRowID = SIMRowID AND NOT EXISTS (SELECT 1 FROM WM_tblNormSO x WHERE x.SODRowID = IFNULL(b.SODRowID, '') AND x.SODRowID <> '')
     ORDER BY iRow;
END //

DELIMITER ;

-- Applying the purchase price lists (PMZ1, PM_frmPriceReset): the lines of the orders (PO) or receipts and returns (PI, PT) of a
-- period with their cost (CostUM1) and the price that the vendor's price list (PP) gives them (CostUM, 0: none); the lines the user
-- keeps are staged under a SessionID (PM_tmpPriceReset) with their new amounts and then written, a receipt's stock cost with them.
-- The order's and receipt's own "price list" tool (PM_spOrderItem_PPM, PM_spReceiveItem_PPM) gives the lines staged under a
-- SessionID the same price, where a list has one, and returns them; the screen works out their amounts.

CREATE TABLE PM_tmpPriceReset (
    SessionID     VARCHAR(20)   NOT NULL,
    RowID         VARCHAR(20)   NOT NULL,
    CostUM        DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmt       DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmt       DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtVat    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtVat    DECIMAL(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (SessionID, RowID)
);

DELIMITER //

-- The price a price list of the vendor in currency OrglID, approved and in force on Date1, gives the item in unit UMID for a
-- quantity Qty (the tier of the highest minimum quantity not above it; the latest list first); 0 when none.
CREATE FUNCTION PM_fnPricePolicy(ObjectID VARCHAR(50), OrglID VARCHAR(10), BranchID VARCHAR(10), Date1 DATE, ItemID VARCHAR(50),
    ColorID VARCHAR(50), SizeID VARCHAR(50), UMID VARCHAR(50), Qty DECIMAL(18,4)) RETURNS DECIMAL(18,4) READS SQL DATA
BEGIN
    RETURN IFNULL((SELECT i.UnitUM FROM PM_tblPriceMatrix m JOIN PM_tblPriceMatrixItem i ON i.MRowID = m.MRowID
                    WHERE m.ObjectID = ObjectID AND m.OrglID = OrglID AND Date1 BETWEEN m.Date1 AND m.Date2 AND m.iApp >= 3
                      AND (NOT m.IsBranch OR m.BranchID = BranchID) AND i.ItemID = ItemID AND i.ColorID = ColorID AND i.SizeID = SizeID
                      AND i.UMID = UMID AND i.QtyUM <= ABS(Qty)
                    ORDER BY m.Date1 DESC, i.QtyUM DESC LIMIT 1), 0);
END //

CREATE PROCEDURE PM_spPriceReset_Get(IN TransID VARCHAR(10), IN PeriodID VARCHAR(20), IN BranchID VARCHAR(10), IN ObjectID VARCHAR(250),
    IN IsClosed BOOLEAN)
BEGIN
    SELECT q.*, IFNULL(c.ItemName1, '') AS ItemName1, q.OrglAmtBefVat + q.OrglAmtVat AS OrglAmtAftVat, q.BaseAmtBefVat + q.BaseAmtVat AS BaseAmtAftVat,
           PM_fnPricePolicy(q.ObjectID, q.OrglID, q.BranchID, q.DocumentDate, q.ItemID, q.ColorID, q.SizeID, q.UMID, q.QtyUM) AS CostUM
      FROM (SELECT i.RowID, e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, e.BranchID, e.ObjectID, e.OrglID, e.OrglRate, e.iClosed,
                   i.ItemID, i.ColorID, i.SizeID, i.UMID, i.QtyUM, i.CostUM AS CostUM1, i.OrglAmt, i.BaseAmt, i.PercentDis, i.OrglAmtDis,
                   i.BaseAmtDis, i.OrglAmtTax, i.BaseAmtTax, i.OrglAmtEcs, i.BaseAmtEcs, i.OrglAmtBefVat, i.BaseAmtBefVat, i.VatID,
                   i.OrglAmtVat, i.BaseAmtVat
              FROM GA_tblEntry e JOIN PM_tblReceiveItem i ON i.MRowID = e.MRowID
             WHERE e.TransID = TransID AND TransID IN ('PI', 'PT')
            UNION ALL
            SELECT i.RowID, o.MRowID, o.TransID, o.OrderID, o.OrderDate, o.BranchID, o.ObjectID, o.OrglID, o.OrglRate, o.iClosed,
                   i.ItemID, i.ColorID, i.SizeID, i.UMID, i.QtyUM, i.CostUM, i.OrglAmt, i.BaseAmt, i.PercentDis, i.OrglAmtDis,
                   i.BaseAmtDis, i.OrglAmtTax, i.BaseAmtTax, i.OrglAmtEcs, i.BaseAmtEcs, i.OrglAmtBefVat, i.BaseAmtBefVat, i.VatID,
                   i.OrglAmtVat, i.BaseAmtVat
              FROM PM_tblOrder o JOIN PM_tblOrderItem i ON i.MRowID = o.MRowID
             WHERE TransID = 'PO') q
      JOIN AD_tblPeriodList p ON p.PeriodID = PeriodID AND q.DocumentDate BETWEEN p.Date1 AND p.Date2
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID
     WHERE (IFNULL(BranchID, '') IN ('', '%') OR q.BranchID = BranchID) AND q.ObjectID LIKE REPLACE(IFNULL(NULLIF(ObjectID, ''), '%'), '*', '%')
       AND (IFNULL(IsClosed, 0) OR q.iClosed = 0)
     ORDER BY q.DocumentDate, q.DocumentID, q.RowID;
END //

-- Stages a line's new price and amounts under SessionID.
CREATE PROCEDURE PM_spPriceReset_Save(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN RowID VARCHAR(20), IN CostUM DECIMAL(18,4),
    IN OrglAmt DECIMAL(18,4), IN BaseAmt DECIMAL(18,4), IN OrglAmtDis DECIMAL(18,4), IN BaseAmtDis DECIMAL(18,4),
    IN OrglAmtBefVat DECIMAL(18,4), IN BaseAmtBefVat DECIMAL(18,4), IN OrglAmtVat DECIMAL(18,4), IN BaseAmtVat DECIMAL(18,4))
BEGIN
    REPLACE INTO PM_tmpPriceReset (SessionID, RowID, CostUM, OrglAmt, BaseAmt, OrglAmtDis, BaseAmtDis, OrglAmtBefVat, BaseAmtBefVat,
           OrglAmtVat, BaseAmtVat)
    VALUES (SessionID, RowID, IFNULL(CostUM, 0), IFNULL(OrglAmt, 0), IFNULL(BaseAmt, 0), IFNULL(OrglAmtDis, 0), IFNULL(BaseAmtDis, 0),
            IFNULL(OrglAmtBefVat, 0), IFNULL(BaseAmtBefVat, 0), IFNULL(OrglAmtVat, 0), IFNULL(BaseAmtVat, 0));
END //

-- Writes the lines staged under SessionID into the orders' or receipts' lines, and a receipt's stock cost.
CREATE PROCEDURE PM_spPriceReset_Set(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN PeriodID VARCHAR(20))
BEGIN
    IF TransID = 'PO' THEN
        UPDATE PM_tblOrderItem i JOIN PM_tmpPriceReset t ON t.RowID = i.RowID AND t.SessionID = SessionID
           SET i.CostUM = t.CostUM, i.OrglAmt = t.OrglAmt, i.BaseAmt = t.BaseAmt, i.OrglAmtDis = t.OrglAmtDis, i.BaseAmtDis = t.BaseAmtDis,
               i.OrglAmtBefVat = t.OrglAmtBefVat, i.BaseAmtBefVat = t.BaseAmtBefVat, i.OrglAmtVat = t.OrglAmtVat, i.BaseAmtVat = t.BaseAmtVat;
    ELSE
        UPDATE PM_tblReceiveItem i JOIN PM_tmpPriceReset t ON t.RowID = i.RowID AND t.SessionID = SessionID
           SET i.CostUM = t.CostUM, i.OrglAmt = t.OrglAmt, i.BaseAmt = t.BaseAmt, i.OrglAmtDis = t.OrglAmtDis, i.BaseAmtDis = t.BaseAmtDis,
               i.OrglAmtBefVat = t.OrglAmtBefVat, i.BaseAmtBefVat = t.BaseAmtBefVat, i.OrglAmtVat = t.OrglAmtVat, i.BaseAmtVat = t.BaseAmtVat;
        UPDATE IM_tblEntryItem s JOIN PM_tblReceiveItem i ON i.RowID = s.RowID JOIN PM_tmpPriceReset t ON t.RowID = i.RowID AND t.SessionID = SessionID
           SET s.CostAmt = i.BaseAmtBefVat + i.BaseAmtTax + i.BaseAmtEcs;
    END IF;
    DELETE t FROM PM_tmpPriceReset t WHERE t.SessionID = SessionID;
END //

CREATE PROCEDURE PM_spReceiveItem_PPM(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN `Date` DATE, IN BranchID VARCHAR(10),
    IN OrglID VARCHAR(10), IN ObjectID VARCHAR(50))
BEGIN
    UPDATE PM_tmpReceiveItem t
       SET t.CostUM = IF(PM_fnPricePolicy(ObjectID, OrglID, BranchID, `Date`, t.ItemID, t.ColorID, t.SizeID, t.UMID, t.QtyUM) = 0, t.CostUM,
                         PM_fnPricePolicy(ObjectID, OrglID, BranchID, `Date`, t.ItemID, t.ColorID, t.SizeID, t.UMID, t.QtyUM))
     WHERE t.SessionID = SessionID AND t.IsDel = 0;
    CALL PM_spReceiveItem_Load('', TransID, SessionID, TRUE);
END //

CREATE PROCEDURE PM_spOrderItem_PPM(IN SessionID VARCHAR(20), IN OrderDate DATE, IN BranchID VARCHAR(10), IN OrglID VARCHAR(10),
    IN ObjectID VARCHAR(50))
BEGIN
    UPDATE PM_tmpOrderItem t
       SET t.CostUM = IF(PM_fnPricePolicy(ObjectID, OrglID, BranchID, OrderDate, t.ItemID, t.ColorID, t.SizeID, t.UMID, t.QtyUM) = 0, t.CostUM,
                         PM_fnPricePolicy(ObjectID, OrglID, BranchID, OrderDate, t.ItemID, t.ColorID, t.SizeID, t.UMID, t.QtyUM))
     WHERE t.SessionID = SessionID AND t.IsDel = 0;
    CALL PM_spOrderItem_Load('', SessionID, TRUE);
END //

DELIMITER ;

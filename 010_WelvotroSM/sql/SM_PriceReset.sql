-- Re-pricing from the price policies (SMZ1, SM_frmPriceReset): the lines of a customer's orders (SO), notes (SI) or returns (ST)
-- of a period and branch, with their price now (UnitUM1) and the policy's price on the document's date (UnitUM); the lines the
-- user keeps are staged under a session with their new amounts and then written into the documents.

CREATE TABLE SM_tblPriceResetTmp (
    SessionID     VARCHAR(20)   NOT NULL,
    RowID         VARCHAR(20)   NOT NULL,
    UnitUM        DECIMAL(18,4) NOT NULL DEFAULT 0,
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

-- Closed documents only when IsClosed.
CREATE PROCEDURE SM_spPriceReset_Get(IN TransID VARCHAR(10), IN PeriodID VARCHAR(10), IN BranchID VARCHAR(10), IN ObjectID VARCHAR(50),
    IN IsClosed BOOLEAN)
BEGIN
    SELECT x.*, SM_fnPriceMatrix(x.DocumentDate, x.BranchID, x.OrglID, x.ObjectID, x.ItemID, x.ColorID, x.SizeID, x.UMID, x.QtyUM) AS UnitUM,
           x.OrglAmtBefVat + x.OrglAmtVat AS OrglAmtAftVat, x.BaseAmtBefVat + x.BaseAmtVat AS BaseAmtAftVat,
           IFNULL(i.ItemName1, '') AS ItemName1
      FROM (SELECT d.RowID, o.OrderID AS DocumentID, DATE(o.OrderDate) AS DocumentDate, o.ObjectID, o.BranchID, o.OrglID, o.OrglRate,
                   d.ItemID, d.ColorID, d.SizeID, d.UMID, d.QtyUM, d.UnitUM AS UnitUM1, d.OrglAmt, d.BaseAmt, d.PercentDis, d.OrglAmtDis,
                   d.BaseAmtDis, d.OrglAmtBefVat, d.BaseAmtBefVat, d.VatID, d.OrglAmtVat, d.BaseAmtVat, d.iRow
              FROM SM_tblOrder o JOIN SM_tblOrderItem d ON d.MRowID = o.MRowID
             WHERE TransID = 'SO' AND (o.iClosed = 0 OR IsClosed)
            UNION ALL
            SELECT d.RowID, e.DocumentID, e.DocumentDate, e.ObjectID, e.BranchID, e.OrglID, e.OrglRate,
                   d.ItemID, d.ColorID, d.SizeID, d.UMID, d.QtyUM, d.UnitUM, d.OrglAmt, d.BaseAmt, d.PercentDis, d.OrglAmtDis,
                   d.BaseAmtDis, d.OrglAmtBefVat, d.BaseAmtBefVat, d.VatID, d.OrglAmtVat, d.BaseAmtVat, d.iRow
              FROM GA_tblEntry e JOIN SM_tblDeliveryItem d ON d.MRowID = e.MRowID
             WHERE e.TransID = TransID AND TransID IN ('SI', 'ST') AND (e.iClosed = 0 OR IsClosed)) x
      JOIN AD_tblPeriodList p ON p.PeriodID = PeriodID AND x.DocumentDate BETWEEN p.Date1 AND p.Date2
      LEFT JOIN CL_tblItemList i ON i.ItemID = x.ItemID
     WHERE x.BranchID = BranchID AND x.ObjectID = ObjectID AND x.ItemID <> ''
     ORDER BY x.DocumentDate, x.DocumentID, x.iRow;
END //

CREATE PROCEDURE SM_spPriceReset_Save(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN RowID VARCHAR(20), IN UnitUM DECIMAL(18,4),
    IN OrglAmt DECIMAL(18,4), IN BaseAmt DECIMAL(18,4), IN OrglAmtDis DECIMAL(18,4), IN BaseAmtDis DECIMAL(18,4),
    IN OrglAmtBefVat DECIMAL(18,4), IN BaseAmtBefVat DECIMAL(18,4), IN OrglAmtVat DECIMAL(18,4), IN BaseAmtVat DECIMAL(18,4))
BEGIN
    REPLACE INTO SM_tblPriceResetTmp (SessionID, RowID, UnitUM, OrglAmt, BaseAmt, OrglAmtDis, BaseAmtDis, OrglAmtBefVat, BaseAmtBefVat,
        OrglAmtVat, BaseAmtVat)
    VALUES (SessionID, RowID, UnitUM, OrglAmt, BaseAmt, OrglAmtDis, BaseAmtDis, OrglAmtBefVat, BaseAmtBefVat, OrglAmtVat, BaseAmtVat);
END //

-- The staged prices and amounts written into the order's or the notes' lines; the session's rows then go.
CREATE PROCEDURE SM_spPriceReset_Set(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN PeriodID VARCHAR(10))
BEGIN
    IF TransID = 'SO' THEN
        UPDATE SM_tblOrderItem d JOIN SM_tblPriceResetTmp t ON t.RowID = d.RowID AND t.SessionID = SessionID
           SET d.UnitUM = t.UnitUM, d.OrglAmt = t.OrglAmt, d.BaseAmt = t.BaseAmt, d.OrglAmtDis = t.OrglAmtDis, d.BaseAmtDis = t.BaseAmtDis,
               d.OrglAmtBefVat = t.OrglAmtBefVat, d.BaseAmtBefVat = t.BaseAmtBefVat, d.OrglAmtVat = t.OrglAmtVat, d.BaseAmtVat = t.BaseAmtVat;
    ELSE
        UPDATE SM_tblDeliveryItem d JOIN SM_tblPriceResetTmp t ON t.RowID = d.RowID AND t.SessionID = SessionID
           SET d.UnitUM = t.UnitUM, d.OrglAmt = t.OrglAmt, d.BaseAmt = t.BaseAmt, d.OrglAmtDis = t.OrglAmtDis, d.BaseAmtDis = t.BaseAmtDis,
               d.OrglAmtBefVat = t.OrglAmtBefVat, d.BaseAmtBefVat = t.BaseAmtBefVat, d.OrglAmtVat = t.OrglAmtVat, d.BaseAmtVat = t.BaseAmtVat;
    END IF;
    DELETE FROM SM_tblPriceResetTmp WHERE SM_tblPriceResetTmp.SessionID = SessionID;
END //

DELIMITER ;

-- GA's recalculation of the balances (GA_frmReCalc, "Giá bán"): SM keeps no prices by period; the selling prices are read from the
-- notes' lines and the price sheets when a report or a pricing runs, so there is nothing to write again and the step succeeds.
DELIMITER //

CREATE PROCEDURE SM_spViewPrice_Calc2(IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10))
BEGIN
END //

DELIMITER ;

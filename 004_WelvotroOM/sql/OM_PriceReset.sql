-- OM91 (OM_frmPriceReset): the outsourcing lines of a vendor's orders (OO, MM_tblOrderF) or receipts and returns (OF, OT,
-- MM_tblProductF) of a period, priced again on the price sheets (OM_fnOutsidePrice); the lines the user keeps are staged under a
-- SessionID and then written back.

CREATE TABLE OM_tmpPriceReset (
    SessionID VARCHAR(20)   NOT NULL,
    TransID   VARCHAR(10)   NOT NULL DEFAULT '',
    RowID     VARCHAR(20)   NOT NULL,
    CostOM    DECIMAL(18,4) NOT NULL DEFAULT 0,
    AmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    AmtOfVat  DECIMAL(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (SessionID, RowID)
);

DELIMITER //

-- The lines of the documents of TransID in PeriodID (yyyy/MM) of the branch and vendor, open ones only unless IsClosed: CostOM1 the
-- line's price, CostOM the sheets' price on the document's date (0 when none), the amounts as they stand.
CREATE PROCEDURE OM_spPriceReset_Get(IN TransID VARCHAR(10), IN PeriodID VARCHAR(10), IN BranchID VARCHAR(10), IN ObjectID VARCHAR(50),
    IN IsClosed BOOLEAN)
BEGIN
    IF TransID = 'OO' THEN
    SELECT q.RowID, q.MRowID, q.DocumentID, q.DocumentDate, q.ObjectID, q.FItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.FColorID,
           q.FSizeID, q.UMID, q.QtyUM, q.CostOM AS CostOM1,
           OM_fnOutsidePrice(q.DocumentDate, q.BranchID, q.ObjectID, q.FItemID, q.FColorID, q.FSizeID, q.UMID, q.QtyUM) AS CostOM,
           q.AmtBefVat, q.VatID, q.AmtOfVat, q.AmtBefVat + q.AmtOfVat AS AmtAftVat
      FROM (SELECT f.RowID, o.MRowID, o.OrderID AS DocumentID, o.OrderDate AS DocumentDate, o.BranchID, o.ObjectID, o.iClosed, f.FItemID,
                   f.FColorID, f.FSizeID, f.UMID, f.QtyUM, f.CostOM, f.AmtBefVat, f.VatID, f.AmtOfVat
              FROM MM_tblOrder o JOIN MM_tblOrderF f ON f.MRowID = o.MRowID
             WHERE o.TransID = 'OO' AND f.IsScrap = 0) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.FItemID
     WHERE DATE_FORMAT(q.DocumentDate, '%Y/%m') = PeriodID AND q.BranchID = BranchID AND q.ObjectID = ObjectID
       AND (IFNULL(IsClosed, 0) = 1 OR q.iClosed = 0)
     ORDER BY q.DocumentDate, q.DocumentID, q.RowID;
    ELSE
    SELECT f.RowID, g.MRowID, g.DocumentID, g.DocumentDate, g.ObjectID, f.FItemID, IFNULL(c.ItemName1, '') AS ItemName1, f.FColorID,
           f.FSizeID, f.UMID, f.QtyUM, f.CostOM AS CostOM1,
           OM_fnOutsidePrice(g.DocumentDate, g.BranchID, g.ObjectID, f.FItemID, f.FColorID, f.FSizeID, f.UMID, f.QtyUM) AS CostOM,
           f.AmtBefVat, f.VatID, f.AmtOfVat, f.AmtBefVat + f.AmtOfVat AS AmtAftVat
      FROM GA_tblEntry g JOIN MM_tblProductF f ON f.MRowID = g.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = f.FItemID
     WHERE g.TransID = TransID AND f.IsScrap = 0 AND DATE_FORMAT(g.DocumentDate, '%Y/%m') = PeriodID
       AND g.BranchID = BranchID AND g.ObjectID = ObjectID AND (IFNULL(IsClosed, 0) = 1 OR g.iClosed = 0)
     ORDER BY g.DocumentDate, g.DocumentID, f.RowID;
    END IF;
END //

CREATE PROCEDURE OM_spPriceReset_Save(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN RowID VARCHAR(20), IN CostOM DECIMAL(18,4),
    IN AmtBefVat DECIMAL(18,4), IN AmtOfVat DECIMAL(18,4))
BEGIN
    REPLACE INTO OM_tmpPriceReset (SessionID, TransID, RowID, CostOM, AmtBefVat, AmtOfVat)
    VALUES (SessionID, IFNULL(TransID, ''), RowID, IFNULL(CostOM, 0), IFNULL(AmtBefVat, 0), IFNULL(AmtOfVat, 0));
END //

-- Writes the staged prices and amounts into the lines of TransID, then clears the stage.
CREATE PROCEDURE OM_spPriceReset_Set(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN PeriodID VARCHAR(10))
BEGIN
    IF TransID = 'OO' THEN
        UPDATE MM_tblOrderF f JOIN OM_tmpPriceReset t ON t.RowID = f.RowID AND t.SessionID = SessionID AND t.TransID = TransID
           SET f.CostOM = t.CostOM, f.AmtBefVat = t.AmtBefVat, f.AmtOfVat = t.AmtOfVat;
    ELSEIF TransID IN ('OF', 'OT') THEN
        UPDATE MM_tblProductF f JOIN OM_tmpPriceReset t ON t.RowID = f.RowID AND t.SessionID = SessionID AND t.TransID = TransID
           SET f.CostOM = t.CostOM, f.AmtBefVat = t.AmtBefVat, f.AmtOfVat = t.AmtOfVat;
    END IF;
    DELETE t FROM OM_tmpPriceReset t WHERE t.SessionID = SessionID;
END //

DELIMITER ;

-- What a receipt (PI) or a return (PT) takes in from the documents before it (PM_frmReceiveGPO, PM_frmReturnGPI, PM_clsReceiveGet,
-- PM_clsReceive.ItemPO_Get/ItemPI_Get): the lines of the orders (PO) still to receive, and the lines of the receipts still to return.
-- The picker lists them for the documents picked under SessionID (CZ_tblSelectedList); IsLoad takes the lines ticked
-- (CZ_tblItemList.dRowID), or all those left of the document whose number the screen typed and passes as SessionID, as new lines
-- of the screen, for the balance, in PM_spReceiveItem_Load's columns.

DELIMITER //

-- The lines of the orders picked, with what receipts took of them and the balance to receive.
CREATE PROCEDURE PM_spReceiveItem_GPO(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpGet;
    CREATE TEMPORARY TABLE PM_tmpGet AS
    SELECT d.RowID AS PODRowID, d.MRowID AS POMRowID, o.OrderID AS POID, o.OrderDate, d.DevDate, d.ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           d.ColorID, d.SizeID, d.AbcID, d.UMID, d.QtyUM, IFNULL(r.QtyRec, 0) AS QtyRec, d.QtyUM - IFNULL(r.QtyRec, 0) AS QtyBal, d.CostUM,
           d.BaseAmt, d.VatID, d.StoreID, d.Remark1, d.SOMRowID, d.MPMRowID
      FROM PM_tblOrderItem d JOIN PM_tblOrder o ON o.MRowID = d.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
      LEFT JOIN (SELECT i.PODRowID, SUM(i.QtyUM) AS QtyRec FROM PM_tblReceiveItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID
                  WHERE e.TransID = 'PI' AND i.PODRowID <> '' GROUP BY i.PODRowID) r ON r.PODRowID = d.RowID
     WHERE (d.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID) OR o.OrderID = SessionID)
       AND d.QtyUM - IFNULL(r.QtyRec, 0) > 0;
    IF IFNULL(IsLoad, 0) THEN
        DELETE t FROM PM_tmpReceiveItem t WHERE t.SessionID = SessionID;
        INSERT INTO PM_tmpReceiveItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, POMRowID, PODRowID, ItemID, ColorID, SizeID, AbcID, UMID,
               QtyUM, QtyUM1, QtyUM2, QtyUM3, CostUM, OrglAmt, BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis, OrglAmtTax, BaseAmtTax, OrglAmtEcs,
               BaseAmtEcs, OrglAmtBefVat, BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat, StoreID, IvmAcctID, Remark1, Remark2, iRow)
        SELECT SessionID, PM_fnNewID(), '', d.SOMRowID, d.MPMRowID, d.MRowID, d.RowID, d.ItemID, d.ColorID, d.SizeID, d.AbcID, d.UMID, g.QtyBal,
               d.QtyUM1 * g.QtyBal / d.QtyUM, d.QtyUM2 * g.QtyBal / d.QtyUM, d.QtyUM3 * g.QtyBal / d.QtyUM, d.CostUM,
               d.OrglAmt * g.QtyBal / d.QtyUM, d.BaseAmt * g.QtyBal / d.QtyUM, d.PercentDis, d.OrglAmtDis * g.QtyBal / d.QtyUM,
               d.BaseAmtDis * g.QtyBal / d.QtyUM, d.OrglAmtTax * g.QtyBal / d.QtyUM, d.BaseAmtTax * g.QtyBal / d.QtyUM,
               d.OrglAmtEcs * g.QtyBal / d.QtyUM, d.BaseAmtEcs * g.QtyBal / d.QtyUM, d.OrglAmtBefVat * g.QtyBal / d.QtyUM,
               d.BaseAmtBefVat * g.QtyBal / d.QtyUM, d.VatID, d.OrglAmtVat * g.QtyBal / d.QtyUM, d.BaseAmtVat * g.QtyBal / d.QtyUM,
               IF(d.StoreID = '', IFNULL(c.StoreID, ''), d.StoreID), IFNULL(c.IvmAcctID, ''), d.Remark1, d.Remark2, d.iRow
          FROM PM_tmpGet g JOIN PM_tblOrderItem d ON d.RowID = g.PODRowID LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
         WHERE g.PODRowID IN (SELECT l.dRowID FROM CZ_tblItemList l WHERE l.SessionID = SessionID) OR g.POID = SessionID;
        CALL PM_spReceiveItem_Load('', TransID, SessionID, TRUE);
        DELETE t FROM PM_tmpReceiveItem t WHERE t.SessionID = SessionID;
    ELSE
        SELECT g.* FROM PM_tmpGet g ORDER BY g.OrderDate, g.POID, g.PODRowID;
    END IF;
    DROP TEMPORARY TABLE PM_tmpGet;
END //

-- The lines of the receipts picked, with what returns took of them and the balance to return (PODRowID: the receipt line).
CREATE PROCEDURE PM_spReceiveItem_GPI(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpGet;
    CREATE TEMPORARY TABLE PM_tmpGet AS
    SELECT d.RowID AS PODRowID, d.MRowID AS PIMRowID, e.DocumentID AS PIID, e.DocumentDate AS PIDate, d.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, d.ColorID, d.SizeID, d.AbcID, d.LotID, d.UMID, d.QtyUM, IFNULL(r.QtyRet, 0) AS QtyRet,
           d.QtyUM - IFNULL(r.QtyRet, 0) AS QtyBal, d.CostUM, d.BaseAmt, d.VatID, d.StoreID, d.Remark1,
           CONCAT(d.ItemID, '|', d.ColorID, '|', d.SizeID) AS ViewI3ID
      FROM PM_tblReceiveItem d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
      LEFT JOIN (SELECT i.PODRowID, SUM(i.QtyUM) AS QtyRet FROM PM_tblReceiveItem i JOIN GA_tblEntry t ON t.MRowID = i.MRowID
                  WHERE t.TransID = 'PT' AND i.PODRowID <> '' GROUP BY i.PODRowID) r ON r.PODRowID = d.RowID
     WHERE e.TransID = 'PI' AND (d.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID) OR e.DocumentID = SessionID)
       AND d.QtyUM - IFNULL(r.QtyRet, 0) > 0;
    IF IFNULL(IsLoad, 0) THEN
        DELETE t FROM PM_tmpReceiveItem t WHERE t.SessionID = SessionID;
        INSERT INTO PM_tmpReceiveItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, POMRowID, PIMRowID, PODRowID, ItemID, ColorID, SizeID, AbcID,
               LotID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, CostUM, OrglAmt, BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis, OrglAmtTax, BaseAmtTax,
               OrglAmtEcs, BaseAmtEcs, OrglAmtBefVat, BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat, StoreID, LocalID, IvmAcctID, Remark1, Remark2,
               iRow)
        SELECT SessionID, PM_fnNewID(), '', d.SOMRowID, d.MPMRowID, d.POMRowID, d.MRowID, d.RowID, d.ItemID, d.ColorID, d.SizeID, d.AbcID,
               d.LotID, d.UMID, g.QtyBal, d.QtyUM1 * g.QtyBal / d.QtyUM, d.QtyUM2 * g.QtyBal / d.QtyUM, d.QtyUM3 * g.QtyBal / d.QtyUM, d.CostUM,
               d.OrglAmt * g.QtyBal / d.QtyUM, d.BaseAmt * g.QtyBal / d.QtyUM, d.PercentDis, d.OrglAmtDis * g.QtyBal / d.QtyUM,
               d.BaseAmtDis * g.QtyBal / d.QtyUM, d.OrglAmtTax * g.QtyBal / d.QtyUM, d.BaseAmtTax * g.QtyBal / d.QtyUM,
               d.OrglAmtEcs * g.QtyBal / d.QtyUM, d.BaseAmtEcs * g.QtyBal / d.QtyUM, d.OrglAmtBefVat * g.QtyBal / d.QtyUM,
               d.BaseAmtBefVat * g.QtyBal / d.QtyUM, d.VatID, d.OrglAmtVat * g.QtyBal / d.QtyUM, d.BaseAmtVat * g.QtyBal / d.QtyUM,
               d.StoreID, d.LocalID, d.IvmAcctID, d.Remark1, d.Remark2, d.iRow
          FROM PM_tmpGet g JOIN PM_tblReceiveItem d ON d.RowID = g.PODRowID
         WHERE g.PODRowID IN (SELECT l.dRowID FROM CZ_tblItemList l WHERE l.SessionID = SessionID) OR g.PIID = SessionID;
        CALL PM_spReceiveItem_Load('', 'PT', SessionID, TRUE);
        DELETE t FROM PM_tmpReceiveItem t WHERE t.SessionID = SessionID;
    ELSE
        SELECT g.* FROM PM_tmpGet g ORDER BY g.PIDate, g.PIID, g.PODRowID;
    END IF;
    DROP TEMPORARY TABLE PM_tmpGet;
END //

-- The order numbered POID with its header, for the screens that take its lines.
CREATE PROCEDURE PM_spOrder_Get(IN POID VARCHAR(50))
BEGIN
    SELECT o.* FROM PM_tblOrder o WHERE o.OrderID = POID LIMIT 1;
END //

DELIMITER ;

-- What an order (PO) takes from the purchase requests (PM_frmOrderGPR, PM_clsOrder.ItemPR_Get): the lines of the requests picked
-- under SessionID with what orders took of them and the balance (in the item's stock unit); IsLoad takes the lines ticked (or all
-- those left of the request whose number is typed, passed as SessionID) as new lines of the order, in PM_spOrderItem_Load's columns.
DELIMITER //

CREATE PROCEDURE PM_spOrderItem_GPR(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpGet;
    CREATE TEMPORARY TABLE PM_tmpGet AS
    SELECT d.RowID AS PRDRowID, d.MRowID AS PRMRowID, q.RequestID AS PRID, q.RequestDate, d.DevDate, d.ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           IFNULL(c.UMID1, '') AS UMID, d.QtyUM1, IFNULL(o.QtyOrd, 0) AS QtyOrd, d.QtyUM1 - IFNULL(o.QtyOrd, 0) AS QtyBal, d.CostUM1,
           d.StoreID, d.Remark1
      FROM PM_tblRequestItem d JOIN PM_tblRequest q ON q.MRowID = d.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
      LEFT JOIN (SELECT i.PRDRowID, SUM(i.QtyUM1) AS QtyOrd FROM PM_tblOrderItem i WHERE i.PRDRowID <> '' GROUP BY i.PRDRowID) o
             ON o.PRDRowID = d.RowID
     WHERE (d.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID) OR q.RequestID = SessionID)
       AND d.QtyUM1 - IFNULL(o.QtyOrd, 0) > 0;
    IF IFNULL(IsLoad, 0) THEN
        DELETE t FROM PM_tmpOrderItem t WHERE t.SessionID = SessionID;
        INSERT INTO PM_tmpOrderItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, PRMRowID, SODRowID, PRDRowID, DevDate, StoreID, ItemID, ColorID,
               SizeID, AbcID, UMID, QtyUM, QtyUM1, CostUM, OrglAmt, BaseAmt, OrglAmtBefVat, BaseAmtBefVat, VatID, MarginPer, Remark1, Remark2, iRow)
        SELECT SessionID, PM_fnNewID(), '', d.SOMRowID, d.MPMRowID, d.MRowID, d.SODRowID, d.RowID, d.DevDate, d.StoreID, d.ItemID, d.ColorID,
               d.SizeID, d.AbcID, g.UMID, g.QtyBal, g.QtyBal, d.CostUM1, g.QtyBal * d.CostUM1, g.QtyBal * d.CostUM1, g.QtyBal * d.CostUM1,
               g.QtyBal * d.CostUM1, IFNULL(c.VatID1, ''), d.MarginPer, d.Remark1, d.Remark2, d.iRow
          FROM PM_tmpGet g JOIN PM_tblRequestItem d ON d.RowID = g.PRDRowID LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
         WHERE g.PRDRowID IN (SELECT l.dRowID FROM CZ_tblItemList l WHERE l.SessionID = SessionID) OR g.PRID = SessionID;
        CALL PM_spOrderItem_Load('', SessionID, TRUE);
        DELETE t FROM PM_tmpOrderItem t WHERE t.SessionID = SessionID;
    ELSE
        SELECT g.* FROM PM_tmpGet g ORDER BY g.RequestDate, g.PRID, g.PRDRowID;
    END IF;
    DROP TEMPORARY TABLE PM_tmpGet;
END //

DELIMITER ;

-- What an order takes from its parent orders (PM_frmOrderGPO: the lines of the parent orders picked, less what other orders took)
-- and an order or a request from the sales orders (PM_frmOrderGSO, PM_frmRequestGSO: the lines of the sales orders picked, less
-- what orders, or requests, took of them), as PM_spOrderItem_GPR does.
DELIMITER //

CREATE PROCEDURE PM_spOrderItem_GPO(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpGet;
    CREATE TEMPORARY TABLE PM_tmpGet AS
    SELECT d.RowID AS PODRowID, d.MRowID AS POMRowID, o.OrderID AS POID, o.OrderDate, d.DevDate, d.ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           d.ColorID, d.SizeID, d.UMID, d.QtyUM, IFNULL(k.QtyOrd, 0) AS QtyOrd, d.QtyUM - IFNULL(k.QtyOrd, 0) AS QtyBal, d.CostUM, d.BaseAmt,
           d.VatID, d.StoreID, d.Remark1
      FROM PM_tblOrderItem d JOIN PM_tblOrder o ON o.MRowID = d.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
      LEFT JOIN (SELECT i.PODRowID, SUM(i.QtyUM) AS QtyOrd FROM PM_tblOrderItem i WHERE i.PODRowID <> '' GROUP BY i.PODRowID) k ON k.PODRowID = d.RowID
     WHERE (d.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID) OR o.OrderID = SessionID) AND d.QtyUM - IFNULL(k.QtyOrd, 0) > 0;
    IF IFNULL(IsLoad, 0) THEN
        DELETE t FROM PM_tmpOrderItem t WHERE t.SessionID = SessionID;
        INSERT INTO PM_tmpOrderItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, PRMRowID, POMRowID, SODRowID, PRDRowID, PODRowID, DevDate, StoreID,
               ItemID, ColorID, SizeID, AbcID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, CostUM, OrglAmt, BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis,
               OrglAmtBefVat, BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat, MarginPer, Remark1, Remark2, ProjID, iRow)
        SELECT SessionID, PM_fnNewID(), '', d.SOMRowID, d.MPMRowID, d.PRMRowID, d.MRowID, d.SODRowID, d.PRDRowID, d.RowID, d.DevDate, d.StoreID,
               d.ItemID, d.ColorID, d.SizeID, d.AbcID, d.UMID, g.QtyBal, d.QtyUM1 * g.QtyBal / d.QtyUM, d.QtyUM2 * g.QtyBal / d.QtyUM,
               d.QtyUM3 * g.QtyBal / d.QtyUM, d.CostUM, d.OrglAmt * g.QtyBal / d.QtyUM, d.BaseAmt * g.QtyBal / d.QtyUM, d.PercentDis,
               d.OrglAmtDis * g.QtyBal / d.QtyUM, d.BaseAmtDis * g.QtyBal / d.QtyUM, d.OrglAmtBefVat * g.QtyBal / d.QtyUM,
               d.BaseAmtBefVat * g.QtyBal / d.QtyUM, d.VatID, d.OrglAmtVat * g.QtyBal / d.QtyUM, d.BaseAmtVat * g.QtyBal / d.QtyUM, d.MarginPer,
               d.Remark1, d.Remark2, d.ProjID, d.iRow
          FROM PM_tmpGet g JOIN PM_tblOrderItem d ON d.RowID = g.PODRowID
         WHERE g.PODRowID IN (SELECT l.dRowID FROM CZ_tblItemList l WHERE l.SessionID = SessionID) OR g.POID = SessionID;
        CALL PM_spOrderItem_Load('', SessionID, TRUE);
        DELETE t FROM PM_tmpOrderItem t WHERE t.SessionID = SessionID;
    ELSE
        SELECT g.* FROM PM_tmpGet g ORDER BY g.OrderDate, g.POID, g.PODRowID;
    END IF;
    DROP TEMPORARY TABLE PM_tmpGet;
END //

-- PM_tmpGet: the lines of the sales orders picked under SessionID (quantities in the item's stock unit) with what the purchase
-- orders (IsPR 0) or requests (IsPR 1) took of them.
CREATE PROCEDURE PM_spGet_SO(IN SessionID VARCHAR(20), IN IsPR BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpGet;
    CREATE TEMPORARY TABLE PM_tmpGet AS
    SELECT d.RowID AS SODRowID, d.MRowID AS SOMRowID, o.OrderID AS SOID, o.OrderDate, d.DevDate, d.StoreID, d.ItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, d.ColorID, d.SizeID, d.AbcID, IFNULL(c.UMID1, '') AS UMID, d.QtyUM1,
           IFNULL(k.QtyOrd, 0) AS QtyOrd, d.QtyUM1 - IFNULL(k.QtyOrd, 0) AS QtyBal, IFNULL(c.VatID1, '') AS VatID, d.Remark1,
           CONCAT(d.ItemID, '|', d.ColorID, '|', d.SizeID) AS ViewI3ID
      FROM SM_tblOrderItem d JOIN SM_tblOrder o ON o.MRowID = d.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
      LEFT JOIN (SELECT i.SODRowID, SUM(i.QtyUM1) AS QtyOrd FROM PM_tblOrderItem i WHERE NOT IsPR AND i.SODRowID <> '' GROUP BY i.SODRowID
                 UNION ALL
                 SELECT r.SODRowID, SUM(r.QtyUM1) FROM PM_tblRequestItem r WHERE IsPR AND r.SODRowID <> '' GROUP BY r.SODRowID) k ON k.SODRowID = d.RowID
     WHERE (d.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID) OR o.OrderID = SessionID) AND d.QtyUM1 - IFNULL(k.QtyOrd, 0) > 0;
END //

CREATE PROCEDURE PM_spOrderItem_GSO(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    CALL PM_spGet_SO(SessionID, FALSE);
    IF IFNULL(IsLoad, 0) THEN
        DELETE t FROM PM_tmpOrderItem t WHERE t.SessionID = SessionID;
        INSERT INTO PM_tmpOrderItem (SessionID, RowID, MRowID, SOMRowID, SODRowID, DevDate, StoreID, ItemID, ColorID, SizeID, AbcID, UMID, QtyUM,
               QtyUM1, VatID, Remark1, iRow)
        SELECT SessionID, PM_fnNewID(), '', g.SOMRowID, g.SODRowID, g.DevDate, g.StoreID, g.ItemID, g.ColorID, g.SizeID, g.AbcID, g.UMID, g.QtyBal,
               g.QtyBal, g.VatID, g.Remark1, 0
          FROM PM_tmpGet g WHERE g.SODRowID IN (SELECT l.SODRowID FROM CZ_tblItemList l WHERE l.SessionID = SessionID) OR g.SOID = SessionID;
        CALL PM_spOrderItem_Load('', SessionID, TRUE);
        DELETE t FROM PM_tmpOrderItem t WHERE t.SessionID = SessionID;
    ELSE
        SELECT g.* FROM PM_tmpGet g ORDER BY g.OrderDate, g.SOID, g.SODRowID;
    END IF;
    DROP TEMPORARY TABLE PM_tmpGet;
END //

CREATE PROCEDURE PM_spRequestItem_GSO(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    CALL PM_spGet_SO(SessionID, TRUE);
    IF IFNULL(IsLoad, 0) THEN
        DELETE t FROM PM_tmpRequestItem t WHERE t.SessionID = SessionID;
        INSERT INTO PM_tmpRequestItem (SessionID, RowID, MRowID, SOMRowID, SODRowID, DevDate, StoreID, ItemID, ColorID, SizeID, AbcID, QtyUM1,
               Remark1, iRow)
        SELECT SessionID, PM_fnNewID(), '', g.SOMRowID, g.SODRowID, g.DevDate, g.StoreID, g.ItemID, g.ColorID, g.SizeID, g.AbcID, g.QtyBal,
               g.Remark1, 0
          FROM PM_tmpGet g WHERE g.SODRowID IN (SELECT l.SODRowID FROM CZ_tblItemList l WHERE l.SessionID = SessionID) OR g.SOID = SessionID;
        CALL PM_spRequestItem_Load('', SessionID, TRUE);
        DELETE t FROM PM_tmpRequestItem t WHERE t.SessionID = SessionID;
    ELSE
        SELECT g.* FROM PM_tmpGet g ORDER BY g.OrderDate, g.SOID, g.SODRowID;
    END IF;
    DROP TEMPORARY TABLE PM_tmpGet;
END //

DELIMITER ;

-- The allocation of an amount (PM_frmReceivePA, SysID PA): over the lines of the receipts picked under SessionID, by quantity in unit 1
-- (iAllo 1), unit 2 (2), unit 3 as weight (3) or value before VAT (4), rounded to iDec decimals (the remainder on the largest share);
-- returned as new lines of no quantity carrying their share as amount and VatID, each pointing at its receipt line.
DELIMITER //

CREATE PROCEDURE PM_spReceiveItem_GPA(IN SessionID VARCHAR(20), IN Amount DECIMAL(18,4), IN VatID VARCHAR(50), IN iAllo TINYINT, IN iDec TINYINT)
BEGIN
    DECLARE vTotal DECIMAL(18,4);
    DECLARE vRest DECIMAL(18,4);
    DROP TEMPORARY TABLE IF EXISTS PM_tmpGet;
    CREATE TEMPORARY TABLE PM_tmpGet AS
    SELECT d.*, CASE IFNULL(iAllo, 1) WHEN 2 THEN d.QtyUM2 WHEN 3 THEN d.QtyUM3 WHEN 4 THEN d.BaseAmtBefVat ELSE d.QtyUM1 END AS Weight,
           CAST(0 AS DECIMAL(18,4)) AS Share
      FROM PM_tblReceiveItem d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
     WHERE e.TransID = 'PI' AND d.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID);
    SELECT SUM(g.Weight) INTO vTotal FROM PM_tmpGet g;
    UPDATE PM_tmpGet g SET g.Share = IF(IFNULL(vTotal, 0) = 0, 0, ROUND(IFNULL(Amount, 0) * g.Weight / vTotal, IFNULL(iDec, 0)));
    SELECT IFNULL(Amount, 0) - IFNULL(SUM(g.Share), 0) INTO vRest FROM PM_tmpGet g;
    UPDATE PM_tmpGet g SET g.Share = g.Share + vRest ORDER BY g.Weight DESC LIMIT 1;
    DELETE t FROM PM_tmpReceiveItem t WHERE t.SessionID = SessionID;
    INSERT INTO PM_tmpReceiveItem (SessionID, RowID, MRowID, POMRowID, PIMRowID, PODRowID, ItemID, ColorID, SizeID, AbcID, LotID, UMID, OrglAmt,
           OrglAmtBefVat, VatID, StoreID, LocalID, IvmAcctID, Remark1, iRow)
    SELECT SessionID, PM_fnNewID(), '', g.POMRowID, g.MRowID, g.RowID, g.ItemID, g.ColorID, g.SizeID, g.AbcID, g.LotID, g.UMID, g.Share, g.Share,
           IFNULL(VatID, ''), g.StoreID, g.LocalID, g.IvmAcctID, g.Remark1, g.iRow
      FROM PM_tmpGet g WHERE g.Share <> 0;
    CALL PM_spReceiveItem_Load('', 'PI', SessionID, TRUE);
    DELETE t FROM PM_tmpReceiveItem t WHERE t.SessionID = SessionID;
    DROP TEMPORARY TABLE PM_tmpGet;
END //

DELIMITER ;

-- What a receipt takes from the stock requirements to receive (IR, PM_frmReceiveGIR) and a return from those to issue (IS,
-- PM_frmReturnGIS): the lines of the requirements picked under SessionID (quantities in the item's stock unit) less what receipts
-- (returns) took of them (IRSRowID: the requirement line); IsLoad takes the lines ticked (or those left of the requirement whose
-- number is typed, passed as SessionID) as new lines.
DELIMITER //

CREATE PROCEDURE PM_spGet_IRS(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpGet;
    CREATE TEMPORARY TABLE PM_tmpGet AS
    SELECT d.RowID AS PODRowID, d.MRowID AS IRSMRowID, e.DocumentID AS IRID, e.DocumentID AS ISID, e.DocumentDate AS IRDate, d.POMRowID, d.SOMRowID, d.MPMRowID,
           d.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, d.ColorID, d.SizeID, d.AbcID, d.LotID, IFNULL(c.UMID1, '') AS UMID, d.QtyUM1,
           IFNULL(k.QtyRec, 0) AS QtyRec, d.QtyUM1 - IFNULL(k.QtyRec, 0) AS QtyBal, d.StoreID, d.LocalID, IFNULL(c.IvmAcctID, '') AS IvmAcctID,
           IFNULL(c.VatID1, '') AS VatID, d.Remark1, d.iRow
      FROM IM_tblRequireItem d JOIN GA_tblEntry e ON e.MRowID = d.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
      LEFT JOIN (SELECT i.IRSRowID, SUM(i.QtyUM1) AS QtyRec FROM PM_tblReceiveItem i JOIN GA_tblEntry t ON t.MRowID = i.MRowID
                  WHERE t.TransID = TransID AND i.IRSRowID <> '' GROUP BY i.IRSRowID) k ON k.IRSRowID = d.RowID
     WHERE (d.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID) OR e.DocumentID = SessionID) AND d.QtyUM1 - IFNULL(k.QtyRec, 0) > 0;
    IF IFNULL(IsLoad, 0) THEN
        DELETE t FROM PM_tmpReceiveItem t WHERE t.SessionID = SessionID;
        INSERT INTO PM_tmpReceiveItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, POMRowID, IRSRowID, ItemID, ColorID, SizeID, AbcID, LotID,
               UMID, QtyUM, QtyUM1, VatID, StoreID, LocalID, IvmAcctID, Remark1, iRow)
        SELECT SessionID, PM_fnNewID(), '', g.SOMRowID, g.MPMRowID, g.POMRowID, g.PODRowID, g.ItemID, g.ColorID, g.SizeID, g.AbcID, g.LotID,
               g.UMID, g.QtyBal, g.QtyBal, g.VatID, g.StoreID, g.LocalID, g.IvmAcctID, g.Remark1, g.iRow
          FROM PM_tmpGet g WHERE g.PODRowID IN (SELECT l.dRowID FROM CZ_tblItemList l WHERE l.SessionID = SessionID) OR g.IRID = SessionID;
        CALL PM_spReceiveItem_Load('', TransID, SessionID, TRUE);
        DELETE t FROM PM_tmpReceiveItem t WHERE t.SessionID = SessionID;
    ELSE
        SELECT g.* FROM PM_tmpGet g ORDER BY g.IRDate, g.IRID, g.iRow;
    END IF;
    DROP TEMPORARY TABLE PM_tmpGet;
END //

CREATE PROCEDURE PM_spReceiveItem_GIR(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    CALL PM_spGet_IRS(SessionID, 'PI', IsLoad);
END //

CREATE PROCEDURE PM_spReceiveItem_GIS(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    CALL PM_spGet_IRS(SessionID, 'PT', IsLoad);
END //

DELIMITER ;

-- What an order takes from the price comparisons (PM_frmOrderGPC): the lines of the comparisons picked under SessionID whose chosen
-- vendor (iVendorGet: 0 to 3) is ObjectID, at that vendor's price, less what orders took of their request lines; IsLoad takes the
-- lines ticked (CZ_tblItemList.dRowID: the request line), or those of the comparison whose number is typed (SessionID), as new lines.
DELIMITER //

CREATE PROCEDURE PM_spOrderItem_GPC(IN SessionID VARCHAR(20), IN ObjectID VARCHAR(50), IN IsLoad BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS PM_tmpGet;
    CREATE TEMPORARY TABLE PM_tmpGet AS
    SELECT d.PRDRowID, d.MRowID AS PCMRowID, p.EntryID AS PCID, p.EntryDate, r.MRowID AS PRMRowID, r.ItemID, IFNULL(c.ItemName1, '') AS ItemName1,
           r.ColorID, r.SizeID, r.AbcID, r.StoreID, r.DevDate, d.UMID, d.QtyUM, d.QtyUM1, IFNULL(k.QtyOrd, 0) AS QtyOrd,
           d.QtyUM1 - IFNULL(k.QtyOrd, 0) AS QtyBal,
           CASE d.iVendorGet WHEN 1 THEN d.Vendor1ID WHEN 2 THEN d.Vendor2ID WHEN 3 THEN d.Vendor3ID ELSE d.Vendor0ID END AS VendorID,
           CASE d.iVendorGet WHEN 1 THEN d.Unit1Cost WHEN 2 THEN d.Unit2Cost WHEN 3 THEN d.Unit3Cost ELSE d.Unit0Cost END AS CostUM,
           IFNULL(c.VatID1, '') AS VatID, d.Remark
      FROM PM_tblCompareItem d JOIN PM_tblCompare p ON p.MRowID = d.MRowID
      JOIN PM_tblRequestItem r ON r.RowID = d.PRDRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = r.ItemID
      LEFT JOIN (SELECT i.PRDRowID, SUM(i.QtyUM1) AS QtyOrd FROM PM_tblOrderItem i WHERE i.PRDRowID <> '' GROUP BY i.PRDRowID) k ON k.PRDRowID = d.PRDRowID
     WHERE (d.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID) OR p.EntryID = SessionID)
       AND CASE d.iVendorGet WHEN 1 THEN d.Vendor1ID WHEN 2 THEN d.Vendor2ID WHEN 3 THEN d.Vendor3ID ELSE d.Vendor0ID END = IFNULL(ObjectID, '')
       AND d.QtyUM1 - IFNULL(k.QtyOrd, 0) > 0;
    IF IFNULL(IsLoad, 0) THEN
        DELETE t FROM PM_tmpOrderItem t WHERE t.SessionID = SessionID;
        INSERT INTO PM_tmpOrderItem (SessionID, RowID, MRowID, PRMRowID, PCMRowID, PRDRowID, DevDate, StoreID, ItemID, ColorID, SizeID, AbcID, UMID,
               QtyUM, QtyUM1, CostUM, OrglAmt, BaseAmt, OrglAmtBefVat, BaseAmtBefVat, VatID, Remark1, iRow)
        SELECT SessionID, PM_fnNewID(), '', g.PRMRowID, g.PCMRowID, g.PRDRowID, g.DevDate, g.StoreID, g.ItemID, g.ColorID, g.SizeID, g.AbcID, g.UMID,
               g.QtyUM * g.QtyBal / g.QtyUM1, g.QtyBal, g.CostUM, g.CostUM * g.QtyUM * g.QtyBal / g.QtyUM1, g.CostUM * g.QtyUM * g.QtyBal / g.QtyUM1,
               g.CostUM * g.QtyUM * g.QtyBal / g.QtyUM1, g.CostUM * g.QtyUM * g.QtyBal / g.QtyUM1, g.VatID, g.Remark, 0
          FROM PM_tmpGet g WHERE g.PRDRowID IN (SELECT l.dRowID FROM CZ_tblItemList l WHERE l.SessionID = SessionID) OR g.PCID = SessionID;
        CALL PM_spOrderItem_Load('', SessionID, TRUE);
        DELETE t FROM PM_tmpOrderItem t WHERE t.SessionID = SessionID;
    ELSE
        SELECT g.* FROM PM_tmpGet g ORDER BY g.EntryDate, g.PCID, g.PRDRowID;
    END IF;
    DROP TEMPORARY TABLE PM_tmpGet;
END //

DELIMITER ;

-- What a receipt (or return, TransIV) takes from the labels scanned under SessionID (SS_frmIdentityRget: SS_tmpIdentity), a line a label,
-- its item, store, place and weighed quantities, and from the scale (SS_frmScaleItem: SS_tmpItemScale, weighed lines; the item is the
-- first part of ViewI3ID), as new lines of the document.
DELIMITER //

CREATE PROCEDURE PM_spReceiveItem_GSS(IN SessionID VARCHAR(20), IN TransIV VARCHAR(10))
BEGIN
    DELETE t FROM PM_tmpReceiveItem t WHERE t.SessionID = SessionID;
    INSERT INTO PM_tmpReceiveItem (SessionID, RowID, MRowID, SOMRowID, ItemID, AbcID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, VatID, StoreID, LocalID,
           IvmAcctID, IdentityID, IsScale, RdRowID, iRow)
    SELECT SessionID, PM_fnNewID(), '', s.SOmRowID, l.ItemID, s.AbcID, IFNULL(c.UMID1, ''), s.QtyUM1, s.QtyUM1, s.QtyUM2, s.QtyUM3,
           IFNULL(c.VatID1, ''), s.StoreID, s.LocalID, IF(s.IvmAcctID = '', IFNULL(c.IvmAcctID, ''), s.IvmAcctID), s.IdentityID, 1, s.RdRowID,
           ROW_NUMBER() OVER (ORDER BY s.CreatedDate, s.IdentityID)
      FROM SS_tmpIdentity s
      JOIN SS_tblIdentityList l ON l.IdentityID = s.IdentityID
      LEFT JOIN CL_tblItemList c ON c.ItemID = l.ItemID
     WHERE s.SessionID = SessionID;
    INSERT INTO PM_tmpReceiveItem (SessionID, RowID, MRowID, ItemID, AbcID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, VatID, StoreID, LocalID, IvmAcctID,
           IsScale, RdRowID, iRow)
    SELECT SessionID, PM_fnNewID(), '', SUBSTRING_INDEX(s.ViewI3ID, '|', 1), s.AbcID, IFNULL(c.UMID1, ''), s.QtyUM1, s.QtyUM1, s.QtyUM2, s.QtyUM3,
           IFNULL(c.VatID1, ''), s.StoreID, s.LocalID, IFNULL(c.IvmAcctID, ''), 1, s.RdRowID, s.RowNo
      FROM SS_tmpItemScale s LEFT JOIN CL_tblItemList c ON c.ItemID = SUBSTRING_INDEX(s.ViewI3ID, '|', 1)
     WHERE s.SessionID = SessionID AND s.ViewI3ID <> '';
    CALL PM_spReceiveItem_Load('', TransIV, SessionID, TRUE);
    DELETE t FROM PM_tmpReceiveItem t WHERE t.SessionID = SessionID;
END //

DELIMITER ;

-- The source documents an inspection slip takes its items from (QC_clsCheckGet, QC_clsCheck.ItemGet, ListGet): sales orders (SO),
-- purchase orders (PO), production and outsourcing orders (MO, OO), and the entries' stock lines of sales notes (SI),
-- purchase receipts (PI), adjustments (IA) and finished-goods receipts (MF, OF).

DELIMITER //

-- Fills QC_tmpSrc with the lines, one per document and item|colour|size, of the documents of kind TransRS that SessionID names:
-- picked in the picker (CZ_tblSelectedList), holding items picked there (CZ_tblItemList), or numbered SessionID (a typed number).
CREATE PROCEDURE QC_spCheckItem_Src(IN TransRS VARCHAR(10), IN SessionID VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS QC_tmpLine0;
    CREATE TEMPORARY TABLE QC_tmpLine0 (DocMRowID VARCHAR(20), DocID VARCHAR(50), DocDate DATE, ObjectID VARCHAR(50), BranchID VARCHAR(10),
        LineRowID VARCHAR(20), ItemID VARCHAR(50), ColorID VARCHAR(50), SizeID VARCHAR(50), QtyUM1 DECIMAL(18,4), SOMRowID VARCHAR(20),
        MPMRowID VARCHAR(20), POMRowID VARCHAR(20), MOMRowID VARCHAR(20), GAMRowID VARCHAR(20), iRow INT);
    IF TransRS = 'SO' THEN
        INSERT INTO QC_tmpLine0 SELECT o.MRowID, o.OrderID, o.OrderDate, o.ObjectID, o.BranchID, i.RowID, i.ItemID, i.ColorID, i.SizeID,
               i.QtyUM1, o.MRowID, '', '', '', '', i.iRow
          FROM SM_tblOrder o JOIN SM_tblOrderItem i ON i.MRowID = o.MRowID;
    ELSEIF TransRS = 'PO' THEN
        INSERT INTO QC_tmpLine0 SELECT o.MRowID, o.OrderID, o.OrderDate, o.ObjectID, o.BranchID, i.RowID, i.ItemID, i.ColorID, i.SizeID,
               i.QtyUM1, i.SOMRowID, i.MPMRowID, o.MRowID, '', '', i.iRow
          FROM PM_tblOrder o JOIN PM_tblOrderItem i ON i.MRowID = o.MRowID;
    ELSEIF TransRS IN ('MO', 'OO') THEN
        INSERT INTO QC_tmpLine0 SELECT o.MRowID, o.OrderID, o.OrderDate, o.ObjectID, o.BranchID, f.RowID, f.FItemID, f.FColorID, f.FSizeID,
               f.QtyUM1, f.SOMRowID, f.MPMRowID, '', o.MRowID, '', 0
          FROM MM_tblOrder o JOIN MM_tblOrderF f ON f.MRowID = o.MRowID WHERE o.TransID IN ('MO', 'OO');
    ELSEIF TransRS = 'SI' THEN
        INSERT INTO QC_tmpLine0 SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.ObjectID, e.BranchID, d.RowID, d.ItemID, d.ColorID, d.SizeID,
               d.QtyUM1, '', '', '', '', e.MRowID, d.iRow
          FROM GA_tblEntry e JOIN SM_tblDeliveryItem d ON d.MRowID = e.MRowID WHERE e.TransID = 'SI';
    ELSE
        INSERT INTO QC_tmpLine0 SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.ObjectID, e.BranchID, i.RowID, i.ItemID, i.ColorID, i.SizeID,
               i.QtyUM1, i.SOMRowID, i.MPMRowID, '', i.MOMRowID, e.MRowID, i.iRow
          FROM GA_tblEntry e JOIN IM_tblEntryItem i ON i.MRowID = e.MRowID
         WHERE e.TransID = TransRS OR (TransRS IN ('MF', 'OF') AND e.TransID IN ('MF', 'OF'));
    END IF;
    DROP TEMPORARY TABLE IF EXISTS QC_tmpSrc;
    CREATE TEMPORARY TABLE QC_tmpSrc AS
    SELECT l.DocMRowID, l.DocID, l.DocDate, l.ObjectID, l.BranchID, MIN(l.LineRowID) AS RowID,
           CONCAT(l.ItemID, '|', l.ColorID, '|', l.SizeID) AS ViewI3ID, l.ItemID, l.ColorID, l.SizeID, SUM(l.QtyUM1) AS QtyUM1,
           MIN(l.SOMRowID) AS SOMRowID, MIN(l.MPMRowID) AS MPMRowID, MIN(l.POMRowID) AS POMRowID, MIN(l.MOMRowID) AS MOMRowID,
           MIN(l.GAMRowID) AS GAMRowID, MIN(l.iRow) AS iRow
      FROM QC_tmpLine0 l
     WHERE l.DocMRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID)
        OR l.DocMRowID IN (SELECT c.SOMRowID FROM CZ_tblItemList c WHERE c.SessionID = SessionID AND TransRS = 'SO')
        OR l.DocMRowID IN (SELECT c.POMRowID FROM CZ_tblItemList c WHERE c.SessionID = SessionID AND TransRS = 'PO')
        OR l.DocMRowID IN (SELECT c.MOMRowID FROM CZ_tblItemList c WHERE c.SessionID = SessionID AND TransRS IN ('MO', 'OO'))
        OR l.DocMRowID IN (SELECT c.ViewW3ID FROM CZ_tblItemList c WHERE c.SessionID = SessionID)
        OR l.DocID = SessionID
     GROUP BY l.DocMRowID, l.DocID, l.DocDate, l.ObjectID, l.BranchID, l.ItemID, l.ColorID, l.SizeID;
    DROP TEMPORARY TABLE IF EXISTS QC_tmpLine0;
END //

-- IsLoad 0: the picker's item list of the documents picked under SessionID; IsLoad 1: the slip's item lines from the items picked
-- under SessionID (CZ_tblItemList, keyed by the document's MRowID in its own column or in ViewW3ID for entries), or, none picked,
-- every item of the documents that SessionID names.
CREATE PROCEDURE QC_spCheckItem_Pick(IN TransRS VARCHAR(10), IN SessionID VARCHAR(50), IN IsLoad BOOLEAN)
BEGIN
    CALL QC_spCheckItem_Src(TransRS, SessionID);
    IF IFNULL(IsLoad, 0) = 0 THEN
        SELECT s.DocMRowID AS MRowID, s.DocID AS DocumentID, s.DocDate AS DocumentDate, s.DocID AS SOID, s.DocID AS POID, s.DocID AS MOID,
               s.DocDate AS OrderDate, s.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, s.BranchID, s.RowID, s.ViewI3ID, s.ItemID,
               IFNULL(t.ItemName1, '') AS ItemName1, s.ColorID, s.SizeID, IFNULL(t.UMID1, '') AS UMID1, s.QtyUM1, s.SOMRowID, s.MPMRowID,
               s.POMRowID, s.MOMRowID, s.GAMRowID
          FROM QC_tmpSrc s LEFT JOIN CL_tblItemList t ON t.ItemID = s.ItemID LEFT JOIN CL_tblObjectList o ON o.ObjectID = s.ObjectID
         WHERE s.DocMRowID IN (SELECT z.MRowID FROM CZ_tblSelectedList z WHERE z.SessionID = SessionID)
         ORDER BY s.DocDate, s.DocID, s.iRow;
    ELSE
        DROP TEMPORARY TABLE IF EXISTS QC_tmpPicked;
        CREATE TEMPORARY TABLE QC_tmpPicked AS
        SELECT CASE WHEN TransRS = 'SO' THEN c.SOMRowID WHEN TransRS = 'PO' THEN c.POMRowID WHEN TransRS IN ('MO', 'OO') THEN c.MOMRowID
                    ELSE c.ViewW3ID END AS DocMRowID, c.ViewI3ID
          FROM CZ_tblItemList c WHERE c.SessionID = SessionID;
        SELECT s.RowID, s.ViewI3ID, s.ItemID, IFNULL(t.ItemName1, '') AS ItemName1, s.ColorID, s.SizeID, IFNULL(t.UMID1, '') AS UMID1,
               s.QtyUM1 AS QtyUM1RS, CAST(0 AS DECIMAL(18,4)) AS QtyUM1CK, CAST(0 AS DECIMAL(18,4)) AS QtyUM1ER,
               CAST(0 AS DECIMAL(18,4)) AS QtyUM1OK, CAST(0 AS DECIMAL(18,4)) AS QtyUM1PS, CAST(0 AS DECIMAL(18,4)) AS QtyUM1DM,
               s.SOMRowID, s.MPMRowID, s.POMRowID, s.MOMRowID, s.GAMRowID, '' AS Remark1, '' AS Remark2, 0 AS iRow
          FROM QC_tmpSrc s LEFT JOIN CL_tblItemList t ON t.ItemID = s.ItemID
         WHERE EXISTS (SELECT 1 FROM QC_tmpPicked p WHERE p.DocMRowID = s.DocMRowID AND p.ViewI3ID = s.ViewI3ID)
            OR (NOT EXISTS (SELECT 1 FROM QC_tmpPicked p) AND s.DocID = SessionID)
         ORDER BY s.DocDate, s.DocID, s.iRow;
        DROP TEMPORARY TABLE IF EXISTS QC_tmpPicked;
    END IF;
    DROP TEMPORARY TABLE IF EXISTS QC_tmpSrc;
END //

CREATE PROCEDURE QC_spCheckItem_GSO(IN SessionID VARCHAR(50), IN IsLoad BOOLEAN) BEGIN CALL QC_spCheckItem_Pick('SO', SessionID, IsLoad); END //
CREATE PROCEDURE QC_spCheckItem_GPO(IN SessionID VARCHAR(50), IN IsLoad BOOLEAN) BEGIN CALL QC_spCheckItem_Pick('PO', SessionID, IsLoad); END //
CREATE PROCEDURE QC_spCheckItem_GMO(IN SessionID VARCHAR(50), IN IsLoad BOOLEAN) BEGIN CALL QC_spCheckItem_Pick('MO', SessionID, IsLoad); END //
CREATE PROCEDURE QC_spCheckItem_GSI(IN SessionID VARCHAR(50), IN IsLoad BOOLEAN) BEGIN CALL QC_spCheckItem_Pick('SI', SessionID, IsLoad); END //
CREATE PROCEDURE QC_spCheckItem_GPI(IN SessionID VARCHAR(50), IN IsLoad BOOLEAN) BEGIN CALL QC_spCheckItem_Pick('PI', SessionID, IsLoad); END //
CREATE PROCEDURE QC_spCheckItem_GIA(IN SessionID VARCHAR(50), IN IsLoad BOOLEAN) BEGIN CALL QC_spCheckItem_Pick('IA', SessionID, IsLoad); END //
CREATE PROCEDURE QC_spCheckItem_GMF(IN SessionID VARCHAR(50), IN IsLoad BOOLEAN) BEGIN CALL QC_spCheckItem_Pick('MF', SessionID, IsLoad); END //

-- The object (customer, supplier, workshop) of the source document of kind TransRS numbered EntryID.
CREATE PROCEDURE QC_spCheck_Get(IN TransRS VARCHAR(10), IN EntryID VARCHAR(50))
BEGIN
    CALL QC_spCheckItem_Src(TransRS, EntryID);
    SELECT s.DocMRowID AS MRowID, s.DocID AS EntryID, s.ObjectID FROM QC_tmpSrc s WHERE s.DocID = EntryID LIMIT 1;
    DROP TEMPORARY TABLE IF EXISTS QC_tmpSrc;
END //

DELIMITER ;

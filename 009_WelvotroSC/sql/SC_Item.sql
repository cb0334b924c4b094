-- Gate control (SC_clsItem, SC_frmItem; SCO goods out, SCI goods in): a stock document scanned at the gate by its number (or
-- MRowID) that carries goods out or in (IM's stock lines, IM_tblEntryItem.IsInput; SM's delivery notes out, its returns in), its
-- goods, and each confirmation or cancellation of their passing, logged in SC_tblInspectedLog; the last one stands.

CREATE TABLE SC_tblInspectedLog (
    iRowID      INT         NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID      VARCHAR(20) NOT NULL,
    iInspected  BOOLEAN     NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20) NOT NULL DEFAULT '',
    CreatedDate DATETIME    NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (MRowID)
);

DELIMITER //

-- The document numbered Barcode with goods going out (IsOut) or in; Inherited 1 once its passing is confirmed.
CREATE PROCEDURE SC_spItem_Get(IN Barcode VARCHAR(50), IN IsOut BOOLEAN)
BEGIN
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.BranchID, e.TransID, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           e.Memo1, e.Memo2, e.iApp, e.iClosed,
           IFNULL((SELECT l.iInspected FROM SC_tblInspectedLog l WHERE l.MRowID = e.MRowID ORDER BY l.iRowID DESC LIMIT 1), 0) AS Inherited
      FROM GA_tblEntry e LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
     WHERE IFNULL(Barcode, '') <> '' AND (e.DocumentID = Barcode OR e.MRowID = Barcode)
       AND (EXISTS (SELECT 1 FROM IM_tblEntryItem i WHERE i.MRowID = e.MRowID AND i.IsInput <> IFNULL(IsOut, 0))
            OR EXISTS (SELECT 1 FROM SM_tblDelivery s WHERE s.MRowID = e.MRowID AND s.IsST <> IFNULL(IsOut, 0)))
     ORDER BY e.DocumentDate DESC, e.MRowID;
END //

-- The goods of document MRowID.
CREATE PROCEDURE SC_spItemDetail(IN MRowID VARCHAR(20))
BEGIN
    SELECT q.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.ColorID, q.SizeID, q.LotID, IFNULL(t.LotNo, '') AS LotNo, q.StoreID,
           IFNULL(c.UMID1, '') AS UMID1, q.QtyUM1, IFNULL(c.UMID2, '') AS UMID2, q.QtyUM2, q.Remark1
      FROM (SELECT i.ItemID, i.ColorID, i.SizeID, i.LotID, i.StoreID, i.QtyUM1, i.QtyUM2, i.Remark1, i.iRow
              FROM IM_tblEntryItem i WHERE i.MRowID = MRowID
            UNION ALL
            SELECT d.ItemID, d.ColorID, d.SizeID, d.LotID, d.StoreID, d.QtyUM1, d.QtyUM2, IFNULL(b.Remark1, ''), d.iRow
              FROM SM_tblDeliveryItem d LEFT JOIN SM_tblDeliverySub b ON b.RowID = d.RowID WHERE d.MRowID = MRowID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.ItemID LEFT JOIN CL_tblItemLot t ON t.LotID = q.LotID
     ORDER BY q.iRow;
END //

-- Who confirmed (iInspected 1) or cancelled the passing of document MRowID, and when.
CREATE PROCEDURE SC_spInspectedLog_Get(IN MRowID VARCHAR(20))
BEGIN
    SELECT l.iRowID, l.MRowID, l.iInspected, l.CreatorID, IFNULL(u.UserName, '') AS CreatorName, l.CreatedDate
      FROM SC_tblInspectedLog l LEFT JOIN AD_tblUserList u ON u.UserID = l.CreatorID
     WHERE l.MRowID = MRowID ORDER BY l.iRowID DESC;
END //

CREATE PROCEDURE SC_spInspectedLog_Save(IN MRowID VARCHAR(20), IN iInspected BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO SC_tblInspectedLog (MRowID, iInspected, CreatorID)
    SELECT e.MRowID, IFNULL(iInspected, 0), IFNULL(CreatorID, '') FROM GA_tblEntry e WHERE e.MRowID = MRowID;
END //

DELIMITER ;

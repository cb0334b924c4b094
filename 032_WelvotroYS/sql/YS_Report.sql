-- YS's reports (YS1-YS8, YSZ1-YSZ3) and prints (YS_prtBarcode, YS_prtPackage, YS_prtPacking), from the scans, cartons and
-- packing lists that the entry screens write. Each report fills z<OutputName>_YS_tmp<name after YS_rpt>1 (option 1, print),
-- 2 (pivot) and 3 (option 2; 5 for YS_rpt4Package); each print fills z<OutputName>_YS_prt<name>1, 2 (and 3).

DELIMITER //

-- A report's picker value: '' or '%' takes all, '<Listed>' the codes picked under the session (CZ_tblPrintListed), else a pattern.
CREATE FUNCTION YS_fnIn(SessionID VARCHAR(50), ListID VARCHAR(20), Val VARCHAR(100), Code VARCHAR(50)) RETURNS BOOLEAN READS SQL DATA
    RETURN CASE WHEN IFNULL(Val, '') IN ('', '%') THEN TRUE
                WHEN LOWER(Val) = '<listed>' THEN EXISTS (SELECT 1 FROM CZ_tblPrintListed l WHERE l.SessionID = SessionID AND l.ListID = ListID AND l.PrintID = Code)
                ELSE Code LIKE REPLACE(Val, '*', '%') END //

-- Whether a PO number passes the customer and SO number boxes: those of the PO's cartons (a box scan carries only its PO).
CREATE FUNCTION YS_fnPOPick(SessionID VARCHAR(50), ObjectID VARCHAR(100), SONo VARCHAR(50), PONo VARCHAR(50)) RETURNS BOOLEAN READS SQL DATA
    RETURN (YS_fnIn(SessionID, 'YSO', ObjectID, '') AND IFNULL(SONo, '') = '')
        OR EXISTS (SELECT 1 FROM YS_tblPackage p WHERE p.PONo = PONo AND p.PONo <> '' AND YS_fnIn(SessionID, 'YSO', ObjectID, p.ObjectID)
                      AND (IFNULL(SONo, '') = '' OR p.SONo LIKE SONo)) //

-- The session table YS_tmpOut written as z<OutputName>_YS_<TblName>.
CREATE PROCEDURE YS_spOut(IN OutputName VARCHAR(100), IN TblName VARCHAR(50))
BEGIN
    SET @YS_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_YS_', TblName), '`', '``'), '`');
    SET @YS_sql = CONCAT('DROP TABLE IF EXISTS ', @YS_tbl);
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
    SET @YS_sql = CONCAT('CREATE TABLE ', @YS_tbl, ' AS SELECT o.* FROM YS_tmpOut o');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

-- Every scan as pairs moved (YS_tmpMove): a box is its product barcode's pair(s), a carton its lines; a move (iTrans 0) takes
-- out of StoreID1 and puts into StoreID2, iTrans 1 takes out of StoreID1, iTrans 2 puts into StoreID2.
CREATE PROCEDURE YS_spMoves()
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YS_tmpMove;
    CREATE TEMPORARY TABLE YS_tmpMove AS
    SELECT s.RowID, s.ScanDate, s.iTrans, IF(m.Dir = 1, s.StoreID2, s.StoreID1) AS StoreID, m.Dir, s.PackID,
           IF(s.PackID = '', s.ItemID, i.ItemID) AS ItemID, IF(s.PackID = '', s.ColorID, i.ColorID) AS ColorID,
           IF(s.PackID = '', s.SizeID, i.SizeID) AS SizeID, IF(s.PackID = '', s.QtyBox, i.QtyPair) * m.Dir AS Qty
      FROM YS_tblScan s
      JOIN (SELECT 1 AS Dir UNION ALL SELECT -1) m ON (m.Dir = 1 AND s.iTrans IN (0, 2)) OR (m.Dir = -1 AND s.iTrans IN (0, 1))
      LEFT JOIN YS_tblPackageItem i ON i.PackID = s.PackID AND s.PackID <> ''
     WHERE s.PackID = '' OR i.RowID IS NOT NULL;
END //

-- The box scans of one kind (iTrans 2 in, 1 out) in the period: each scan (1, 2) and the sum by store and product (3).
CREATE PROCEDURE YS_spBoxReport(IN Name VARCHAR(30), IN iTrans TINYINT, IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN StoreID VARCHAR(50),
    IN Remark VARCHAR(200), IN OutputName VARCHAR(100), IN ObjectID VARCHAR(50), IN SONo VARCHAR(50), IN PONo VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YS_tmpOut;
    CREATE TEMPORARY TABLE YS_tmpOut AS
    SELECT IF(iTrans = 1, s.StoreID1, s.StoreID2) AS StoreID, IFNULL(w.StoreName1, '') AS StoreName1, s.ScanDate, s.Barcode,
           s.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(i.UMname, '') AS UMname, s.ColorID, IFNULL(c.ColorName1, '') AS ColorName1,
           s.SizeID, IFNULL(z.SizeName1, '') AS SizeName1, s.QtyBox, s.EntryID, s.Remark, s.CreatorID
      FROM YS_tblScan s
      LEFT JOIN YS_tblStore w ON w.StoreID = IF(iTrans = 1, s.StoreID1, s.StoreID2)
      LEFT JOIN YS_tblItem i ON i.ItemID = s.ItemID LEFT JOIN YS_tblColor c ON c.ColorID = s.ColorID LEFT JOIN YS_tblSize z ON z.SizeID = s.SizeID
     WHERE s.PackID = '' AND s.iTrans = iTrans AND s.ScanDate >= Date1 AND s.ScanDate < DATE_ADD(Date2, INTERVAL 1 DAY)
       AND YS_fnIn(SessionID, 'YSS', StoreID, IF(iTrans = 1, s.StoreID1, s.StoreID2))
       AND (IFNULL(Remark, '') = '' OR s.Remark LIKE CONCAT('%', Remark, '%'))
       AND (IFNULL(PONo, '') = '' OR s.PONo LIKE PONo) AND YS_fnPOPick(SessionID, ObjectID, SONo, s.PONo);
    CALL YS_spOut(OutputName, CONCAT('tmp', Name, '1'));
    CALL YS_spOut(OutputName, CONCAT('tmp', Name, '2'));
    DROP TEMPORARY TABLE IF EXISTS YS_tmpSum;
    CREATE TEMPORARY TABLE YS_tmpSum AS
    SELECT o.StoreID, o.StoreName1, o.ItemID, o.ItemName1, o.UMname, o.ColorID, o.ColorName1, o.SizeID, o.SizeName1, SUM(o.QtyBox) AS QtyBox
      FROM YS_tmpOut o GROUP BY o.StoreID, o.StoreName1, o.ItemID, o.ItemName1, o.UMname, o.ColorID, o.ColorName1, o.SizeID, o.SizeName1;
    DROP TEMPORARY TABLE YS_tmpOut;
    ALTER TABLE YS_tmpSum RENAME TO YS_tmpOut;
    CALL YS_spOut(OutputName, CONCAT('tmp', Name, '3'));
    DROP TEMPORARY TABLE YS_tmpOut;
END //

CREATE PROCEDURE YS_rpt1Product(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN StoreID VARCHAR(50),
    IN SONo VARCHAR(50), IN PONo VARCHAR(50), IN Remark VARCHAR(200), IN OutputName VARCHAR(100))
BEGIN
    CALL YS_spBoxReport('1Product', 2, SessionID, Date1, Date2, StoreID, Remark, OutputName, ObjectID, SONo, PONo);
END //

CREATE PROCEDURE YS_rpt2Product(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN StoreID VARCHAR(50),
    IN SONo VARCHAR(50), IN PONo VARCHAR(50), IN Remark VARCHAR(200), IN OutputName VARCHAR(100))
BEGIN
    CALL YS_spBoxReport('2Product', 1, SessionID, Date1, Date2, StoreID, Remark, OutputName, ObjectID, SONo, PONo);
END //

-- The carton scans of one kind (iTrans 2 in, 1 out) in the period: each carton (1) and its lines (2, and 3 or 5: Item, Color, Size).
CREATE PROCEDURE YS_spPackReport(IN Name VARCHAR(30), IN Last TINYINT, IN iTrans TINYINT, IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE,
    IN ObjectID VARCHAR(50), IN StoreID VARCHAR(50), IN SONo VARCHAR(50), IN PONo VARCHAR(50), IN PackingID VARCHAR(50), IN EntryID VARCHAR(50),
    IN Remark VARCHAR(200), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YS_tmpOut;
    CREATE TEMPORARY TABLE YS_tmpOut AS
    SELECT IF(iTrans = 1, s.StoreID1, s.StoreID2) AS StoreID, IFNULL(w.StoreName1, '') AS StoreName1, s.ScanDate, s.PackID,
           p.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, p.SONo, p.PONo, p.PackNo,
           IFNULL((SELECT SUM(k.QtyPair) FROM YS_tblPackageItem k WHERE k.PackID = s.PackID), 0) AS QtyPair,
           IFNULL((SELECT SUM(k.QtyPair * k.KgGross) FROM YS_tblPackageItem k WHERE k.PackID = s.PackID), 0) + p.KgBag AS KgGross,
           s.PackingID, s.EntryID, s.Remark, s.CreatorID
      FROM YS_tblScan s JOIN YS_tblPackage p ON p.PackID = s.PackID
      LEFT JOIN YS_tblObject o ON o.ObjectID = p.ObjectID LEFT JOIN YS_tblStore w ON w.StoreID = IF(iTrans = 1, s.StoreID1, s.StoreID2)
     WHERE s.PackID <> '' AND s.iTrans = iTrans AND s.ScanDate >= Date1 AND s.ScanDate < DATE_ADD(Date2, INTERVAL 1 DAY)
       AND YS_fnIn(SessionID, 'YSS', StoreID, IF(iTrans = 1, s.StoreID1, s.StoreID2)) AND YS_fnIn(SessionID, 'YSO', ObjectID, p.ObjectID)
       AND (IFNULL(SONo, '') = '' OR p.SONo LIKE SONo) AND (IFNULL(PONo, '') = '' OR p.PONo LIKE PONo)
       AND (IFNULL(PackingID, '') = '' OR s.PackingID LIKE PackingID) AND (IFNULL(EntryID, '') = '' OR s.EntryID LIKE EntryID)
       AND (IFNULL(Remark, '') = '' OR s.Remark LIKE CONCAT('%', Remark, '%'));
    CALL YS_spOut(OutputName, CONCAT('tmp', Name, '1'));
    DROP TEMPORARY TABLE IF EXISTS YS_tmpSum;
    CREATE TEMPORARY TABLE YS_tmpSum AS
    SELECT o.StoreID, o.StoreName1, o.ScanDate, o.PackID, o.ObjectID, o.ObjectName1, o.SONo, o.PONo, o.PackNo,
           k.ItemID AS Item, IFNULL(i.ItemName1, '') AS ItemName1, k.ColorID AS Color, k.SizeID AS Size, k.QtyPair, o.Remark
      FROM YS_tmpOut o JOIN YS_tblPackageItem k ON k.PackID = o.PackID LEFT JOIN YS_tblItem i ON i.ItemID = k.ItemID;
    DROP TEMPORARY TABLE YS_tmpOut;
    ALTER TABLE YS_tmpSum RENAME TO YS_tmpOut;
    CALL YS_spOut(OutputName, CONCAT('tmp', Name, '2'));
    CALL YS_spOut(OutputName, CONCAT('tmp', Name, Last));
    DROP TEMPORARY TABLE YS_tmpOut;
END //

CREATE PROCEDURE YS_rpt3Package(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN StoreID VARCHAR(50),
    IN SONo VARCHAR(50), IN PONo VARCHAR(50), IN Remark VARCHAR(200), IN OutputName VARCHAR(100))
BEGIN
    CALL YS_spPackReport('3Package', 3, 2, SessionID, Date1, Date2, ObjectID, StoreID, SONo, PONo, '', '', Remark, OutputName);
END //

CREATE PROCEDURE YS_rpt4Package(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN StoreID VARCHAR(50),
    IN SONo VARCHAR(50), IN PONo VARCHAR(50), IN PackingID VARCHAR(50), IN EntryID VARCHAR(50), IN Remark VARCHAR(200), IN OutputName VARCHAR(100))
BEGIN
    CALL YS_spPackReport('4Package', 5, 1, SessionID, Date1, Date2, ObjectID, StoreID, SONo, PONo, PackingID, EntryID, Remark, OutputName);
END //

-- The packing lists made in the period: each carton (1) and its lines (2, 3); the store a carton went out of (else is in).
CREATE PROCEDURE YS_rpt5Packing(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN StoreID VARCHAR(50),
    IN PackingID VARCHAR(50), IN PONo VARCHAR(50), IN InvoiceNo VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YS_tmpOut;
    CREATE TEMPORARY TABLE YS_tmpOut AS
    SELECT g.InvoiceNo, g.MRowID AS PackingID, g.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, g.Port1Name, g.Port2Name, g.CreatedDate,
           k.PackID, IFNULL(p.SONo, '') AS SONo, IFNULL(p.PONo, '') AS PONo, IFNULL(p.PackNo, 0) AS PackNo,
           IFNULL((SELECT SUM(i.QtyPair) FROM YS_tblPackageItem i WHERE i.PackID = k.PackID), 0) AS QtyPair,
           IFNULL((SELECT SUM(i.QtyPair * i.KgNet) FROM YS_tblPackageItem i WHERE i.PackID = k.PackID), 0) AS KgNet,
           IFNULL((SELECT SUM(i.QtyPair * i.KgGross) FROM YS_tblPackageItem i WHERE i.PackID = k.PackID), 0) + IFNULL(p.KgBag, 0) AS KgGross,
           IFNULL(p.DimL, 0) AS DimL, IFNULL(p.DimW, 0) AS DimW, IFNULL(p.DimH, 0) AS DimH, k.Remark
      FROM YS_tblPacking g JOIN YS_tblPackingItem k ON k.MRowID = g.MRowID
      LEFT JOIN YS_tblPackage p ON p.PackID = k.PackID LEFT JOIN YS_tblObject o ON o.ObjectID = g.ObjectID
     WHERE g.CreatedDate >= Date1 AND g.CreatedDate < DATE_ADD(Date2, INTERVAL 1 DAY) AND YS_fnIn(SessionID, 'YSO', ObjectID, g.ObjectID)
       AND YS_fnIn(SessionID, 'YSS', StoreID, IFNULL((SELECT s.StoreID1 FROM YS_tblScan s WHERE s.PackID = k.PackID AND s.iTrans = 1
                                                      ORDER BY s.ScanDate DESC, s.RowID DESC LIMIT 1), YS_fnPackStore(k.PackID)))
       AND (IFNULL(PackingID, '') = '' OR g.MRowID LIKE PackingID) AND (IFNULL(PONo, '') = '' OR p.PONo LIKE PONo)
       AND (IFNULL(InvoiceNo, '') = '' OR g.InvoiceNo LIKE InvoiceNo);
    CALL YS_spOut(OutputName, 'tmp5Packing1');
    DROP TEMPORARY TABLE IF EXISTS YS_tmpSum;
    CREATE TEMPORARY TABLE YS_tmpSum AS
    SELECT o.InvoiceNo, o.PackingID, o.ObjectID, o.ObjectName1, o.PackID, o.SONo, o.PONo, o.PackNo, i.ItemID, IFNULL(t.ItemName1, '') AS ItemName1,
           i.ColorID, i.SizeID, i.QtyPair, i.QtyPair * i.KgNet AS KgNet, i.QtyPair * i.KgGross AS KgGross
      FROM YS_tmpOut o JOIN YS_tblPackageItem i ON i.PackID = o.PackID LEFT JOIN YS_tblItem t ON t.ItemID = i.ItemID;
    DROP TEMPORARY TABLE YS_tmpOut;
    ALTER TABLE YS_tmpSum RENAME TO YS_tmpOut;
    CALL YS_spOut(OutputName, 'tmp5Packing2');
    CALL YS_spOut(OutputName, 'tmp5Packing3');
    DROP TEMPORARY TABLE YS_tmpOut;
END //

-- The cartons in store at the end of Date2 (their last scan by then put them in), one row each (1, 2); IsReturn lists them.
CREATE PROCEDURE YS_rpt6Package(IN SessionID VARCHAR(50), IN Date2 DATE, IN ObjectID VARCHAR(50), IN StoreID VARCHAR(50), IN SONo VARCHAR(50),
    IN PONo VARCHAR(50), IN PackID VARCHAR(50), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YS_tmpOut;
    CREATE TEMPORARY TABLE YS_tmpOut AS
    SELECT s.StoreID2 AS StoreID, IFNULL(w.StoreName1, '') AS StoreName1, p.PackID, p.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           p.SONo, p.PONo, p.PackNo, IFNULL((SELECT SUM(i.QtyPair) FROM YS_tblPackageItem i WHERE i.PackID = p.PackID), 0) AS QtyPair,
           IFNULL((SELECT SUM(i.QtyPair * i.KgGross) FROM YS_tblPackageItem i WHERE i.PackID = p.PackID), 0) + p.KgBag AS KgGross,
           p.DimL, p.DimW, p.DimH, s.ScanDate AS DateIn
      FROM YS_tblPackage p
      JOIN YS_tblScan s ON s.RowID = (SELECT l.RowID FROM YS_tblScan l WHERE l.PackID = p.PackID AND l.ScanDate < DATE_ADD(Date2, INTERVAL 1 DAY)
                                        ORDER BY l.ScanDate DESC, l.RowID DESC LIMIT 1)
      LEFT JOIN YS_tblStore w ON w.StoreID = s.StoreID2 LEFT JOIN YS_tblObject o ON o.ObjectID = p.ObjectID
     WHERE s.iTrans <> 1 AND YS_fnIn(SessionID, 'YSS', StoreID, s.StoreID2) AND YS_fnIn(SessionID, 'YSO', ObjectID, p.ObjectID)
       AND (IFNULL(SONo, '') = '' OR p.SONo LIKE SONo) AND (IFNULL(PONo, '') = '' OR p.PONo LIKE PONo)
       AND (IFNULL(PackID, '') = '' OR p.PackID LIKE PackID);
    CALL YS_spOut(OutputName, 'tmp6Package1');
    CALL YS_spOut(OutputName, 'tmp6Package2');
    IF IsReturn THEN SELECT o.* FROM YS_tmpOut o ORDER BY o.StoreID, o.SONo, o.PONo, o.PackNo; END IF;
    DROP TEMPORARY TABLE YS_tmpOut;
END //

-- The cartons packed that no scan has put in a store picked yet (1, 2); IsReturn lists them.
CREATE PROCEDURE YS_rpt8Package(IN SessionID VARCHAR(50), IN ObjectID VARCHAR(50), IN StoreID VARCHAR(50), IN SONo VARCHAR(50), IN PONo VARCHAR(50),
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YS_tmpOut;
    CREATE TEMPORARY TABLE YS_tmpOut AS
    SELECT p.PackID, p.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, p.SONo, p.PONo, p.PackNo,
           IFNULL((SELECT SUM(i.QtyPair) FROM YS_tblPackageItem i WHERE i.PackID = p.PackID), 0) AS QtyPair,
           IFNULL((SELECT SUM(i.QtyPair * i.KgNet) FROM YS_tblPackageItem i WHERE i.PackID = p.PackID), 0) AS KgNet,
           IFNULL((SELECT SUM(i.QtyPair * i.KgGross) FROM YS_tblPackageItem i WHERE i.PackID = p.PackID), 0) + p.KgBag AS KgGross,
           p.DimL, p.DimW, p.DimH, p.CreatedDate, p.CreatorID
      FROM YS_tblPackage p LEFT JOIN YS_tblObject o ON o.ObjectID = p.ObjectID
     WHERE NOT EXISTS (SELECT 1 FROM YS_tblScan s WHERE s.PackID = p.PackID AND YS_fnIn(SessionID, 'YSS', StoreID, s.StoreID2))
       AND YS_fnIn(SessionID, 'YSO', ObjectID, p.ObjectID)
       AND (IFNULL(SONo, '') = '' OR p.SONo LIKE SONo) AND (IFNULL(PONo, '') = '' OR p.PONo LIKE PONo);
    CALL YS_spOut(OutputName, 'tmp8Package1');
    CALL YS_spOut(OutputName, 'tmp8Package2');
    IF IsReturn THEN SELECT o.* FROM YS_tmpOut o ORDER BY o.SONo, o.PONo, o.PackNo; END IF;
    DROP TEMPORARY TABLE YS_tmpOut;
END //

-- Delivery by order: each carton of the object's orders with its first scan in, its last scan out by Date2 and the store it is in
-- then (2, 3); by order (1): cartons packed, stored in and shipped in the period, in store at Date2, and not yet shipped.
CREATE PROCEDURE YS_rptZDelivery(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN StoreID VARCHAR(50),
    IN SONo VARCHAR(50), IN PONo VARCHAR(50), IN Remark VARCHAR(200), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vEnd DATETIME DEFAULT DATE_ADD(Date2, INTERVAL 1 DAY);
    DROP TEMPORARY TABLE IF EXISTS YS_tmpOut;
    CREATE TEMPORARY TABLE YS_tmpOut AS
    SELECT p.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, p.SONo, p.PONo, p.PackNo, p.PackID,
           IFNULL((SELECT SUM(i.QtyPair) FROM YS_tblPackageItem i WHERE i.PackID = p.PackID), 0) AS QtyPair,
           (SELECT MIN(s.ScanDate) FROM YS_tblScan s WHERE s.PackID = p.PackID AND s.iTrans = 2 AND s.ScanDate < vEnd) AS DateIn,
           (SELECT MAX(s.ScanDate) FROM YS_tblScan s WHERE s.PackID = p.PackID AND s.iTrans = 1 AND s.ScanDate < vEnd) AS DateOut,
           IFNULL((SELECT IF(s.iTrans = 1, '', s.StoreID2) FROM YS_tblScan s WHERE s.PackID = p.PackID AND s.ScanDate < vEnd
                    ORDER BY s.ScanDate DESC, s.RowID DESC LIMIT 1), '') AS StoreID
      FROM YS_tblPackage p LEFT JOIN YS_tblObject o ON o.ObjectID = p.ObjectID
     WHERE p.CreatedDate < vEnd AND YS_fnIn(SessionID, 'YSO', ObjectID, p.ObjectID)
       AND (IFNULL(SONo, '') = '' OR p.SONo LIKE SONo) AND (IFNULL(PONo, '') = '' OR p.PONo LIKE PONo)
       AND (IFNULL(Remark, '') = '' OR EXISTS (SELECT 1 FROM YS_tblScan s WHERE s.PackID = p.PackID AND s.Remark LIKE CONCAT('%', Remark, '%')));
    DELETE o FROM YS_tmpOut o WHERE NOT YS_fnIn(SessionID, 'YSS', StoreID, o.StoreID);
    CALL YS_spOut(OutputName, 'tmpZDelivery2');
    CALL YS_spOut(OutputName, 'tmpZDelivery3');
    DROP TEMPORARY TABLE IF EXISTS YS_tmpSum;
    CREATE TEMPORARY TABLE YS_tmpSum AS
    SELECT o.ObjectID, o.ObjectName1, o.SONo, o.PONo, COUNT(*) AS QtyPack, SUM(o.QtyPair) AS QtyPair,
           SUM(IFNULL(o.DateIn >= Date1, 0)) AS QtyIn, SUM(IFNULL(o.DateOut >= Date1, 0)) AS QtyOut, SUM(o.StoreID <> '') AS QtyStock, SUM(o.DateOut IS NULL) AS QtyLeft
      FROM YS_tmpOut o GROUP BY o.ObjectID, o.ObjectName1, o.SONo, o.PONo;
    DROP TEMPORARY TABLE YS_tmpOut;
    ALTER TABLE YS_tmpSum RENAME TO YS_tmpOut;
    CALL YS_spOut(OutputName, 'tmpZDelivery1');
    DROP TEMPORARY TABLE YS_tmpOut;
END //

-- Pairs in, out and in store by product: at the start of Date1, moved in and out in the period, at the end of Date2; by
-- store (2, 3) and over the stores picked (1).
CREATE PROCEDURE YS_rptZProduct(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN StoreID VARCHAR(50),
    IN SONo VARCHAR(50), IN PONo VARCHAR(50), IN Remark VARCHAR(200), IN OutputName VARCHAR(100))
BEGIN
    CALL YS_spMoves();
    DROP TEMPORARY TABLE IF EXISTS YS_tmpOut;
    CREATE TEMPORARY TABLE YS_tmpOut AS
    SELECT m.StoreID, IFNULL(w.StoreName1, '') AS StoreName1, m.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, m.ColorID, m.SizeID,
           SUM(IF(m.ScanDate < Date1, m.Qty, 0)) AS QtyOpen,
           SUM(IF(m.ScanDate >= Date1 AND m.Qty > 0, m.Qty, 0)) AS QtyIn, SUM(IF(m.ScanDate >= Date1 AND m.Qty < 0, -m.Qty, 0)) AS QtyOut,
           SUM(m.Qty) AS QtyClose
      FROM YS_tmpMove m LEFT JOIN YS_tblStore w ON w.StoreID = m.StoreID LEFT JOIN YS_tblItem i ON i.ItemID = m.ItemID
      JOIN YS_tblScan s ON s.RowID = m.RowID LEFT JOIN YS_tblPackage p ON p.PackID = m.PackID AND m.PackID <> ''
     WHERE m.ScanDate < DATE_ADD(Date2, INTERVAL 1 DAY) AND YS_fnIn(SessionID, 'YSS', StoreID, m.StoreID)
       AND IF(p.PackID IS NULL, YS_fnPOPick(SessionID, ObjectID, SONo, s.PONo),
              YS_fnIn(SessionID, 'YSO', ObjectID, p.ObjectID) AND (IFNULL(SONo, '') = '' OR p.SONo LIKE SONo))
       AND (IFNULL(PONo, '') = '' OR IFNULL(p.PONo, s.PONo) LIKE PONo) AND (IFNULL(Remark, '') = '' OR s.Remark LIKE CONCAT('%', Remark, '%'))
     GROUP BY m.StoreID, w.StoreName1, m.ItemID, i.ItemName1, m.ColorID, m.SizeID;
    DROP TEMPORARY TABLE YS_tmpMove;
    CALL YS_spOut(OutputName, 'tmpZProduct2');
    CALL YS_spOut(OutputName, 'tmpZProduct3');
    DROP TEMPORARY TABLE IF EXISTS YS_tmpSum;
    CREATE TEMPORARY TABLE YS_tmpSum AS
    SELECT o.ItemID, o.ItemName1, o.ColorID, o.SizeID, SUM(o.QtyOpen) AS QtyOpen, SUM(o.QtyIn) AS QtyIn, SUM(o.QtyOut) AS QtyOut, SUM(o.QtyClose) AS QtyClose
      FROM YS_tmpOut o GROUP BY o.ItemID, o.ItemName1, o.ColorID, o.SizeID;
    DROP TEMPORARY TABLE YS_tmpOut;
    ALTER TABLE YS_tmpSum RENAME TO YS_tmpOut;
    CALL YS_spOut(OutputName, 'tmpZProduct1');
    DROP TEMPORARY TABLE YS_tmpOut;
END //

-- The cartons (packing material) made in the period: each carton (2, 3) and how many of each size with their bags' weight (1).
CREATE PROCEDURE YS_rptZMaterial(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN StoreID VARCHAR(50),
    IN SONo VARCHAR(50), IN PONo VARCHAR(50), IN Remark VARCHAR(200), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YS_tmpOut;
    CREATE TEMPORARY TABLE YS_tmpOut AS
    SELECT p.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, p.SONo, p.PONo, p.PackNo, p.PackID, p.DimL, p.DimW, p.DimH, p.KgBag, p.CreatedDate
      FROM YS_tblPackage p LEFT JOIN YS_tblObject o ON o.ObjectID = p.ObjectID
     WHERE p.CreatedDate >= Date1 AND p.CreatedDate < DATE_ADD(Date2, INTERVAL 1 DAY) AND YS_fnIn(SessionID, 'YSO', ObjectID, p.ObjectID)
       AND (IFNULL(SONo, '') = '' OR p.SONo LIKE SONo) AND (IFNULL(PONo, '') = '' OR p.PONo LIKE PONo)
       AND YS_fnIn(SessionID, 'YSS', StoreID, YS_fnPackStore(p.PackID))
       AND (IFNULL(Remark, '') = '' OR EXISTS (SELECT 1 FROM YS_tblScan s WHERE s.PackID = p.PackID AND s.Remark LIKE CONCAT('%', Remark, '%')));
    CALL YS_spOut(OutputName, 'tmpZMaterial2');
    CALL YS_spOut(OutputName, 'tmpZMaterial3');
    DROP TEMPORARY TABLE IF EXISTS YS_tmpSum;
    CREATE TEMPORARY TABLE YS_tmpSum AS
    SELECT o.DimL, o.DimW, o.DimH, COUNT(*) AS QtyPack, SUM(o.KgBag) AS KgBag FROM YS_tmpOut o GROUP BY o.DimL, o.DimW, o.DimH;
    DROP TEMPORARY TABLE YS_tmpOut;
    ALTER TABLE YS_tmpSum RENAME TO YS_tmpOut;
    CALL YS_spOut(OutputName, 'tmpZMaterial1');
    DROP TEMPORARY TABLE YS_tmpOut;
END //

-- The cartons put in the selected list under SessionID: each carton (prtPackage1) and its lines (prtPackage2), for the labels.
CREATE PROCEDURE YS_prtPackage(IN SessionID VARCHAR(20), IN MenuID VARCHAR(10), IN ReportID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YS_tmpOut;
    CREATE TEMPORARY TABLE YS_tmpOut AS
    SELECT p.PackID, p.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, IFNULL(o.Address1, '') AS Address1, p.SONo, p.PONo, p.PackNo,
           IFNULL((SELECT SUM(i.QtyPair) FROM YS_tblPackageItem i WHERE i.PackID = p.PackID), 0) AS QtyPair,
           IFNULL((SELECT SUM(i.QtyPair * i.KgNet) FROM YS_tblPackageItem i WHERE i.PackID = p.PackID), 0) AS KgNet,
           IFNULL((SELECT SUM(i.QtyPair * i.KgGross) FROM YS_tblPackageItem i WHERE i.PackID = p.PackID), 0) + p.KgBag AS KgGross,
           p.DimL, p.DimW, p.DimH
      FROM CZ_tblSelectedList l JOIN YS_tblPackage p ON p.PackID = l.MRowID LEFT JOIN YS_tblObject o ON o.ObjectID = p.ObjectID
     WHERE l.SessionID = SessionID;
    CALL YS_spOut(OutputName, 'prtPackage1');
    DROP TEMPORARY TABLE YS_tmpOut;
    CREATE TEMPORARY TABLE YS_tmpOut AS
    SELECT i.PackID, i.ItemID, IFNULL(t.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, i.QtyPair, i.QtyPair * i.KgNet AS NW, i.QtyPair * i.KgGross AS GW
      FROM CZ_tblSelectedList l JOIN YS_tblPackageItem i ON i.PackID = l.MRowID LEFT JOIN YS_tblItem t ON t.ItemID = i.ItemID
     WHERE l.SessionID = SessionID;
    CALL YS_spOut(OutputName, 'prtPackage2');
    DROP TEMPORARY TABLE YS_tmpOut;
END //

-- The product barcodes put in the selected list under SessionID, for their labels (prtBarcode1).
CREATE PROCEDURE YS_prtBarcode(IN SessionID VARCHAR(20), IN MenuID VARCHAR(10), IN ReportID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YS_tmpOut;
    CREATE TEMPORARY TABLE YS_tmpOut AS
    SELECT b.Barcode, b.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(i.Material, '') AS Material, b.ColorID, IFNULL(c.ColorName1, '') AS ColorName1,
           b.SizeID, IFNULL(z.SizeName1, '') AS SizeName1
      FROM CZ_tblSelectedList l JOIN YS_tblBarcode b ON b.Barcode = l.MRowID
      LEFT JOIN YS_tblItem i ON i.ItemID = b.ItemID LEFT JOIN YS_tblColor c ON c.ColorID = b.ColorID LEFT JOIN YS_tblSize z ON z.SizeID = b.SizeID
     WHERE l.SessionID = SessionID;
    CALL YS_spOut(OutputName, 'prtBarcode1');
    DROP TEMPORARY TABLE YS_tmpOut;
END //

-- A packing list: its header (prtPacking1), its cartons (prtPacking2) and their lines (prtPacking3).
CREATE PROCEDURE YS_prtPacking(IN MRowID VARCHAR(20), IN InvoiceNo VARCHAR(50), IN ReportID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL YS_rpt5Packing('', '1900-01-01', '2999-12-31', '', '', MRowID, '', '', CONCAT(IFNULL(OutputName, ''), '_YS_prtPacking'));
    DROP TEMPORARY TABLE IF EXISTS YS_tmpOut;
    CREATE TEMPORARY TABLE YS_tmpOut AS
    SELECT g.MRowID, g.InvoiceNo, g.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, IFNULL(o.Address1, '') AS Address1, g.Port1Name, g.Port2Name,
           g.CreatedDate FROM YS_tblPacking g LEFT JOIN YS_tblObject o ON o.ObjectID = g.ObjectID WHERE g.MRowID = MRowID;
    CALL YS_spOut(OutputName, 'prtPacking1');
    DROP TEMPORARY TABLE YS_tmpOut;
    SET @YS_pre = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'));
    SET @YS_sql = CONCAT('DROP TABLE IF EXISTS ', @YS_pre, '_YS_prtPacking2`, ', @YS_pre, '_YS_prtPacking3`');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
    SET @YS_sql = CONCAT('RENAME TABLE ', @YS_pre, '_YS_prtPacking_YS_tmp5Packing1` TO ', @YS_pre, '_YS_prtPacking2`, ',
                         @YS_pre, '_YS_prtPacking_YS_tmp5Packing3` TO ', @YS_pre, '_YS_prtPacking3`');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
    SET @YS_sql = CONCAT('DROP TABLE ', @YS_pre, '_YS_prtPacking_YS_tmp5Packing2`');
    PREPARE YS_stmt FROM @YS_sql; EXECUTE YS_stmt; DEALLOCATE PREPARE YS_stmt;
END //

DELIMITER ;

-- Receiving a carton box by box (YS_frmScanP2B, YS_clsScanPB): the carton is scanned, then each box (product barcode) in it;
-- the boxes counted stay under the session until the carton is stored in (YS_spScanPB_Save).

CREATE TABLE YS_tblScanBox (
    SessionID VARCHAR(20)   NOT NULL,
    PackID    VARCHAR(20)   NOT NULL,
    ItemID    VARCHAR(30)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(20)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(20)   NOT NULL DEFAULT '',
    QtyBox    DECIMAL(18,2) NOT NULL DEFAULT 0,
    PRIMARY KEY (SessionID, PackID, ItemID, ColorID, SizeID)
);

DELIMITER //

-- The store a carton is in: that of its last scan, unless that scan took it out (iTrans 1); '' when in none.
CREATE FUNCTION YS_fnPackStore(PackID VARCHAR(20)) RETURNS VARCHAR(20) READS SQL DATA
    RETURN IFNULL((SELECT IF(s.iTrans = 1, '', s.StoreID2) FROM YS_tblScan s WHERE s.PackID = PackID AND PackID <> ''
                    ORDER BY s.ScanDate DESC, s.RowID DESC LIMIT 1), '') //

-- The carton scanned, with what stops it being received: another order's PO, or already in a store. No row: no such carton.
CREATE PROCEDURE YS_spScanPB_Get(IN PackID VARCHAR(20), IN StoreID2 VARCHAR(20), IN PONo VARCHAR(50))
BEGIN
    SELECT p.PackID, p.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, p.SONo, p.PONo, p.PackNo,
           CASE WHEN IFNULL(PONo, '') <> '' AND p.PONo <> PONo THEN CONCAT(N'Thùng thuộc PO ', p.PONo, N', không phải PO ', PONo, '.')
                WHEN YS_fnPackStore(p.PackID) <> '' THEN CONCAT(N'Thùng đã nhập kho ', YS_fnPackStore(p.PackID), '.')
                ELSE '' END AS ErrorMsg
      FROM YS_tblPackage p LEFT JOIN YS_tblObject o ON o.ObjectID = p.ObjectID
     WHERE p.PackID = PackID;
END //

-- The carton's lines by item, colour and size: the pairs packed (QtyPair) and the boxes counted in this session (QtyBox).
CREATE PROCEDURE YS_spScanPB_Load(IN SessionID VARCHAR(20), IN PackID VARCHAR(20))
BEGIN
    SELECT i.ItemID, IFNULL(t.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, SUM(i.QtyPair) AS QtyPair,
           IFNULL((SELECT b.QtyBox FROM YS_tblScanBox b WHERE b.SessionID = SessionID AND b.PackID = PackID
                     AND b.ItemID = i.ItemID AND b.ColorID = i.ColorID AND b.SizeID = i.SizeID), 0) AS QtyBox
      FROM YS_tblPackageItem i LEFT JOIN YS_tblItem t ON t.ItemID = i.ItemID
     WHERE i.PackID = PackID AND PackID <> ''
     GROUP BY i.ItemID, t.ItemName1, i.ColorID, i.SizeID
     ORDER BY i.ItemID, i.ColorID, i.SizeID;
END //

-- One box of the carton: its barcode must name a product of the carton whose boxes aren't all counted yet.
CREATE PROCEDURE YS_spScanPB_Scan(IN SessionID VARCHAR(20), IN PackID VARCHAR(20), IN Barcode VARCHAR(50))
BEGIN
    DECLARE vItem VARCHAR(30); DECLARE vColor VARCHAR(20); DECLARE vSize VARCHAR(20);
    DECLARE vPair DECIMAL(18,2); DECLARE vBox DECIMAL(18,2);
    DECLARE vMsg VARCHAR(200) DEFAULT '';
    SELECT b.ItemID, b.ColorID, b.SizeID INTO vItem, vColor, vSize FROM YS_tblBarcode b WHERE b.Barcode = Barcode AND b.IsLocked = 0 LIMIT 1;
    IF vItem IS NULL THEN
        SET vMsg = CONCAT(N'Mã vạch ', IFNULL(Barcode, ''), N' không tồn tại.');
    ELSE
        SELECT SUM(i.QtyPair) INTO vPair FROM YS_tblPackageItem i
         WHERE i.PackID = PackID AND PackID <> '' AND i.ItemID = vItem AND i.ColorID = vColor AND i.SizeID = vSize;
        SELECT b.QtyBox INTO vBox FROM YS_tblScanBox b
         WHERE b.SessionID = SessionID AND b.PackID = PackID AND b.ItemID = vItem AND b.ColorID = vColor AND b.SizeID = vSize;
        IF vPair IS NULL THEN
            SET vMsg = CONCAT(N'Hàng ', vItem, ' ', vColor, ' ', vSize, N' không có trong thùng.');
        ELSEIF IFNULL(vBox, 0) >= vPair THEN
            SET vMsg = CONCAT(N'Hàng ', vItem, ' ', vColor, ' ', vSize, N' đã quét đủ ', FORMAT(vPair, 0), N' hộp.');
        ELSE
            INSERT INTO YS_tblScanBox (SessionID, PackID, ItemID, ColorID, SizeID, QtyBox) VALUES (SessionID, PackID, vItem, vColor, vSize, 1)
                ON DUPLICATE KEY UPDATE QtyBox = QtyBox + 1;
        END IF;
    END IF;
    SELECT vMsg AS ErrorMsg;
END //

-- The carton, its boxes all counted, is stored in StoreID2 (one carton scan, iTrans 2); its counted boxes are let go.
CREATE PROCEDURE YS_spScanPB_Save(IN PackID VARCHAR(20), IN StoreID2 VARCHAR(20), IN Remark VARCHAR(200), IN MenuID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO YS_tblScan (RowID, iTrans, StoreID2, Barcode, PackID, PONo, Remark, MenuID, CreatorID)
    SELECT YS_fnNewID(), 2, IFNULL(StoreID2, ''), p.PackID, p.PackID, p.PONo, IFNULL(Remark, ''), IFNULL(MenuID, ''), IFNULL(CreatorID, '')
      FROM YS_tblPackage p WHERE p.PackID = PackID;
    DELETE b FROM YS_tblScanBox b WHERE b.PackID = PackID;
END //

DELIMITER ;

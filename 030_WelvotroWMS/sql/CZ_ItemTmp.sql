-- The items staged under one SessionID (CZ_clsItemTmp): line, warehouse line, item, serial and quantity.

CREATE TABLE CZ_tblItemTmp (
    SessionID VARCHAR(20)   NOT NULL,
    MRowID    VARCHAR(15)   NOT NULL DEFAULT '',
    WRowID    VARCHAR(15)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(25)   NOT NULL DEFAULT '',
    SeriID    VARCHAR(20)   NOT NULL DEFAULT '',
    ItemQty   DECIMAL(18,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (SessionID, MRowID, WRowID, ItemID, SeriID)
);

DELIMITER //

CREATE PROCEDURE CZ_spItemTmp_Save(IN SessionID VARCHAR(20), IN MRowID VARCHAR(15), IN WRowID VARCHAR(15), IN ItemID VARCHAR(25), IN SeriID VARCHAR(20), IN ItemQty DECIMAL(18,4))
BEGIN
    REPLACE INTO CZ_tblItemTmp (SessionID, MRowID, WRowID, ItemID, SeriID, ItemQty)
    VALUES (SessionID, IFNULL(MRowID, ''), IFNULL(WRowID, ''), IFNULL(ItemID, ''), IFNULL(SeriID, ''), IFNULL(ItemQty, 0));
END //

DELIMITER ;

-- Item properties (CLIPR): their values, each group's coding set-up from them, each item's values, and a new item's code made from them.

CREATE TABLE CL_tblItemPro (
    ProperID       VARCHAR(20) NOT NULL PRIMARY KEY,
    ProperName1    VARCHAR(250) NOT NULL DEFAULT '',
    ProperName2    VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0
);

CREATE TABLE CL_tblItemProV (
    iRowID         INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    ProperID       VARCHAR(20) NOT NULL DEFAULT '',
    ValueID        VARCHAR(200) NOT NULL DEFAULT '',
    ValueName1     VARCHAR(250) NOT NULL DEFAULT '',
    ValueName2     VARCHAR(250) NOT NULL DEFAULT '',
    CodeID         VARCHAR(50) NOT NULL DEFAULT '',
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    UNIQUE KEY (ProperID, ValueID)
);

CREATE TABLE CL_tblItemGrpV (
    ItemGrpID      VARCHAR(50) NOT NULL,
    ProperID       VARCHAR(20) NOT NULL,
    SplitID1       VARCHAR(1) NOT NULL DEFAULT '',
    SplitID2       VARCHAR(1) NOT NULL DEFAULT '',
    IsMerge1       BOOLEAN NOT NULL DEFAULT 0,
    IsMerge2       BOOLEAN NOT NULL DEFAULT 0,
    IsOption       BOOLEAN NOT NULL DEFAULT 0,
    Remark         VARCHAR(100) NOT NULL DEFAULT '',
    iRow           TINYINT UNSIGNED NOT NULL DEFAULT 0,
    IsSelected     BOOLEAN NOT NULL DEFAULT 0,
    PRIMARY KEY (ItemGrpID, ProperID)
);

CREATE TABLE CL_tblItemListV (
    ItemID         VARCHAR(50) NOT NULL,
    ProperID       VARCHAR(20) NOT NULL,
    ValueID        VARCHAR(200) NOT NULL DEFAULT '',
    PRIMARY KEY (ItemID, ProperID)
);

-- The values entered on the item screen before the item is saved (one SessionID a try).
CREATE TABLE CL_tmpItemListV (
    SessionID      VARCHAR(50) NOT NULL,
    ItemGrpID      VARCHAR(50) NOT NULL DEFAULT '',
    ItemID         VARCHAR(50) NOT NULL DEFAULT '',
    ProperID       VARCHAR(20) NOT NULL,
    ValueID        VARCHAR(200) NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    PRIMARY KEY (SessionID, ProperID)
);

DELIMITER //

CREATE PROCEDURE CL_spItemProV_Load(IN ProperID VARCHAR(20))
BEGIN
    SELECT v.iRowID, v.ProperID, v.ValueID, v.ValueName1, v.ValueName2, v.CodeID FROM CL_tblItemProV v
     WHERE v.ProperID = ProperID ORDER BY v.ValueID;
END //

CREATE PROCEDURE CL_spItemProV_Save(IN ProperID VARCHAR(20), IN ValueID VARCHAR(200), IN ValueName1 VARCHAR(250), IN ValueName2 VARCHAR(250), IN CodeID VARCHAR(50))
BEGIN
    INSERT INTO CL_tblItemProV (ProperID, ValueID, ValueName1, ValueName2, CodeID)
    VALUES (ProperID, IFNULL(ValueID, ''), IFNULL(ValueName1, ''), IFNULL(ValueName2, ''), IFNULL(CodeID, ''))
    ON DUPLICATE KEY UPDATE ValueName1 = VALUES(ValueName1), ValueName2 = VALUES(ValueName2), CodeID = VALUES(CodeID);
END //

CREATE PROCEDURE CL_spItemProV_Del(IN iRowID INT)
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblItemProV v JOIN CL_tblItemListV u ON u.ProperID = v.ProperID AND u.ValueID = v.ValueID
                WHERE v.iRowID = iRowID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE v FROM CL_tblItemProV v WHERE v.iRowID = iRowID;
END //

-- The sheet CL_tmpItemProV (ProperID, ValueID, ValueName1, ValueName2, CodeID).
CREATE PROCEDURE CL_spItemProV_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblItemProV', 'ValueID', '', OutputName);
END //

-- Every property, with the group's set-up where it has one; SplitID and iLen are the group's.
CREATE PROCEDURE CL_spItemGrpV_Get(IN ItemGrpID VARCHAR(50))
BEGIN
    SELECT g.ItemGrpID, p.ProperID, p.ProperName1 AS ProperName, IFNULL(v.SplitID1, '') AS SplitID1, IFNULL(v.SplitID2, '') AS SplitID2,
           IFNULL(v.IsMerge1, 0) AS IsMerge1, IFNULL(v.IsMerge2, 0) AS IsMerge2, IFNULL(v.IsOption, 0) AS IsOption,
           IFNULL(v.Remark, '') AS Remark, IFNULL(v.iRow, 0) AS iRow, IFNULL(v.IsSelected, 0) AS IsSelected,
           IF(g.SplitID = '' AND g.iLen = 0, '-', g.SplitID) AS SplitID, IF(g.iLen = 0, 15, g.iLen) AS iLen
      FROM CL_tblItemGrp g
      JOIN CL_tblItemPro p ON p.IsLocked = 0
      LEFT JOIN CL_tblItemGrpV v ON v.ItemGrpID = g.ItemGrpID AND v.ProperID = p.ProperID
     WHERE g.ItemGrpID = ItemGrpID
     ORDER BY IFNULL(v.IsSelected, 0) DESC, IFNULL(v.iRow, 0), p.ProperID;
END //

CREATE PROCEDURE CL_spItemGrpV_Del(IN ItemGrpID VARCHAR(50))
BEGIN
    DELETE v FROM CL_tblItemGrpV v WHERE v.ItemGrpID = ItemGrpID;
END //

CREATE PROCEDURE CL_spItemGrpV_Save(IN ItemGrpID VARCHAR(50), IN iLen TINYINT UNSIGNED, IN SplitID VARCHAR(50), IN ProperID VARCHAR(20), IN SplitID1 VARCHAR(1), IN SplitID2 VARCHAR(1), IN IsMerge1 BOOLEAN, IN IsMerge2 BOOLEAN, IN IsOption BOOLEAN, IN Remark VARCHAR(100), IN iRow TINYINT UNSIGNED, IN IsSelected BOOLEAN)
BEGIN
    UPDATE CL_tblItemGrp g SET g.SplitID = IFNULL(SplitID, ''), g.iLen = IFNULL(iLen, 0) WHERE g.ItemGrpID = ItemGrpID;
    INSERT INTO CL_tblItemGrpV (ItemGrpID, ProperID, SplitID1, SplitID2, IsMerge1, IsMerge2, IsOption, Remark, iRow, IsSelected)
    VALUES (ItemGrpID, ProperID, IFNULL(SplitID1, ''), IFNULL(SplitID2, ''), IFNULL(IsMerge1, 0), IFNULL(IsMerge2, 0), IFNULL(IsOption, 0),
            IFNULL(Remark, ''), IFNULL(iRow, 0), IFNULL(IsSelected, 0))
    ON DUPLICATE KEY UPDATE SplitID1 = VALUES(SplitID1), SplitID2 = VALUES(SplitID2), IsMerge1 = VALUES(IsMerge1), IsMerge2 = VALUES(IsMerge2),
                            IsOption = VALUES(IsOption), Remark = VALUES(Remark), iRow = VALUES(iRow), IsSelected = VALUES(IsSelected);
END //

-- The group's accounts go to its items.
CREATE PROCEDURE CL_spItemGrp_Acct(IN ItemGrpID VARCHAR(50))
BEGIN
    UPDATE CL_tblItemList t JOIN CL_tblItemGrp g ON g.ItemGrpID = t.ItemGrpID
       SET t.IvmAcctID = g.IvmAcctID, t.OffAcctID = g.OffAcctID, t.CostAcctID = g.CostAcctID, t.SaleAcctID = g.SaleAcctID
     WHERE g.ItemGrpID = ItemGrpID;
END //

-- The group's chosen properties with the item's values (a number property starts at 0).
CREATE PROCEDURE CL_spItemListV_Get(IN ItemGrpID VARCHAR(50), IN ItemID VARCHAR(50))
BEGIN
    SELECT g.ProperID, p.ProperName1 AS ProperName, IFNULL(v.ValueID, IF(LEFT(g.ProperID, 1) = 'N', '0', '')) AS ValueID,
           IFNULL(pv.ValueName1, '') AS ValueName1, g.IsOption, g.iRow
      FROM CL_tblItemGrpV g
      JOIN CL_tblItemPro p ON p.ProperID = g.ProperID
      LEFT JOIN CL_tblItemListV v ON v.ItemID = ItemID AND v.ProperID = g.ProperID
      LEFT JOIN CL_tblItemProV pv ON pv.ProperID = g.ProperID AND pv.ValueID = v.ValueID
     WHERE g.ItemGrpID = ItemGrpID AND g.IsSelected = 1
     ORDER BY g.iRow, g.ProperID;
END //

CREATE PROCEDURE CL_spItemListV_Save(IN SessionID VARCHAR(50), IN ItemGrpID VARCHAR(50), IN ItemID VARCHAR(50), IN ProperID VARCHAR(20), IN ValueID VARCHAR(200))
BEGIN
    DELETE s FROM CL_tmpItemListV s WHERE s.CreatedDate < NOW() - INTERVAL 1 DAY;
    INSERT INTO CL_tmpItemListV (SessionID, ItemGrpID, ItemID, ProperID, ValueID)
    VALUES (SessionID, IFNULL(ItemGrpID, ''), IFNULL(ItemID, ''), ProperID, IFNULL(ValueID, ''))
    ON DUPLICATE KEY UPDATE ValueID = VALUES(ValueID);
END //

-- Other items of the group whose values equal all the values of the session.
CREATE PROCEDURE CL_spItemListV_Chk(IN SessionID VARCHAR(50))
BEGIN
    SELECT i.ItemID, i.ItemName1, i.ItemGrpID, i.UMID1 FROM CL_tblItemList i
     WHERE EXISTS (SELECT 1 FROM CL_tmpItemListV s WHERE s.SessionID = SessionID AND s.ItemGrpID = i.ItemGrpID AND s.ItemID <> i.ItemID)
       AND NOT EXISTS (SELECT 1 FROM CL_tmpItemListV s WHERE s.SessionID = SessionID
                          AND NOT EXISTS (SELECT 1 FROM CL_tblItemListV v WHERE v.ItemID = i.ItemID AND v.ProperID = s.ProperID AND v.ValueID = s.ValueID))
     ORDER BY i.ItemID;
END //

-- The new item's code: group code, then each coded property's code (its CodeID, else its value) after its
-- separator (else the group's), then a running number up to the group's code length; its name likewise.
CREATE PROCEDURE CL_spItemListV_Set(IN ItemGrpID VARCHAR(50), IN SessionID VARCHAR(50))
BEGIN
    DECLARE code VARCHAR(200);
    DECLARE nm VARCHAR(500);
    DECLARE sp VARCHAR(50);
    DECLARE ln INT;
    DECLARE n INT;
    SELECT g.SplitID, g.iLen, g.ItemGrpName1 INTO sp, ln, nm FROM CL_tblItemGrp g WHERE g.ItemGrpID = ItemGrpID;
    SELECT CONCAT(ItemGrpID, IFNULL(GROUP_CONCAT(IF(v.IsMerge1, CONCAT(IF(v.SplitID1 = '', sp, v.SplitID1),
                  IF(IFNULL(pv.CodeID, '') = '', s.ValueID, pv.CodeID)), NULL) ORDER BY v.iRow SEPARATOR ''), '')),
           CONCAT(IFNULL(nm, ''), IFNULL(GROUP_CONCAT(IF(v.IsMerge2, CONCAT(IF(v.SplitID2 = '', ' ', v.SplitID2),
                  IF(IFNULL(pv.ValueName1, '') = '', s.ValueID, pv.ValueName1)), NULL) ORDER BY v.iRow SEPARATOR ''), ''))
      INTO code, nm
      FROM CL_tmpItemListV s
      JOIN CL_tblItemGrpV v ON v.ItemGrpID = ItemGrpID AND v.ProperID = s.ProperID
      LEFT JOIN CL_tblItemProV pv ON pv.ProperID = s.ProperID AND pv.ValueID = s.ValueID
     WHERE s.SessionID = SessionID AND s.ValueID NOT IN ('', '0');
    SET code = IFNULL(code, ItemGrpID), sp = IFNULL(sp, '');
    IF IFNULL(ln, 0) > CHAR_LENGTH(code) + CHAR_LENGTH(sp) THEN
        SELECT IFNULL(MAX(CAST(SUBSTRING(i.ItemID, CHAR_LENGTH(code) + CHAR_LENGTH(sp) + 1) AS UNSIGNED)), 0) + 1 INTO n
          FROM CL_tblItemList i WHERE i.ItemID LIKE CONCAT(code, sp, '%') AND CHAR_LENGTH(i.ItemID) = ln;
        SET code = CONCAT(code, sp, LPAD(n, ln - CHAR_LENGTH(code) - CHAR_LENGTH(sp), '0'));
    END IF;
    SELECT code AS ItemID, TRIM(nm) AS ItemName;
END //

-- The item's properties, into z<OutputName>_CL_prtItemProp for the report CLIPR.
CREATE PROCEDURE CL_prtItemProp(IN ItemID VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    SET @CL_tbl = CONCAT('`z', REPLACE(OutputName, '`', ''), '_CL_prtItemProp`');
    SET @CL_sql = CONCAT('DROP TABLE IF EXISTS ', @CL_tbl);
    PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt; DEALLOCATE PREPARE CL_stmt;
    SET @CL_sql = CONCAT('CREATE TABLE ', @CL_tbl, ' AS SELECT i.ItemID, i.ItemName1, i.ItemGrpID, g.iRow, g.ProperID, p.ProperName1 AS ProperName, ',
                         'IFNULL(v.ValueID, '''') AS ValueID, IFNULL(pv.ValueName1, '''') AS ValueName1 FROM CL_tblItemList i ',
                         'JOIN CL_tblItemGrpV g ON g.ItemGrpID = i.ItemGrpID AND g.IsSelected = 1 JOIN CL_tblItemPro p ON p.ProperID = g.ProperID ',
                         'LEFT JOIN CL_tblItemListV v ON v.ItemID = i.ItemID AND v.ProperID = g.ProperID ',
                         'LEFT JOIN CL_tblItemProV pv ON pv.ProperID = v.ProperID AND pv.ValueID = v.ValueID WHERE i.ItemID = ? ORDER BY g.iRow');
    SET @CL_item = ItemID;
    PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_item; DEALLOCATE PREPARE CL_stmt;
END //

DELIMITER ;

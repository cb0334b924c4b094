-- EM machine structures (EM_clsStructure): a model's tree of parts (nodes) and the spare items each node takes.

CREATE TABLE EM_tblStructure (
    ChildID    VARCHAR(20)  NOT NULL PRIMARY KEY,
    ParentID   VARCHAR(20)  NOT NULL DEFAULT '',
    ModelID    VARCHAR(25)  NOT NULL DEFAULT '',
    ChildText1 VARCHAR(250) NOT NULL DEFAULT '',
    ChildText2 VARCHAR(250) NOT NULL DEFAULT '',
    iRow       INT          NOT NULL DEFAULT 0,
    KEY (ModelID)
);

CREATE TABLE EM_tblStructureDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    ChildID   VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    PartNo    VARCHAR(25)   NOT NULL DEFAULT '',
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    LifeDay   DECIMAL(18,2) NOT NULL DEFAULT 0,
    KEY (ChildID), KEY (SessionID)
);

DELIMITER //

CREATE PROCEDURE EM_spStructure_Load(IN ModelID VARCHAR(25))
BEGIN
    SELECT s.ChildID, s.ParentID, s.ModelID, s.ChildText1, s.ChildText2, s.iRow
      FROM EM_tblStructure s WHERE s.ModelID = IFNULL(ModelID, '') ORDER BY s.ParentID, s.iRow;
END //

-- Adds the node, or changes it when it is there.
CREATE PROCEDURE EM_spStructure_Save(IN ChildID VARCHAR(20), IN ParentID VARCHAR(20), IN ModelID VARCHAR(25), IN ChildText1 VARCHAR(250),
    IN ChildText2 VARCHAR(250), IN iRow INT)
BEGIN
    INSERT INTO EM_tblStructure (ChildID, ParentID, ModelID, ChildText1, ChildText2, iRow)
    VALUES (ChildID, IFNULL(ParentID, ''), IFNULL(ModelID, ''), IFNULL(ChildText1, ''), IFNULL(ChildText2, ''), IFNULL(iRow, 0))
    ON DUPLICATE KEY UPDATE ParentID = VALUES(ParentID), ModelID = VALUES(ModelID), ChildText1 = VALUES(ChildText1),
                            ChildText2 = VALUES(ChildText2), iRow = VALUES(iRow);
END //

CREATE PROCEDURE EM_spStructure_Order(IN ChildID VARCHAR(20), IN ParentID VARCHAR(20), IN iRow INT)
BEGIN
    UPDATE EM_tblStructure s SET s.ParentID = IFNULL(ParentID, ''), s.iRow = IFNULL(iRow, 0) WHERE s.ChildID = ChildID;
END //

-- A node goes with the nodes under it and their items.
CREATE PROCEDURE EM_spStructure_Del(IN ChildID VARCHAR(20))
BEGIN
    DECLARE n INT DEFAULT 1;
    CREATE TEMPORARY TABLE IF NOT EXISTS EM_tmpNodes (ChildID VARCHAR(20) PRIMARY KEY);
    DELETE FROM EM_tmpNodes;
    INSERT INTO EM_tmpNodes VALUES (ChildID);
    WHILE n > 0 DO
        INSERT IGNORE INTO EM_tmpNodes SELECT s.ChildID FROM EM_tblStructure s WHERE s.ParentID IN (SELECT t.ChildID FROM EM_tmpNodes t);
        SET n = ROW_COUNT();
    END WHILE;
    DELETE d FROM EM_tblStructureDetail d WHERE d.ChildID IN (SELECT t.ChildID FROM EM_tmpNodes t);
    DELETE s FROM EM_tblStructure s WHERE s.ChildID IN (SELECT t.ChildID FROM EM_tmpNodes t);
    DROP TEMPORARY TABLE EM_tmpNodes;
END //

-- Copies the tree of ModelID1 (with its items) into ModelID2, each node under a new key.
CREATE PROCEDURE EM_spStructure_Copy(IN ModelID1 VARCHAR(25), IN ModelID2 VARCHAR(25))
BEGIN
    CREATE TEMPORARY TABLE EM_tmpMap AS
        SELECT s.ChildID AS OldID, LEFT(REPLACE(UUID(), '-', ''), 20) AS NewID FROM EM_tblStructure s WHERE s.ModelID = ModelID1;
    UPDATE EM_tmpMap m SET m.NewID = LEFT(REPLACE(UUID(), '-', ''), 20);
    INSERT INTO EM_tblStructure (ChildID, ParentID, ModelID, ChildText1, ChildText2, iRow)
    SELECT m.NewID, IFNULL(p.NewID, ''), ModelID2, s.ChildText1, s.ChildText2, s.iRow
      FROM EM_tblStructure s JOIN EM_tmpMap m ON m.OldID = s.ChildID LEFT JOIN EM_tmpMap p ON p.OldID = s.ParentID;
    INSERT INTO EM_tblStructureDetail (ChildID, ItemID, PartNo, QtyUM1, LifeDay)
    SELECT m.NewID, d.ItemID, d.PartNo, d.QtyUM1, d.LifeDay
      FROM EM_tblStructureDetail d JOIN EM_tmpMap m ON m.OldID = d.ChildID WHERE d.SessionID = '';
    DROP TEMPORARY TABLE EM_tmpMap;
END //

CREATE PROCEDURE EM_spStructureDetail_Load(IN ChildID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1, d.PartNo, d.QtyUM1, d.LifeDay
      FROM EM_tblStructureDetail d LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
     WHERE d.ChildID = ChildID AND d.SessionID = '' ORDER BY d.RowID;
END //

-- One item line, staged under SessionID.
CREATE PROCEDURE EM_spStructureDetail_Save1(IN SessionID VARCHAR(20), IN ChildID VARCHAR(20), IN ItemID VARCHAR(50), IN PartNo VARCHAR(25),
    IN QtyUM1 DECIMAL(18,4), IN LifeDay DECIMAL(18,2))
BEGIN
    IF IFNULL(ItemID, '') <> '' THEN
        INSERT INTO EM_tblStructureDetail (ChildID, SessionID, ItemID, PartNo, QtyUM1, LifeDay)
        VALUES (IFNULL(ChildID, ''), IFNULL(SessionID, ''), ItemID, IFNULL(PartNo, ''), IFNULL(QtyUM1, 0), IFNULL(LifeDay, 0));
    END IF;
END //

-- The staged lines take the place of the node's lines (once staged lines are there).
CREATE PROCEDURE EM_spStructureDetail_Save2(IN SessionID VARCHAR(20), IN ChildID VARCHAR(20))
BEGIN
    IF EXISTS (SELECT 1 FROM EM_tblStructureDetail d WHERE d.SessionID = IFNULL(SessionID, '') AND d.SessionID <> '') THEN
        DELETE d FROM EM_tblStructureDetail d WHERE d.ChildID = ChildID AND d.SessionID = '';
        UPDATE EM_tblStructureDetail d SET d.SessionID = '' WHERE d.SessionID = SessionID;
    END IF;
END //

DELIMITER ;

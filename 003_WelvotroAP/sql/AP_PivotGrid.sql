-- Pivot grid fields (AP_frmPivotGridEditor, AP_PivotLayout): one row a field of a pivot PivotID.

CREATE TABLE AP_tblPivotGrid (
    iRowID      INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    PivotID     VARCHAR(50)  NOT NULL DEFAULT '',
    FieldID     VARCHAR(100) NOT NULL DEFAULT '',
    FieldName   VARCHAR(250) NOT NULL DEFAULT '',
    FieldType   TINYINT UNSIGNED NOT NULL DEFAULT 4,
    FieldFormat VARCHAR(10)  NOT NULL DEFAULT '',
    FieldWidth  INT          NOT NULL DEFAULT 100,
    PivotArea   TINYINT UNSIGNED NOT NULL DEFAULT 0,
    PivotIndex  TINYINT UNSIGNED NOT NULL DEFAULT 99,
    IsVisible   BOOLEAN      NOT NULL DEFAULT 1,
    UNIQUE KEY (PivotID, FieldID)
);

DELIMITER //

CREATE PROCEDURE AP_spPivotGrid_Get(IN PivotID VARCHAR(50))
BEGIN
    SELECT p.iRowID, p.PivotID, p.FieldID, p.FieldName, p.FieldType, p.FieldFormat, p.FieldWidth, p.PivotArea, p.PivotIndex, p.IsVisible
      FROM AP_tblPivotGrid p WHERE p.PivotID = PivotID ORDER BY p.PivotArea, p.PivotIndex, p.iRowID;
END //

-- iRowID 0 adds the field; another changes that row.
CREATE PROCEDURE AP_spPivotGrid_Save(IN iRowID INT, IN PivotID VARCHAR(50), IN FieldID VARCHAR(100), IN FieldName VARCHAR(250),
    IN FieldType TINYINT, IN FieldFormat VARCHAR(10), IN FieldWidth INT, IN PivotArea TINYINT, IN PivotIndex TINYINT, IN IsVisible BOOLEAN)
BEGIN
    IF IFNULL(iRowID, 0) = 0 THEN
        INSERT INTO AP_tblPivotGrid (PivotID, FieldID, FieldName, FieldType, FieldFormat, FieldWidth, PivotArea, PivotIndex, IsVisible)
        VALUES (PivotID, FieldID, IFNULL(FieldName, ''), FieldType, IFNULL(FieldFormat, ''), FieldWidth, PivotArea, PivotIndex, IFNULL(IsVisible, 0));
    ELSE
        UPDATE AP_tblPivotGrid p
           SET p.PivotID = PivotID, p.FieldID = FieldID, p.FieldName = IFNULL(FieldName, ''), p.FieldType = FieldType,
               p.FieldFormat = IFNULL(FieldFormat, ''), p.FieldWidth = FieldWidth, p.PivotArea = PivotArea, p.PivotIndex = PivotIndex,
               p.IsVisible = IFNULL(IsVisible, 0)
         WHERE p.iRowID = iRowID;
    END IF;
END //

-- A column of the pivot's data: added once (visible), a field already there is left as it is.
CREATE PROCEDURE AP_spPivotGrid_Auto(IN PivotID VARCHAR(50), IN FieldID VARCHAR(100), IN FieldName VARCHAR(250), IN FieldType TINYINT,
    IN FieldFormat VARCHAR(10), IN FieldWidth INT, IN PivotArea TINYINT, IN PivotIndex TINYINT)
BEGIN
    INSERT IGNORE INTO AP_tblPivotGrid (PivotID, FieldID, FieldName, FieldType, FieldFormat, FieldWidth, PivotArea, PivotIndex, IsVisible)
    VALUES (PivotID, FieldID, IFNULL(FieldName, ''), FieldType, IFNULL(FieldFormat, ''), FieldWidth, PivotArea, PivotIndex, 1);
END //

CREATE PROCEDURE AP_spPivotGrid_Del(IN iRowID INT)
BEGIN
    DELETE p FROM AP_tblPivotGrid p WHERE p.iRowID = iRowID;
END //

DELIMITER ;

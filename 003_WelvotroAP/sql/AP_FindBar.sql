-- The search bar's fields per screen (JS_FindBar, AP_FindBarEditor) and the compare functions it offers (AP_tblFindFunc).

CREATE TABLE AP_tblFindBar (
    iRowID       INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    FindID       VARCHAR(50)  NOT NULL DEFAULT '',
    DataFind     VARCHAR(100) NOT NULL DEFAULT '',
    DataField    VARCHAR(100) NOT NULL DEFAULT '',
    DataType     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    DataCaption1 VARCHAR(200) NOT NULL DEFAULT '',
    DataCaption2 VARCHAR(200) NOT NULL DEFAULT '',
    DataFunc     VARCHAR(20)  NOT NULL DEFAULT 'Like',
    iRow         INT          NOT NULL DEFAULT 0
);

CREATE TABLE AP_tblFindFunc (
    DataFunc VARCHAR(20) NOT NULL PRIMARY KEY,
    iRow     INT         NOT NULL DEFAULT 0
);

DELIMITER //

-- Every screen's fields (FindID '' or '%') or one screen's, captioned in the login's language, with an empty value to fill in.
CREATE PROCEDURE AP_spFindBar_Get(IN FindID VARCHAR(50), IN LangID VARCHAR(5))
BEGIN
    SELECT f.iRowID, f.FindID, f.DataFind, f.DataField, f.DataType,
           IF(LangID = 'EG' AND f.DataCaption2 <> '', f.DataCaption2, f.DataCaption1) AS DataCaption, f.DataFunc, '' AS DataValue, f.iRow
      FROM AP_tblFindBar f
     WHERE IFNULL(FindID, '') IN ('', '%') OR f.FindID = FindID
     ORDER BY f.FindID, f.iRow, f.iRowID;
END //

CREATE PROCEDURE AP_spFindBar_Load(IN FindID VARCHAR(50))
BEGIN
    SELECT f.iRowID, f.FindID, f.DataFind, f.DataField, f.DataType, f.DataCaption1, f.DataCaption2, f.DataFunc, '' AS DataValue, f.iRow
      FROM AP_tblFindBar f WHERE f.FindID = FindID ORDER BY f.iRow, f.iRowID;
END //

-- iRowID 0 adds the field; another changes that row.
CREATE PROCEDURE AP_spFindBar_Save(IN iRowID INT, IN FindID VARCHAR(50), IN DataFind VARCHAR(100), IN DataField VARCHAR(100), IN DataType TINYINT,
    IN DataCaption1 VARCHAR(200), IN DataCaption2 VARCHAR(200), IN DataFunc VARCHAR(20), IN iRow INT)
BEGIN
    IF IFNULL(iRowID, 0) = 0 THEN
        INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow)
        VALUES (FindID, IFNULL(DataFind, ''), IFNULL(DataField, ''), IFNULL(DataType, 0), IFNULL(DataCaption1, ''), IFNULL(DataCaption2, ''),
                IFNULL(DataFunc, 'Like'), IFNULL(iRow, 0));
    ELSE
        UPDATE AP_tblFindBar f
           SET f.FindID = FindID, f.DataFind = IFNULL(DataFind, ''), f.DataField = IFNULL(DataField, ''), f.DataType = IFNULL(DataType, 0),
               f.DataCaption1 = IFNULL(DataCaption1, ''), f.DataCaption2 = IFNULL(DataCaption2, ''), f.DataFunc = IFNULL(DataFunc, 'Like'),
               f.iRow = IFNULL(iRow, 0)
         WHERE f.iRowID = iRowID;
    END IF;
END //

CREATE PROCEDURE AP_spFindBar_Del(IN iRowID INT)
BEGIN
    DELETE f FROM AP_tblFindBar f WHERE f.iRowID = iRowID;
END //

-- A screen without fields gets them from the columns of its grid layout (AP_tblGridColu, GridID = FindID).
CREATE PROCEDURE AP_spFindBar_Auto(IN FindID VARCHAR(50))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM AP_tblFindBar f WHERE f.FindID = FindID) THEN
        INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, iRow)
        SELECT c.GridID, c.ColField, c.ColField, IF(c.ColType IN (1, 2, 3), c.ColType, 0), c.GridCaption, '', c.ColIndex
          FROM AP_tblGridColu c WHERE c.GridID = FindID AND c.ColField <> '';
    END IF;
END //

CREATE PROCEDURE AP_spFindBar_Order(IN iRowID INT, IN iRow INT)
BEGIN
    UPDATE AP_tblFindBar f SET f.iRow = iRow WHERE f.iRowID = iRowID;
END //

DELIMITER ;

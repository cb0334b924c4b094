-- Grid bands (JS_BandLayout, AP_GridBand, AP_clsGridBandList): the bands of each banded grid, in two languages.

CREATE TABLE AP_tblGridBand (
    iRowID       INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    GridID       VARCHAR(50)  NOT NULL,
    BandCaption1 VARCHAR(200) NOT NULL DEFAULT '',
    BandCaption2 VARCHAR(200) NOT NULL DEFAULT '',
    BandIndex    TINYINT UNSIGNED NOT NULL DEFAULT 0,
    BandTips1    VARCHAR(250) NOT NULL DEFAULT '',
    BandTips2    VARCHAR(250) NOT NULL DEFAULT '',
    IsVisible    BOOLEAN      NOT NULL DEFAULT 1
);

DELIMITER //

CREATE PROCEDURE AP_spGridBand_Load(IN UserID VARCHAR(20), IN LangID VARCHAR(5))
BEGIN
    SELECT b.GridID, b.iRowID, CONCAT('grdBand', b.BandIndex) AS BandName,
           CASE WHEN IFNULL(LangID, 'VN') <> 'VN' AND b.BandCaption2 <> '' THEN b.BandCaption2 ELSE b.BandCaption1 END AS BandCaption,
           CASE WHEN IFNULL(LangID, 'VN') <> 'VN' AND b.BandTips2 <> '' THEN b.BandTips2 ELSE b.BandTips1 END AS BandTips,
           b.BandIndex, b.IsVisible
      FROM AP_tblGridBand b
     ORDER BY b.GridID, b.BandIndex, b.iRowID;
END //

CREATE PROCEDURE AP_spGridBand_Get(IN GridID VARCHAR(50))
BEGIN
    SELECT b.GridID, b.iRowID, b.BandCaption1, b.BandCaption2, b.BandIndex, b.BandTips1, b.BandTips2, b.IsVisible
      FROM AP_tblGridBand b
     WHERE b.GridID = GridID
     ORDER BY b.BandIndex, b.iRowID;
END //

CREATE PROCEDURE AP_spGridBand_Save(IN GridID VARCHAR(50), IN iRowID INT, IN BandCaption1 VARCHAR(200), IN BandCaption2 VARCHAR(200),
    IN BandIndex TINYINT UNSIGNED, IN BandTips1 VARCHAR(250), IN BandTips2 VARCHAR(250), IN IsVisible BOOLEAN)
BEGIN
    IF EXISTS (SELECT 1 FROM AP_tblGridBand b WHERE b.iRowID = IFNULL(iRowID, 0)) THEN
        UPDATE AP_tblGridBand b
           SET b.BandCaption1 = IFNULL(BandCaption1, ''), b.BandCaption2 = IFNULL(BandCaption2, ''), b.BandIndex = IFNULL(BandIndex, 0),
               b.BandTips1 = IFNULL(BandTips1, ''), b.BandTips2 = IFNULL(BandTips2, ''), b.IsVisible = IFNULL(IsVisible, 1)
         WHERE b.iRowID = iRowID;
    ELSE
        INSERT INTO AP_tblGridBand (GridID, BandCaption1, BandCaption2, BandIndex, BandTips1, BandTips2, IsVisible)
        VALUES (GridID, IFNULL(BandCaption1, ''), IFNULL(BandCaption2, ''), IFNULL(BandIndex, 0), IFNULL(BandTips1, ''),
                IFNULL(BandTips2, ''), IFNULL(IsVisible, 1));
    END IF;
END //

CREATE PROCEDURE AP_spGridBand_Index(IN iRowID INT, IN BandIndex TINYINT UNSIGNED)
BEGIN
    UPDATE AP_tblGridBand b SET b.BandIndex = BandIndex WHERE b.iRowID = iRowID;
END //

CREATE PROCEDURE AP_spGridBand_Del(IN iRowID INT)
BEGIN
    DELETE b FROM AP_tblGridBand b WHERE b.iRowID = iRowID;
END //

CREATE PROCEDURE AP_spGridBand_Auto(IN GridID VARCHAR(50))
BEGIN
    INSERT INTO AP_tblGridBand (GridID, BandCaption1, BandCaption2, BandIndex, BandTips1, BandTips2)
    SELECT DISTINCT c.GridID, CONCAT('Band ', c.ColBand), CONCAT('Band ', c.ColBand), c.ColBand, '', ''
      FROM AP_tblGridColu c
     WHERE c.GridID = GridID
       AND NOT EXISTS (SELECT 1 FROM AP_tblGridBand b WHERE b.GridID = c.GridID AND b.BandIndex = c.ColBand);
END //

DELIMITER ;

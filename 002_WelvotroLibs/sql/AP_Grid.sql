-- Grid layouts (JS_GridLayout, JS_BandedLayout, AP_GridColu, AP_GridHide, JS_GridView menus): each grid, its columns, and each user's own column settings.

CREATE TABLE AP_tblGridList (
    GridID       VARCHAR(50)  NOT NULL PRIMARY KEY,
    GridName     VARCHAR(200) NOT NULL DEFAULT '',
    IsReadOnly   BOOLEAN      NOT NULL DEFAULT 1,
    IsCount      BOOLEAN      NOT NULL DEFAULT 0,
    IsFilterRow  BOOLEAN      NOT NULL DEFAULT 1,
    IsGroupPanel BOOLEAN      NOT NULL DEFAULT 1,
    IsShowFooter BOOLEAN      NOT NULL DEFAULT 1,
    ColCount     VARCHAR(50)  NOT NULL DEFAULT ''
);

CREATE TABLE AP_tblGridColu (
    iRowID        INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    GridID        VARCHAR(50)  NOT NULL,
    ColName       VARCHAR(50)  NOT NULL,
    ColField      VARCHAR(50)  NOT NULL DEFAULT '',
    GridCaption   VARCHAR(200) NOT NULL DEFAULT '',
    PivotCaption  VARCHAR(200) NOT NULL DEFAULT '',
    ColWidth      INT          NOT NULL DEFAULT 100,
    MinWidth      INT          NOT NULL DEFAULT 0,
    ColType       TINYINT      NOT NULL DEFAULT 4,
    ColEditor     TINYINT      NOT NULL DEFAULT 0,
    ColFormat     VARCHAR(20)  NOT NULL DEFAULT '',
    ColIndex      INT          NOT NULL DEFAULT 0,
    ColBand       TINYINT      NOT NULL DEFAULT 0,
    ColTips       VARCHAR(250) NOT NULL DEFAULT '',
    NumMin        INT          NOT NULL DEFAULT -1,
    NumMax        INT          NOT NULL DEFAULT -1,
    IsSum         BOOLEAN      NOT NULL DEFAULT 0,
    IsGroup       BOOLEAN      NOT NULL DEFAULT 0,
    IsMerge       BOOLEAN      NOT NULL DEFAULT 0,
    IsFixed       BOOLEAN      NOT NULL DEFAULT 0,
    IsFixedWidth  BOOLEAN      NOT NULL DEFAULT 0,
    IsAllowEdit   BOOLEAN      NOT NULL DEFAULT 0,
    IsExcelUpdate BOOLEAN      NOT NULL DEFAULT 0,
    IsVisible     BOOLEAN      NOT NULL DEFAULT 1,
    IsForce       TINYINT      NOT NULL DEFAULT 0,
    UNIQUE KEY (GridID, ColName)
);

CREATE TABLE AP_tblGridHide (
    GridID     VARCHAR(50)  NOT NULL,
    UserID     VARCHAR(20)  NOT NULL,
    ColName    VARCHAR(50)  NOT NULL,
    ColCaption VARCHAR(200) NOT NULL DEFAULT '',
    ColWidth   INT          NOT NULL DEFAULT 100,
    ColIndex   INT          NOT NULL DEFAULT 0,
    ColBand    TINYINT      NOT NULL DEFAULT 0,
    IsDenyVsb  BOOLEAN      NOT NULL DEFAULT 0,
    IsVisible  BOOLEAN      NOT NULL DEFAULT 1,
    IsGroup    BOOLEAN      NOT NULL DEFAULT 0,
    IsFixed    BOOLEAN      NOT NULL DEFAULT 0,
    IsMerge    BOOLEAN      NOT NULL DEFAULT 0,
    PRIMARY KEY (GridID, UserID, ColName)
);

CREATE TABLE AP_tblGridMenu (
    GridID   VARCHAR(50)  NOT NULL,
    MenuID   VARCHAR(50)  NOT NULL,
    LangID   VARCHAR(5)   NOT NULL DEFAULT 'VN',
    MenuText VARCHAR(200) NOT NULL DEFAULT '',
    iRow     INT          NOT NULL DEFAULT 0,
    IsGroup  BOOLEAN      NOT NULL DEFAULT 0,
    PRIMARY KEY (GridID, MenuID, LangID)
);

DELIMITER //

CREATE PROCEDURE AP_spGridColu_Load(IN UserID VARCHAR(20))
BEGIN
    SELECT c.iRowID, c.GridID, c.ColName, c.ColField,
           CASE WHEN IFNULL(h.ColCaption, '') = '' THEN c.GridCaption ELSE h.ColCaption END AS GridCaption,
           c.PivotCaption, IFNULL(h.ColWidth, c.ColWidth) AS ColWidth, c.MinWidth, c.ColType, c.ColEditor, c.ColFormat,
           IFNULL(h.ColIndex, c.ColIndex) AS ColIndex, IFNULL(h.ColBand, c.ColBand) AS ColBand, c.ColTips, c.NumMin, c.NumMax,
           c.IsSum, IFNULL(h.IsGroup, c.IsGroup) AS IsGroup, IFNULL(h.IsMerge, c.IsMerge) AS IsMerge,
           IFNULL(h.IsFixed, c.IsFixed) AS IsFixed, c.IsFixedWidth, c.IsAllowEdit, c.IsExcelUpdate,
           CASE WHEN IFNULL(h.IsDenyVsb, 0) = 1 THEN 0 ELSE IFNULL(h.IsVisible, c.IsVisible) END AS IsVisible, c.IsForce
      FROM AP_tblGridColu c
      LEFT JOIN AP_tblGridHide h ON h.GridID = c.GridID AND h.ColName = c.ColName AND h.UserID = UserID
     ORDER BY c.GridID, IFNULL(h.ColIndex, c.ColIndex), c.iRowID;
END //

CREATE PROCEDURE AP_spGridColu_Get(IN GridID VARCHAR(50))
BEGIN
    SELECT c.*, g.GridName, g.IsReadOnly, g.IsCount, g.IsFilterRow, g.IsGroupPanel, g.IsShowFooter, g.ColCount
      FROM AP_tblGridColu c LEFT JOIN AP_tblGridList g ON g.GridID = c.GridID
     WHERE c.GridID = GridID
     ORDER BY c.ColIndex, c.iRowID;
END //

CREATE PROCEDURE AP_spGridColu_Save(IN GridID VARCHAR(50), IN GridName VARCHAR(200), IN IsReadOnly BOOLEAN, IN IsCount BOOLEAN,
    IN IsFilterRow BOOLEAN, IN IsGroupPanel BOOLEAN, IN IsShowFooter BOOLEAN, IN ColCount VARCHAR(50), IN iRowID INT,
    IN ColName VARCHAR(50), IN ColField VARCHAR(50), IN GridCaption VARCHAR(200), IN PivotCaption VARCHAR(200), IN ColWidth INT,
    IN MinWidth INT, IN ColType TINYINT, IN ColEditor TINYINT, IN ColFormat VARCHAR(20), IN ColIndex INT, IN ColBand TINYINT,
    IN ColTips VARCHAR(250), IN NumMin INT, IN NumMax INT, IN IsSum BOOLEAN, IN IsGroup BOOLEAN, IN IsMerge BOOLEAN, IN IsFixed BOOLEAN,
    IN IsFixedWidth BOOLEAN, IN IsAllowEdit BOOLEAN, IN IsExcelUpdate BOOLEAN, IN IsVisible BOOLEAN)
BEGIN
    IF EXISTS (SELECT 1 FROM AP_tblGridList g WHERE g.GridID = GridID) THEN
        UPDATE AP_tblGridList g SET g.GridName = GridName, g.IsReadOnly = IsReadOnly, g.IsCount = IsCount, g.IsFilterRow = IsFilterRow,
               g.IsGroupPanel = IsGroupPanel, g.IsShowFooter = IsShowFooter, g.ColCount = ColCount
         WHERE g.GridID = GridID;
    ELSE
        INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter, ColCount)
        VALUES (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter, ColCount);
    END IF;
    IF IFNULL(iRowID, 0) > 0 AND EXISTS (SELECT 1 FROM AP_tblGridColu c WHERE c.iRowID = iRowID) THEN
        UPDATE AP_tblGridColu c SET c.ColName = ColName, c.ColField = ColField, c.GridCaption = GridCaption, c.PivotCaption = PivotCaption,
               c.ColWidth = ColWidth, c.MinWidth = MinWidth, c.ColType = ColType, c.ColEditor = ColEditor, c.ColFormat = ColFormat,
               c.ColIndex = ColIndex, c.ColBand = ColBand, c.ColTips = ColTips, c.NumMin = NumMin, c.NumMax = NumMax, c.IsSum = IsSum,
               c.IsGroup = IsGroup, c.IsMerge = IsMerge, c.IsFixed = IsFixed, c.IsFixedWidth = IsFixedWidth, c.IsAllowEdit = IsAllowEdit,
               c.IsExcelUpdate = IsExcelUpdate, c.IsVisible = IsVisible
         WHERE c.iRowID = iRowID;
    ELSE
        INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, PivotCaption, ColWidth, MinWidth, ColType, ColEditor, ColFormat,
               ColIndex, ColBand, ColTips, NumMin, NumMax, IsSum, IsGroup, IsMerge, IsFixed, IsFixedWidth, IsAllowEdit, IsExcelUpdate, IsVisible)
        VALUES (GridID, ColName, ColField, GridCaption, PivotCaption, ColWidth, MinWidth, ColType, ColEditor, ColFormat,
               ColIndex, ColBand, ColTips, NumMin, NumMax, IsSum, IsGroup, IsMerge, IsFixed, IsFixedWidth, IsAllowEdit, IsExcelUpdate, IsVisible);
    END IF;
END //

CREATE PROCEDURE AP_spGridColu_Auto(IN GridID VARCHAR(50), IN GridName VARCHAR(200), IN ColName VARCHAR(50), IN ColWidth INT,
    IN ColType TINYINT, IN ColEditor TINYINT, IN ColFormat VARCHAR(20), IN IsSum BOOLEAN)
BEGIN
    INSERT IGNORE INTO AP_tblGridList (GridID, GridName) VALUES (GridID, GridName);
    INSERT IGNORE INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum)
    SELECT GridID, ColName, ColName, ColName, ColWidth, ColType, ColEditor, ColFormat,
           (SELECT IFNULL(MAX(c.ColIndex), 0) + 1 FROM AP_tblGridColu c WHERE c.GridID = GridID), IsSum;
END //

CREATE PROCEDURE AP_spGridColu_Index(IN iRowID INT, IN ColIndex INT)
BEGIN
    UPDATE AP_tblGridColu c SET c.ColIndex = ColIndex WHERE c.iRowID = iRowID;
END //

CREATE PROCEDURE AP_spGridColu_Del(IN iRowID INT)
BEGIN
    DELETE c FROM AP_tblGridColu c WHERE c.iRowID = iRowID;
END //

CREATE PROCEDURE AP_spGridHide_Get(IN UserID VARCHAR(20), IN GridID VARCHAR(50))
BEGIN
    SELECT c.GridID, c.ColName, IFNULL(h.ColCaption, c.GridCaption) AS ColCaption, IFNULL(h.ColWidth, c.ColWidth) AS ColWidth,
           IFNULL(h.ColIndex, c.ColIndex) AS ColIndex, IFNULL(h.ColBand, c.ColBand) AS ColBand, IFNULL(h.IsDenyVsb, 0) AS IsDenyVsb,
           IFNULL(h.IsVisible, c.IsVisible) AS IsVisible, IFNULL(h.IsGroup, c.IsGroup) AS IsGroup,
           IFNULL(h.IsFixed, c.IsFixed) AS IsFixed, IFNULL(h.IsMerge, c.IsMerge) AS IsMerge
      FROM AP_tblGridColu c
      LEFT JOIN AP_tblGridHide h ON h.GridID = c.GridID AND h.ColName = c.ColName AND h.UserID = UserID
     WHERE c.GridID = GridID
     ORDER BY IFNULL(h.ColIndex, c.ColIndex), c.iRowID;
END //

CREATE PROCEDURE AP_spGridHide_Save(IN GridID VARCHAR(50), IN UserID VARCHAR(20), IN ColName VARCHAR(50), IN ColCaption VARCHAR(200),
    IN ColWidth INT, IN ColIndex INT, IN ColBand TINYINT, IN IsDenyVsb BOOLEAN, IN IsVisible BOOLEAN, IN IsGroup BOOLEAN,
    IN IsFixed BOOLEAN, IN IsMerge BOOLEAN)
BEGIN
    REPLACE INTO AP_tblGridHide (GridID, UserID, ColName, ColCaption, ColWidth, ColIndex, ColBand, IsDenyVsb, IsVisible, IsGroup, IsFixed, IsMerge)
    VALUES (GridID, UserID, ColName, ColCaption, ColWidth, ColIndex, ColBand, IsDenyVsb, IsVisible, IsGroup, IsFixed, IsMerge);
END //

CREATE PROCEDURE AP_spGridHide_Del(IN GridID VARCHAR(50), IN UserID VARCHAR(20))
BEGIN
    DELETE h FROM AP_tblGridHide h WHERE h.GridID = GridID AND h.UserID = UserID;
END //

CREATE PROCEDURE AP_spGridHide_Copy(IN GridID VARCHAR(50), IN UserID VARCHAR(20))
BEGIN
    DELETE h FROM AP_tblGridHide h WHERE h.GridID = GridID AND h.UserID <> UserID;
    INSERT INTO AP_tblGridHide (GridID, UserID, ColName, ColCaption, ColWidth, ColIndex, ColBand, IsDenyVsb, IsVisible, IsGroup, IsFixed, IsMerge)
    SELECT h.GridID, u.UserID, h.ColName, h.ColCaption, h.ColWidth, h.ColIndex, h.ColBand, h.IsDenyVsb, h.IsVisible, h.IsGroup, h.IsFixed, h.IsMerge
      FROM AP_tblGridHide h JOIN AD_tblUserList u ON u.UserID <> h.UserID
     WHERE h.GridID = GridID AND h.UserID = UserID;
END //

CREATE PROCEDURE AP_spGridMenu_Get(IN GridID VARCHAR(50), IN LangID VARCHAR(5))
BEGIN
    SELECT m.MenuID, m.MenuText, m.IsGroup FROM AP_tblGridMenu m
     WHERE m.GridID = GridID AND m.LangID = IFNULL(LangID, 'VN')
     ORDER BY m.iRow, m.MenuID;
END //

DELIMITER ;

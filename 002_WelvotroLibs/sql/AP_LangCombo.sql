-- Form captions in two languages (JS_clsLangForm, JS_LangForm) and the columns of each combo (JS_Combo, JS_ComboX, AP_ComboEditor).

CREATE TABLE AP_tblLangForm (
    FormName VARCHAR(50)  NOT NULL,
    ContName VARCHAR(50)  NOT NULL DEFAULT '',
    CtrlName VARCHAR(50)  NOT NULL,
    Text1    VARCHAR(250) NOT NULL DEFAULT '',
    Text2    VARCHAR(250) NOT NULL DEFAULT '',
    PRIMARY KEY (FormName, ContName, CtrlName)
);

CREATE TABLE AP_tblCombo (
    ComboID    VARCHAR(50)  NOT NULL,
    ColField   VARCHAR(50)  NOT NULL,
    ColCaption VARCHAR(200) NOT NULL DEFAULT '',
    ColWidth   INT          NOT NULL DEFAULT 100,
    ColIndex   INT          NOT NULL DEFAULT 0,
    ColType    INT          NOT NULL DEFAULT 0,
    ColFormat  VARCHAR(20)  NOT NULL DEFAULT '',
    PRIMARY KEY (ComboID, ColField)
);

DELIMITER //

CREATE PROCEDURE AP_spLangForm_Get(IN FormName VARCHAR(50))
BEGIN
    SELECT l.FormName, l.ContName, l.CtrlName, l.Text1, l.Text2 FROM AP_tblLangForm l WHERE l.FormName = FormName;
END //

CREATE PROCEDURE AP_spLangForm_Save(IN FormName VARCHAR(50), IN ContName VARCHAR(50), IN CtrlName VARCHAR(50), IN Text1 VARCHAR(250), IN Text2 VARCHAR(250))
BEGIN
    REPLACE INTO AP_tblLangForm (FormName, ContName, CtrlName, Text1, Text2)
    VALUES (FormName, IFNULL(ContName, ''), CtrlName, IFNULL(Text1, ''), IFNULL(Text2, ''));
END //

CREATE PROCEDURE AP_spLangForm_Del(IN FormName VARCHAR(50))
BEGIN
    DELETE l FROM AP_tblLangForm l WHERE l.FormName = FormName;
END //

CREATE PROCEDURE AP_spCombo_Get(IN ComboID VARCHAR(50))
BEGIN
    SELECT c.ComboID, c.ColField, c.ColCaption, c.ColWidth, c.ColIndex, c.ColType, c.ColFormat
      FROM AP_tblCombo c WHERE c.ComboID LIKE ComboID
     ORDER BY c.ComboID, c.ColIndex, c.ColField;
END //

CREATE PROCEDURE AP_spCombo_Save(IN ComboID VARCHAR(50), IN ColField VARCHAR(50), IN ColCaption VARCHAR(200), IN ColWidth INT,
    IN ColIndex INT, IN ColType INT, IN ColFormat VARCHAR(20))
BEGIN
    REPLACE INTO AP_tblCombo (ComboID, ColField, ColCaption, ColWidth, ColIndex, ColType, ColFormat)
    VALUES (ComboID, ColField, IFNULL(ColCaption, ''), ColWidth, ColIndex, ColType, IFNULL(ColFormat, ''));
END //

CREATE PROCEDURE AP_spCombo_Del(IN ComboID VARCHAR(50), IN ColField VARCHAR(50))
BEGIN
    DELETE c FROM AP_tblCombo c WHERE c.ComboID = ComboID AND c.ColField = ColField;
END //

DELIMITER ;

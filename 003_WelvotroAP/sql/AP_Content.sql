-- The terms of a document (AP_frmContent over AP_clsContent, one row a term); a document's terms marked IsDefault are offered
-- to other documents by AP_frmContentGet, which copies them (AP_spContent_Get).

CREATE TABLE AP_tblContent (
    iRowID      INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID      VARCHAR(20)  NOT NULL,
    TransID     VARCHAR(10)  NOT NULL DEFAULT '',
    Remark      VARCHAR(250) NOT NULL DEFAULT '',
    IsDefault   BOOLEAN      NOT NULL DEFAULT 0,
    MsgTitle    VARCHAR(250) NOT NULL DEFAULT '',
    MsgText     TEXT         NULL,
    iPosition   INT          NOT NULL DEFAULT 2,
    iRow        INT          NOT NULL DEFAULT 0,
    KEY (MRowID)
);

DELIMITER //

CREATE PROCEDURE AP_spContent_Load(IN MRowID VARCHAR(20))
BEGIN
    SELECT c.iRowID, c.MRowID, c.TransID, c.Remark, c.IsDefault, c.MsgTitle, IFNULL(c.MsgText, '') AS MsgText, c.iPosition, c.iRow
      FROM AP_tblContent c WHERE c.MRowID = MRowID ORDER BY c.iRow, c.iRowID;
END //

-- iRowID 0 or none adds the term; another changes it.
CREATE PROCEDURE AP_spContentDetail_Save(IN MRowID VARCHAR(20), IN TransID VARCHAR(10), IN Remark VARCHAR(250), IN iRowID INT,
    IN MsgTitle VARCHAR(250), IN MsgText TEXT, IN iPosition INT, IN iRow INT)
BEGIN
    IF IFNULL(iRowID, 0) = 0 THEN
        INSERT INTO AP_tblContent (MRowID, TransID, Remark, MsgTitle, MsgText, iPosition, iRow)
        VALUES (MRowID, IFNULL(TransID, ''), IFNULL(Remark, ''), IFNULL(MsgTitle, ''), MsgText, IFNULL(iPosition, 2), IFNULL(iRow, 0));
    ELSE
        UPDATE AP_tblContent c
           SET c.Remark = IFNULL(Remark, ''), c.MsgTitle = IFNULL(MsgTitle, ''), c.MsgText = MsgText, c.iPosition = IFNULL(iPosition, 2),
               c.iRow = IFNULL(iRow, 0)
         WHERE c.iRowID = iRowID;
    END IF;
END //

CREATE PROCEDURE AP_spContentDetail_Del(IN iRowID INT)
BEGIN
    DELETE c FROM AP_tblContent c WHERE c.iRowID = iRowID;
END //

CREATE PROCEDURE AP_spContent_Set(IN MRowID VARCHAR(20), IN IsDefault BOOLEAN)
BEGIN
    UPDATE AP_tblContent c SET c.IsDefault = IFNULL(IsDefault, 0) WHERE c.MRowID = MRowID;
END //

-- The terms of document MRowID1 replace those of MRowID2.
CREATE PROCEDURE AP_spContent_Get(IN MRowID1 VARCHAR(20), IN MRowID2 VARCHAR(20))
BEGIN
    DELETE c FROM AP_tblContent c WHERE c.MRowID = MRowID2;
    INSERT INTO AP_tblContent (MRowID, TransID, Remark, IsDefault, MsgTitle, MsgText, iPosition, iRow)
    SELECT MRowID2, c.TransID, c.Remark, 0, c.MsgTitle, c.MsgText, c.iPosition, c.iRow FROM AP_tblContent c WHERE c.MRowID = MRowID1;
END //

DELIMITER ;

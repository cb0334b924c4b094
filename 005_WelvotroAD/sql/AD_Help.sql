-- The help tree: each node names a PDF file of the Help folder (AD_clsHelp, AD_frmHelps1).

CREATE TABLE AD_tblHelp (
    iRowID      INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    pRowID      INT          NOT NULL DEFAULT 0,
    Name        VARCHAR(250) NOT NULL DEFAULT '',
    PdfFile     VARCHAR(250) NOT NULL DEFAULT '',
    iRow        INT          NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- iRowID 0 (or unknown) adds a node under pRowID; otherwise the node is renamed and given its file.
CREATE PROCEDURE AD_spHelp_Save(IN iRowID INT, IN pRowID INT, IN Name VARCHAR(250), IN PdfFile VARCHAR(250), IN CreatorID VARCHAR(20), IN iRow INT)
BEGIN
    IF EXISTS (SELECT 1 FROM AD_tblHelp h WHERE h.iRowID = iRowID) THEN
        UPDATE AD_tblHelp h SET h.pRowID = IFNULL(pRowID, 0), h.Name = IFNULL(Name, ''), h.PdfFile = IFNULL(PdfFile, '') WHERE h.iRowID = iRowID;
    ELSE
        INSERT INTO AD_tblHelp (pRowID, Name, PdfFile, iRow, CreatorID)
        VALUES (IFNULL(pRowID, 0), IFNULL(Name, ''), IFNULL(PdfFile, ''), IFNULL(iRow, 0), IFNULL(CreatorID, ''));
    END IF;
END //

-- A node moved in the tree: its new parent and place.
CREATE PROCEDURE AD_spHelp_Tree(IN iRowID INT, IN pRowID INT, IN iRow INT)
BEGIN
    UPDATE AD_tblHelp h SET h.pRowID = IFNULL(pRowID, 0), h.iRow = IFNULL(iRow, 0) WHERE h.iRowID = iRowID;
END //

-- A node goes with the nodes under it.
CREATE PROCEDURE AD_spHelp_Del(IN iRowID INT)
BEGIN
    DELETE h FROM AD_tblHelp h
     WHERE h.iRowID IN (WITH RECURSIVE t (id) AS (SELECT iRowID UNION ALL SELECT c.iRowID FROM AD_tblHelp c JOIN t ON c.pRowID = t.id AND c.iRowID <> t.id)
                        SELECT t.id FROM t);
END //

DELIMITER ;

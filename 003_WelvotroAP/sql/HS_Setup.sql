-- HS setup (HS_clsSetup): one row read by SELECT TOP(1) * FROM HS_tblSetup.

CREATE TABLE HS_tblSetup (
    SIAcctID      VARCHAR(20)      NOT NULL DEFAULT '',
    HIAcctID      VARCHAR(20)      NOT NULL DEFAULT '',
    JLAcctID      VARCHAR(20)      NOT NULL DEFAULT '',
    UFAcctID      VARCHAR(20)      NOT NULL DEFAULT '',
    PITAcctID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The table holds one row: the save replaces it.
CREATE PROCEDURE HS_spSetup_Save(IN SIAcctID VARCHAR(20), IN HIAcctID VARCHAR(20), IN JLAcctID VARCHAR(20), IN UFAcctID VARCHAR(20), IN PITAcctID VARCHAR(20), IN CreatorID VARCHAR(20))
BEGIN
    DELETE s FROM HS_tblSetup s;
    INSERT INTO HS_tblSetup (SIAcctID, HIAcctID, JLAcctID, UFAcctID, PITAcctID, CreatorID)
    VALUES (IFNULL(SIAcctID, ''), IFNULL(HIAcctID, ''), IFNULL(JLAcctID, ''), IFNULL(UFAcctID, ''), IFNULL(PITAcctID, ''), IFNULL(CreatorID, ''));
END //

DELIMITER ;

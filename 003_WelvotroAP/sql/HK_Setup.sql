-- HK setup (HK_clsSetup): one row read by SELECT TOP(1) * FROM HK_tblSetup.

CREATE TABLE HK_tblSetup (
    ScoreType     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    ScoreStd      DECIMAL(18,4)    NOT NULL DEFAULT 100,
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The table holds one row: the save replaces it.
CREATE PROCEDURE HK_spSetup_Save(IN ScoreType TINYINT, IN ScoreStd DECIMAL(18,4), IN CreatorID VARCHAR(20))
BEGIN
    DELETE s FROM HK_tblSetup s;
    INSERT INTO HK_tblSetup (ScoreType, ScoreStd, CreatorID)
    VALUES (IFNULL(ScoreType, 0), IFNULL(ScoreStd, 100), IFNULL(CreatorID, ''));
END //

DELIMITER ;

-- MZ setup (MZ_clsSetup): one row read by SELECT TOP(1) * FROM MZ_tblSetup.

CREATE TABLE MZ_tblSetup (
    IsBranch      BOOLEAN          NOT NULL DEFAULT 0,
    iMethod       TINYINT UNSIGNED NOT NULL DEFAULT 1,
    iAllo1        TINYINT UNSIGNED NOT NULL DEFAULT 1,
    iAllo2        TINYINT UNSIGNED NOT NULL DEFAULT 1,
    iAllo7        TINYINT UNSIGNED NOT NULL DEFAULT 1,
    iTime         TINYINT UNSIGNED NOT NULL DEFAULT 3,
    IsJob         TINYINT UNSIGNED NOT NULL DEFAULT 0,
    UMID          VARCHAR(20)      NOT NULL DEFAULT 'KG',
    MethodFA      VARCHAR(20)      NOT NULL DEFAULT '04',
    iMaxDepFA     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The table holds one row: the save replaces it.
CREATE PROCEDURE MZ_spSetup_Save(IN IsBranch BOOLEAN, IN iMethod TINYINT, IN iAllo1 TINYINT, IN iAllo2 TINYINT, IN iAllo7 TINYINT, IN iTime TINYINT, IN IsJob TINYINT, IN UMID VARCHAR(20), IN MethodFA VARCHAR(20), IN iMaxDepFA TINYINT, IN CreatorID VARCHAR(20))
BEGIN
    DELETE s FROM MZ_tblSetup s;
    INSERT INTO MZ_tblSetup (IsBranch, iMethod, iAllo1, iAllo2, iAllo7, iTime, IsJob, UMID, MethodFA, iMaxDepFA, CreatorID)
    VALUES (IFNULL(IsBranch, 0), IFNULL(iMethod, 1), IFNULL(iAllo1, 1), IFNULL(iAllo2, 1), IFNULL(iAllo7, 1), IFNULL(iTime, 3), IFNULL(IsJob, 0), IFNULL(UMID, 'KG'), IFNULL(MethodFA, '04'), IFNULL(iMaxDepFA, 0), IFNULL(CreatorID, ''));
END //

DELIMITER ;

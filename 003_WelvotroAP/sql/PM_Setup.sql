-- PM setup (PM_clsSetup): one row read by SELECT TOP(1) * FROM PM_tblSetup.

CREATE TABLE PM_tblSetup (
    NoneVatAcctID VARCHAR(20)      NOT NULL DEFAULT '',
    IsUsePPM      BOOLEAN          NOT NULL DEFAULT 0,
    IsLockPPM     BOOLEAN          NOT NULL DEFAULT 0,
    IsCRS         BOOLEAN          NOT NULL DEFAULT 0,
    iEarlyPVI     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    IsMonPVI      BOOLEAN          NOT NULL DEFAULT 0,
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The table holds one row: the save replaces it.
CREATE PROCEDURE PM_spSetup_Save(IN NoneVatAcctID VARCHAR(20), IN IsUsePPM BOOLEAN, IN IsLockPPM BOOLEAN, IN IsCRS BOOLEAN, IN iEarlyPVI TINYINT, IN IsMonPVI BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    DELETE s FROM PM_tblSetup s;
    INSERT INTO PM_tblSetup (NoneVatAcctID, IsUsePPM, IsLockPPM, IsCRS, iEarlyPVI, IsMonPVI, CreatorID)
    VALUES (IFNULL(NoneVatAcctID, ''), IFNULL(IsUsePPM, 0), IFNULL(IsLockPPM, 0), IFNULL(IsCRS, 0), IFNULL(iEarlyPVI, 0), IFNULL(IsMonPVI, 0), IFNULL(CreatorID, ''));
END //

DELIMITER ;

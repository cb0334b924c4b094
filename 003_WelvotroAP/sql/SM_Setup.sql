-- SM setup (SM_clsSetup): one row read by SELECT TOP(1) * FROM SM_tblSetup.

CREATE TABLE SM_tblSetup (
    IsDisPost     BOOLEAN          NOT NULL DEFAULT 0,
    IsCRS         BOOLEAN          NOT NULL DEFAULT 0,
    IsUseSPM      BOOLEAN          NOT NULL DEFAULT 0,
    IsUseSPD      BOOLEAN          NOT NULL DEFAULT 0,
    IsOverSO      BOOLEAN          NOT NULL DEFAULT 0,
    IsMonSVI      BOOLEAN          NOT NULL DEFAULT 0,
    iEarlySVI     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    NoneVatAcctID VARCHAR(20)      NOT NULL DEFAULT '',
    ComExpAcctID  VARCHAR(20)      NOT NULL DEFAULT '',
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The table holds one row: the save replaces it.
CREATE PROCEDURE SM_spSetup_Save(IN IsDisPost BOOLEAN, IN IsCRS BOOLEAN, IN IsUseSPM BOOLEAN, IN IsUseSPD BOOLEAN, IN IsOverSO BOOLEAN, IN IsMonSVI BOOLEAN, IN iEarlySVI TINYINT, IN NoneVatAcctID VARCHAR(20), IN ComExpAcctID VARCHAR(20), IN CreatorID VARCHAR(20))
BEGIN
    DELETE s FROM SM_tblSetup s;
    INSERT INTO SM_tblSetup (IsDisPost, IsCRS, IsUseSPM, IsUseSPD, IsOverSO, IsMonSVI, iEarlySVI, NoneVatAcctID, ComExpAcctID, CreatorID)
    VALUES (IFNULL(IsDisPost, 0), IFNULL(IsCRS, 0), IFNULL(IsUseSPM, 0), IFNULL(IsUseSPD, 0), IFNULL(IsOverSO, 0), IFNULL(IsMonSVI, 0), IFNULL(iEarlySVI, 0), IFNULL(NoneVatAcctID, ''), IFNULL(ComExpAcctID, ''), IFNULL(CreatorID, ''));
END //

DELIMITER ;

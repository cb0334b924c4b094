-- OM setup (OM_clsSetup): one row read by SELECT TOP(1) * FROM OM_tblSetup.

CREATE TABLE OM_tblSetup (
    ItemID        VARCHAR(20)      NOT NULL DEFAULT '',
    NoneVatAcctID VARCHAR(20)      NOT NULL DEFAULT '',
    IsLossOE      BOOLEAN          NOT NULL DEFAULT 0,
    IsLossOF      BOOLEAN          NOT NULL DEFAULT 0,
    IsScrapOF     BOOLEAN          NOT NULL DEFAULT 0,
    iEarlyOVF     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    IsMonOVF      BOOLEAN          NOT NULL DEFAULT 0,
    OverOO        DECIMAL(18,4)    NOT NULL DEFAULT 0,
    OverOR        DECIMAL(18,4)    NOT NULL DEFAULT 0,
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The table holds one row: the save replaces it.
CREATE PROCEDURE OM_spSetup_Save(IN ItemID VARCHAR(20), IN NoneVatAcctID VARCHAR(20), IN IsLossOE BOOLEAN, IN IsLossOF BOOLEAN, IN IsScrapOF BOOLEAN, IN iEarlyOVF TINYINT, IN IsMonOVF BOOLEAN, IN OverOO DECIMAL(18,4), IN OverOR DECIMAL(18,4), IN CreatorID VARCHAR(20))
BEGIN
    DELETE s FROM OM_tblSetup s;
    INSERT INTO OM_tblSetup (ItemID, NoneVatAcctID, IsLossOE, IsLossOF, IsScrapOF, iEarlyOVF, IsMonOVF, OverOO, OverOR, CreatorID)
    VALUES (IFNULL(ItemID, ''), IFNULL(NoneVatAcctID, ''), IFNULL(IsLossOE, 0), IFNULL(IsLossOF, 0), IFNULL(IsScrapOF, 0), IFNULL(iEarlyOVF, 0), IFNULL(IsMonOVF, 0), IFNULL(OverOO, 0), IFNULL(OverOR, 0), IFNULL(CreatorID, ''));
END //

DELIMITER ;

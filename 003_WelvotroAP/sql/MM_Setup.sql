-- MM setup (MM_clsSetup): one row read by SELECT TOP(1) * FROM MM_tblSetup.

CREATE TABLE MM_tblSetup (
    IsNormVer     BOOLEAN          NOT NULL DEFAULT 1,
    IsNormNear    BOOLEAN          NOT NULL DEFAULT 1,
    IsLossME      BOOLEAN          NOT NULL DEFAULT 0,
    IsLossMF      BOOLEAN          NOT NULL DEFAULT 0,
    IsScrapMF     BOOLEAN          NOT NULL DEFAULT 0,
    OverMO        DECIMAL(18,4)    NOT NULL DEFAULT 0,
    OverMR        DECIMAL(18,4)    NOT NULL DEFAULT 0,
    IsDirectSO    BOOLEAN          NOT NULL DEFAULT 0,
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The table holds one row: the save replaces it.
CREATE PROCEDURE MM_spSetup_Save(IN IsNormVer BOOLEAN, IN IsNormNear BOOLEAN, IN IsLossME BOOLEAN, IN IsLossMF BOOLEAN, IN IsScrapMF BOOLEAN, IN OverMO DECIMAL(18,4), IN OverMR DECIMAL(18,4), IN IsDirectSO BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    DELETE s FROM MM_tblSetup s;
    INSERT INTO MM_tblSetup (IsNormVer, IsNormNear, IsLossME, IsLossMF, IsScrapMF, OverMO, OverMR, IsDirectSO, CreatorID)
    VALUES (IFNULL(IsNormVer, 1), IFNULL(IsNormNear, 1), IFNULL(IsLossME, 0), IFNULL(IsLossMF, 0), IFNULL(IsScrapMF, 0), IFNULL(OverMO, 0), IFNULL(OverMR, 0), IFNULL(IsDirectSO, 0), IFNULL(CreatorID, ''));
END //

DELIMITER ;

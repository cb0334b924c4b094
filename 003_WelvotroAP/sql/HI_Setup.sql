-- HI setup (HI_clsSetup): one row read by SELECT TOP(1) * FROM HI_tblSetup.

CREATE TABLE HI_tblSetup (
    InsurDay      DECIMAL(18,4)    NOT NULL DEFAULT 0,
    InsurBasic    DECIMAL(18,4)    NOT NULL DEFAULT 1150000,
    SalaryMaxSI   DECIMAL(18,4)    NOT NULL DEFAULT 23000000,
    PercentSI1    DECIMAL(18,4)    NOT NULL DEFAULT 8,
    PercentSI2    DECIMAL(18,4)    NOT NULL DEFAULT 18,
    SalaryMaxHI   DECIMAL(18,4)    NOT NULL DEFAULT 23000000,
    PercentHI1    DECIMAL(18,4)    NOT NULL DEFAULT 1.5,
    PercentHI2    DECIMAL(18,4)    NOT NULL DEFAULT 3,
    SalaryMaxJL   DECIMAL(18,4)    NOT NULL DEFAULT 63000000,
    PercentJL1    DECIMAL(18,4)    NOT NULL DEFAULT 1,
    PercentJL2    DECIMAL(18,4)    NOT NULL DEFAULT 1,
    SalaryMaxUF   DECIMAL(18,4)    NOT NULL DEFAULT 11500000,
    PercentUF1    DECIMAL(18,4)    NOT NULL DEFAULT 1,
    PercentUF2    DECIMAL(18,4)    NOT NULL DEFAULT 1,
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The table holds one row: the save replaces it.
CREATE PROCEDURE HI_spSetup_Save(IN InsurDay DECIMAL(18,4), IN InsurBasic DECIMAL(18,4), IN SalaryMaxSI DECIMAL(18,4), IN PercentSI1 DECIMAL(18,4), IN PercentSI2 DECIMAL(18,4), IN SalaryMaxHI DECIMAL(18,4), IN PercentHI1 DECIMAL(18,4), IN PercentHI2 DECIMAL(18,4), IN SalaryMaxJL DECIMAL(18,4), IN PercentJL1 DECIMAL(18,4), IN PercentJL2 DECIMAL(18,4), IN SalaryMaxUF DECIMAL(18,4), IN PercentUF1 DECIMAL(18,4), IN PercentUF2 DECIMAL(18,4), IN CreatorID VARCHAR(20))
BEGIN
    DELETE s FROM HI_tblSetup s;
    INSERT INTO HI_tblSetup (InsurDay, InsurBasic, SalaryMaxSI, PercentSI1, PercentSI2, SalaryMaxHI, PercentHI1, PercentHI2, SalaryMaxJL, PercentJL1, PercentJL2, SalaryMaxUF, PercentUF1, PercentUF2, CreatorID)
    VALUES (IFNULL(InsurDay, 0), IFNULL(InsurBasic, 1150000), IFNULL(SalaryMaxSI, 23000000), IFNULL(PercentSI1, 8), IFNULL(PercentSI2, 18), IFNULL(SalaryMaxHI, 23000000), IFNULL(PercentHI1, 1.5), IFNULL(PercentHI2, 3), IFNULL(SalaryMaxJL, 63000000), IFNULL(PercentJL1, 1), IFNULL(PercentJL2, 1), IFNULL(SalaryMaxUF, 11500000), IFNULL(PercentUF1, 1), IFNULL(PercentUF2, 1), IFNULL(CreatorID, ''));
END //

DELIMITER ;

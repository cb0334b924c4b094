-- HR setup (HR_clsSetup): one row read by SELECT TOP(1) * FROM HR_tblSetup.

CREATE TABLE HR_tblSetup (
    OldMan        TINYINT UNSIGNED NOT NULL DEFAULT 60,
    OldWoman      TINYINT UNSIGNED NOT NULL DEFAULT 55,
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The table holds one row: the save replaces it.
CREATE PROCEDURE HR_spSetup_Save(IN OldMan TINYINT, IN OldWoman TINYINT, IN CreatorID VARCHAR(20))
BEGIN
    DELETE s FROM HR_tblSetup s;
    INSERT INTO HR_tblSetup (OldMan, OldWoman, CreatorID)
    VALUES (IFNULL(OldMan, 60), IFNULL(OldWoman, 55), IFNULL(CreatorID, ''));
END //

DELIMITER ;

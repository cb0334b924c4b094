-- CL setup (CL_clsSetup): one row read by SELECT TOP(1) * FROM CL_tblSetup.

CREATE TABLE CL_tblSetup (
    IsFullLoad    BOOLEAN          NOT NULL DEFAULT 0,
    IsAllowADD    BOOLEAN          NOT NULL DEFAULT 0,
    IsAllowCLS    BOOLEAN          NOT NULL DEFAULT 0,
    IsAllowCLA    BOOLEAN          NOT NULL DEFAULT 0,
    IsLockedAB    BOOLEAN          NOT NULL DEFAULT 0,
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The table holds one row: the save replaces it.
CREATE PROCEDURE CL_spSetup_Save(IN IsFullLoad BOOLEAN, IN IsAllowADD BOOLEAN, IN IsAllowCLS BOOLEAN, IN IsAllowCLA BOOLEAN, IN IsLockedAB BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    DELETE s FROM CL_tblSetup s;
    INSERT INTO CL_tblSetup (IsFullLoad, IsAllowADD, IsAllowCLS, IsAllowCLA, IsLockedAB, CreatorID)
    VALUES (IFNULL(IsFullLoad, 0), IFNULL(IsAllowADD, 0), IFNULL(IsAllowCLS, 0), IFNULL(IsAllowCLA, 0), IFNULL(IsLockedAB, 0), IFNULL(CreatorID, ''));
END //

DELIMITER ;

-- IM setup (IM_clsSetup): one row read by SELECT TOP(1) * FROM IM_tblSetup.

CREATE TABLE IM_tblSetup (
    IEModeID      VARCHAR(20)      NOT NULL DEFAULT '',
    IsServiceBal  BOOLEAN          NOT NULL DEFAULT 0,
    IsEntryTime   BOOLEAN          NOT NULL DEFAULT 0,
    IsLockIN      BOOLEAN          NOT NULL DEFAULT 1,
    IsStoredSS    BOOLEAN          NOT NULL DEFAULT 0,
    IsStoredSO    BOOLEAN          NOT NULL DEFAULT 0,
    IsBranchAvg   BOOLEAN          NOT NULL DEFAULT 0,
    IsDenyIBV     BOOLEAN          NOT NULL DEFAULT 0,
    IsLockIR      BOOLEAN          NOT NULL DEFAULT 0,
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The table holds one row: the save replaces it.
CREATE PROCEDURE IM_spSetup_Save(IN IEModeID VARCHAR(20), IN IsServiceBal BOOLEAN, IN IsEntryTime BOOLEAN, IN IsLockIN BOOLEAN, IN IsStoredSS BOOLEAN, IN IsStoredSO BOOLEAN, IN IsBranchAvg BOOLEAN, IN IsDenyIBV BOOLEAN, IN IsLockIR BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    DELETE s FROM IM_tblSetup s;
    INSERT INTO IM_tblSetup (IEModeID, IsServiceBal, IsEntryTime, IsLockIN, IsStoredSS, IsStoredSO, IsBranchAvg, IsDenyIBV, IsLockIR, CreatorID)
    VALUES (IFNULL(IEModeID, ''), IFNULL(IsServiceBal, 0), IFNULL(IsEntryTime, 0), IFNULL(IsLockIN, 1), IFNULL(IsStoredSS, 0), IFNULL(IsStoredSO, 0), IFNULL(IsBranchAvg, 0), IFNULL(IsDenyIBV, 0), IFNULL(IsLockIR, 0), IFNULL(CreatorID, ''));
END //

DELIMITER ;

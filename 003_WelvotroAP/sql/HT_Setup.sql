-- HT setup (HT_clsSetup): one row read by SELECT TOP(1) * FROM HT_tblSetup.

CREATE TABLE HT_tblSetup (
    iSeniority1   TINYINT UNSIGNED NOT NULL DEFAULT 1,
    iSeniority2   TINYINT UNSIGNED NOT NULL DEFAULT 1,
    OverHourD     DECIMAL(18,4)    NOT NULL DEFAULT -1,
    OverHourW     DECIMAL(18,4)    NOT NULL DEFAULT -1,
    OverHourM     DECIMAL(18,4)    NOT NULL DEFAULT -1,
    OverHourY     DECIMAL(18,4)    NOT NULL DEFAULT -1,
    iItemWork     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iSplitOT      TINYINT UNSIGNED NOT NULL DEFAULT 1,
    iMethod       TINYINT UNSIGNED NOT NULL DEFAULT 1,
    iMultiScan    TINYINT UNSIGNED NOT NULL DEFAULT 3,
    MinMinuteT    DECIMAL(18,4)    NOT NULL DEFAULT 0,
    IsAdj         BOOLEAN          NOT NULL DEFAULT 1,
    IsCtrlOT      BOOLEAN          NOT NULL DEFAULT 0,
    IsCtrlOD      BOOLEAN          NOT NULL DEFAULT 0,
    IsCtrlDup     BOOLEAN          NOT NULL DEFAULT 0,
    CreatorID     VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate   DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The table holds one row: the save replaces it.
CREATE PROCEDURE HT_spSetup_Save(IN iSeniority1 TINYINT, IN iSeniority2 TINYINT, IN OverHourD DECIMAL(18,4), IN OverHourW DECIMAL(18,4), IN OverHourM DECIMAL(18,4), IN OverHourY DECIMAL(18,4), IN iItemWork TINYINT, IN iSplitOT TINYINT, IN iMethod TINYINT, IN iMultiScan TINYINT, IN MinMinuteT DECIMAL(18,4), IN IsAdj BOOLEAN, IN IsCtrlOT BOOLEAN, IN IsCtrlOD BOOLEAN, IN IsCtrlDup BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    DELETE s FROM HT_tblSetup s;
    INSERT INTO HT_tblSetup (iSeniority1, iSeniority2, OverHourD, OverHourW, OverHourM, OverHourY, iItemWork, iSplitOT, iMethod, iMultiScan, MinMinuteT, IsAdj, IsCtrlOT, IsCtrlOD, IsCtrlDup, CreatorID)
    VALUES (IFNULL(iSeniority1, 1), IFNULL(iSeniority2, 1), IFNULL(OverHourD, -1), IFNULL(OverHourW, -1), IFNULL(OverHourM, -1), IFNULL(OverHourY, -1), IFNULL(iItemWork, 0), IFNULL(iSplitOT, 1), IFNULL(iMethod, 1), IFNULL(iMultiScan, 3), IFNULL(MinMinuteT, 0), IFNULL(IsAdj, 1), IFNULL(IsCtrlOT, 0), IFNULL(IsCtrlOD, 0), IFNULL(IsCtrlDup, 0), IFNULL(CreatorID, ''));
END //

DELIMITER ;

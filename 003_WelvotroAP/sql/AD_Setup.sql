-- The company's setup (AD_clsSetup, in AP): open periods of the three module groups, invoice numbers; read by AD_spSetup_Get.

CREATE TABLE AD_tblSetup (
    CZID        VARCHAR(10)  NOT NULL DEFAULT '',
    Data2nd     VARCHAR(50)  NOT NULL DEFAULT '',
    PeriodID0   VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID1   VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID2   VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID3   VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID4   VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID5   VARCHAR(10)  NOT NULL DEFAULT '',
    PeriodID6   VARCHAR(10)  NOT NULL DEFAULT '',
    InvForm     VARCHAR(20)  NOT NULL DEFAULT '',
    InvSeri     VARCHAR(20)  NOT NULL DEFAULT '',
    InvNo       INT          NOT NULL DEFAULT 0,
    IntForm     VARCHAR(20)  NOT NULL DEFAULT '',
    IntSeri     VARCHAR(20)  NOT NULL DEFAULT '',
    IntNo       INT          NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- IsMultiBranch: the company has more than one branch that is not locked.
CREATE PROCEDURE AD_spSetup_Get(IN BranchID VARCHAR(10))
BEGIN
    SELECT s.CZID, s.Data2nd, s.PeriodID0, s.PeriodID1, s.PeriodID2, s.PeriodID3, s.PeriodID4, s.PeriodID5, s.PeriodID6,
           (SELECT COUNT(*) FROM AD_tblBranchList b WHERE b.IsLocked = 0) > 1 AS IsMultiBranch,
           s.InvForm, s.InvSeri, s.InvNo, s.IntForm, s.IntSeri, s.IntNo
      FROM AD_tblSetup s LIMIT 1;
END //

-- AD_clsSetup.Data_Del empties the table first: the other columns start from their defaults.
CREATE PROCEDURE AD_spSetup_Save(IN PeriodID0 VARCHAR(10), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN PeriodID3 VARCHAR(10),
    IN PeriodID4 VARCHAR(10), IN PeriodID5 VARCHAR(10), IN PeriodID6 VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    DELETE s FROM AD_tblSetup s;
    INSERT INTO AD_tblSetup (PeriodID0, PeriodID1, PeriodID2, PeriodID3, PeriodID4, PeriodID5, PeriodID6, CreatorID)
    VALUES (IFNULL(PeriodID0, ''), IFNULL(PeriodID1, ''), IFNULL(PeriodID2, ''), IFNULL(PeriodID3, ''), IFNULL(PeriodID4, ''),
            IFNULL(PeriodID5, ''), IFNULL(PeriodID6, ''), IFNULL(CreatorID, ''));
END //

-- The open window (from, to) of module group iModule: 1 PeriodID1/2, 2 PeriodID3/4, 3 PeriodID5/6.
CREATE PROCEDURE AD_spSetup_Lock(IN iModule TINYINT, IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM AD_tblSetup s) THEN
        INSERT INTO AD_tblSetup (CreatorID) VALUES ('');
    END IF;
    UPDATE AD_tblSetup s
       SET s.PeriodID3 = IF(iModule = 2, PeriodID1, s.PeriodID3), s.PeriodID4 = IF(iModule = 2, PeriodID2, s.PeriodID4),
           s.PeriodID5 = IF(iModule = 3, PeriodID1, s.PeriodID5), s.PeriodID6 = IF(iModule = 3, PeriodID2, s.PeriodID6),
           s.PeriodID1 = IF(iModule NOT IN (2, 3), PeriodID1, s.PeriodID1), s.PeriodID2 = IF(iModule NOT IN (2, 3), PeriodID2, s.PeriodID2);
END //

DELIMITER ;

-- Prepaid costs (FA_clsPreCostList) and the lines that allocate them (FA_clsPreCostAllo, FA_frmPreCostAlloFE), each staged under a SessionID before it is saved.

CREATE TABLE FA_tblPreCostList (
    RowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    BranchID   VARCHAR(10)  NOT NULL DEFAULT '',
    MRowID     VARCHAR(20)  NOT NULL DEFAULT '',
    GJRowID    VARCHAR(20)  NOT NULL DEFAULT '',
    IERowID    VARCHAR(20)  NOT NULL DEFAULT '',
    ITRowID    VARCHAR(20)  NOT NULL DEFAULT '',
    FARowID    VARCHAR(20)  NOT NULL DEFAULT '',
    PIRowID    VARCHAR(20)  NOT NULL DEFAULT '',
    PeriodID   VARCHAR(10)  NOT NULL DEFAULT '',
    PreAcctID  VARCHAR(50)  NOT NULL DEFAULT '',
    AlloAcctID VARCHAR(50)  NOT NULL DEFAULT '',
    PreAmt     DECIMAL(18,2) NOT NULL DEFAULT 0,
    PreLife    INT          NOT NULL DEFAULT 0,
    ProjID     VARCHAR(50)  NOT NULL DEFAULT '',
    JobID      VARCHAR(50)  NOT NULL DEFAULT '',
    CostID     VARCHAR(50)  NOT NULL DEFAULT '',
    Remark1    VARCHAR(250) NOT NULL DEFAULT '',
    Remark2    VARCHAR(250) NOT NULL DEFAULT '',
    iLocked    TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID  VARCHAR(20)  NOT NULL DEFAULT '',
    KEY (BranchID, PeriodID)
);

CREATE TABLE FA_tmpPreCostList LIKE FA_tblPreCostList;
ALTER TABLE FA_tmpPreCostList DROP PRIMARY KEY, ADD SessionID VARCHAR(20) NOT NULL FIRST, ADD KEY (SessionID);

CREATE TABLE FA_tblPreCostAllo (
    RowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    MRowID     VARCHAR(20)  NOT NULL DEFAULT '',
    PreRowID   VARCHAR(20)  NOT NULL DEFAULT '',
    AlloAmt    DECIMAL(18,2) NOT NULL DEFAULT 0,
    AlloLife   INT          NOT NULL DEFAULT 0,
    AlloAcctID VARCHAR(50)  NOT NULL DEFAULT '',
    ProjID     VARCHAR(50)  NOT NULL DEFAULT '',
    JobID      VARCHAR(50)  NOT NULL DEFAULT '',
    CostID     VARCHAR(50)  NOT NULL DEFAULT '',
    KEY (MRowID),
    KEY (PreRowID)
);

CREATE TABLE FA_tmpPreCostAllo LIKE FA_tblPreCostAllo;
ALTER TABLE FA_tmpPreCostAllo DROP PRIMARY KEY, ADD SessionID VARCHAR(20) NOT NULL FIRST, ADD KEY (SessionID);

DELIMITER //

-- The prepaid costs of a branch listed in a period, with the allocation account's flags.
CREATE PROCEDURE FA_spPreCostList_Get(IN PeriodID VARCHAR(10), IN BranchID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    SELECT l.RowID, l.MRowID, l.GJRowID, l.IERowID, l.ITRowID, l.FARowID, l.PIRowID, l.PeriodID, l.PreAcctID, l.AlloAcctID, l.PreAmt, l.PreLife,
           l.ProjID, l.JobID, l.CostID, l.Remark1, l.Remark2, l.iLocked,
           IFNULL(c.IsProj, 0) AS IsProj, IFNULL(c.IsJob, 0) AS IsJob, IFNULL(c.IsCost, 0) AS IsCost
      FROM FA_tblPreCostList l LEFT JOIN CL_tblAccountList c ON c.AccountID = l.AlloAcctID
     WHERE l.BranchID = BranchID AND l.PeriodID = PeriodID
     ORDER BY l.PreAcctID, l.RowID;
END //

CREATE PROCEDURE FA_spPreCostLtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN GJRowID VARCHAR(20),
    IN IERowID VARCHAR(20), IN ITRowID VARCHAR(20), IN FARowID VARCHAR(20), IN PIRowID VARCHAR(20), IN PeriodID VARCHAR(10),
    IN PreAcctID VARCHAR(50), IN AlloAcctID VARCHAR(50), IN PreAmt DECIMAL(18,2), IN PreLife INT, IN ProjID VARCHAR(50), IN JobID VARCHAR(50),
    IN CostID VARCHAR(50), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iLocked TINYINT)
BEGIN
    INSERT INTO FA_tmpPreCostList (SessionID, RowID, MRowID, GJRowID, IERowID, ITRowID, FARowID, PIRowID, PeriodID, PreAcctID, AlloAcctID,
                                   PreAmt, PreLife, ProjID, JobID, CostID, Remark1, Remark2, iLocked)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', FA_fnNewID(), RowID), IFNULL(MRowID, ''), IFNULL(GJRowID, ''), IFNULL(IERowID, ''),
            IFNULL(ITRowID, ''), IFNULL(FARowID, ''), IFNULL(PIRowID, ''), IFNULL(PeriodID, ''), IFNULL(PreAcctID, ''), IFNULL(AlloAcctID, ''),
            IFNULL(PreAmt, 0), IFNULL(PreLife, 0), IFNULL(ProjID, ''), IFNULL(JobID, ''), IFNULL(CostID, ''), IFNULL(Remark1, ''),
            IFNULL(Remark2, ''), IFNULL(iLocked, 0));
END //

-- The period's list of the branch becomes the rows staged under SessionID: those not staged go, the staged ones are written.
CREATE PROCEDURE FA_spPreCostList_Save(IN SessionID VARCHAR(20), IN PeriodID VARCHAR(10), IN BranchID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    DELETE l FROM FA_tblPreCostList l
     WHERE l.BranchID = BranchID AND l.PeriodID = PeriodID
       AND NOT EXISTS (SELECT 1 FROM FA_tmpPreCostList t WHERE t.SessionID = SessionID AND t.RowID = l.RowID);
    REPLACE INTO FA_tblPreCostList (RowID, BranchID, MRowID, GJRowID, IERowID, ITRowID, FARowID, PIRowID, PeriodID, PreAcctID, AlloAcctID,
                                    PreAmt, PreLife, ProjID, JobID, CostID, Remark1, Remark2, iLocked, CreatorID)
    SELECT t.RowID, BranchID, t.MRowID, t.GJRowID, t.IERowID, t.ITRowID, t.FARowID, t.PIRowID, t.PeriodID, t.PreAcctID, t.AlloAcctID,
           t.PreAmt, t.PreLife, t.ProjID, t.JobID, t.CostID, t.Remark1, t.Remark2, t.iLocked, IFNULL(UserID, '')
      FROM FA_tmpPreCostList t WHERE t.SessionID = SessionID;
    DELETE t FROM FA_tmpPreCostList t WHERE t.SessionID = SessionID;
END //

-- The unlocked prepaid costs of the branch listed up to Date2 that still have an amount left, each with one month's share
-- (the amount left over the months left) on its allocation account: the rows FA_frmPreCostAlloFE offers.
CREATE PROCEDURE FA_spPreCostAllo_Get(IN BranchID VARCHAR(10), IN Date2 DATE, IN iData TINYINT)
BEGIN
    SELECT '' AS RowID, q.PreRowID, q.PeriodID, q.PreAcctID, q.PreAmt, q.PreLife, q.DoneAmt, q.DoneLife,
           IF(q.PreLife - q.DoneLife <= 1, q.PreAmt - q.DoneAmt, ROUND((q.PreAmt - q.DoneAmt) / (q.PreLife - q.DoneLife), 0)) AS AlloAmt,
           1 AS AlloLife, q.AlloAcctID, q.ProjID, q.JobID, q.CostID, q.Remark1, q.Remark2,
           IFNULL(c.IsProj, 0) AS IsProj, IFNULL(c.IsJob, 0) AS IsJob, IFNULL(c.IsCost, 0) AS IsCost
      FROM (SELECT l.RowID AS PreRowID, l.PeriodID, l.PreAcctID, l.PreAmt, l.PreLife, l.AlloAcctID, l.ProjID, l.JobID, l.CostID, l.Remark1, l.Remark2,
                   IFNULL((SELECT SUM(a.AlloAmt) FROM FA_tblPreCostAllo a WHERE a.PreRowID = l.RowID), 0) AS DoneAmt,
                   IFNULL((SELECT SUM(a.AlloLife) FROM FA_tblPreCostAllo a WHERE a.PreRowID = l.RowID), 0) AS DoneLife
              FROM FA_tblPreCostList l JOIN AD_tblPeriodList p ON p.PeriodID = l.PeriodID
             WHERE l.BranchID = BranchID AND l.iLocked = 0 AND p.Date1 <= Date2) q
      LEFT JOIN CL_tblAccountList c ON c.AccountID = q.AlloAcctID
     WHERE q.PreAmt - q.DoneAmt > 0
     ORDER BY q.PeriodID, q.PreAcctID, q.PreRowID;
END //

CREATE PROCEDURE FA_spPreCostAtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN PreRowID VARCHAR(20), IN AlloAmt DECIMAL(18,2),
    IN AlloLife INT, IN AlloAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50))
BEGIN
    INSERT INTO FA_tmpPreCostAllo (SessionID, RowID, PreRowID, AlloAmt, AlloLife, AlloAcctID, ProjID, JobID, CostID)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', FA_fnNewID(), RowID), IFNULL(PreRowID, ''), IFNULL(AlloAmt, 0), IFNULL(AlloLife, 0),
            IFNULL(AlloAcctID, ''), IFNULL(ProjID, ''), IFNULL(JobID, ''), IFNULL(CostID, ''));
END //

-- The allocation lines of a saved entry (IsTemp 0), or those staged under the SessionID given as MRowID (IsTemp 1).
CREATE PROCEDURE FA_spPreCostAllo_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT a.RowID, a.PreRowID, l.PeriodID, l.PreAcctID, l.PreAmt, l.PreLife, a.AlloAmt, a.AlloLife, a.AlloAcctID, a.ProjID, a.JobID, a.CostID,
           l.Remark1, l.Remark2, IFNULL(c.IsProj, 0) AS IsProj, IFNULL(c.IsJob, 0) AS IsJob, IFNULL(c.IsCost, 0) AS IsCost
      FROM (SELECT s.RowID, s.PreRowID, s.AlloAmt, s.AlloLife, s.AlloAcctID, s.ProjID, s.JobID, s.CostID
              FROM FA_tmpPreCostAllo s WHERE IsTemp = 1 AND s.SessionID = MRowID
            UNION ALL
            SELECT d.RowID, d.PreRowID, d.AlloAmt, d.AlloLife, d.AlloAcctID, d.ProjID, d.JobID, d.CostID
              FROM FA_tblPreCostAllo d WHERE IFNULL(IsTemp, 0) = 0 AND d.MRowID = MRowID) a
      LEFT JOIN FA_tblPreCostList l ON l.RowID = a.PreRowID
      LEFT JOIN CL_tblAccountList c ON c.AccountID = a.AlloAcctID
     ORDER BY l.PreAcctID, a.PreRowID;
END //

DELIMITER ;

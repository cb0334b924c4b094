-- The norm screen (MN, MM_frmNorm over MM_clsNorm): the norms' list, a product's versions (the tree), and the lines of a version:
-- materials (MM_tblNormM), scrap (MM_tblNormS) and process costs (MM_tblNormJ). The lines are staged under the save's SessionID
-- (MM_tmpNorm*) and MM_spNorm_Save puts them in place of the version's old ones.

CREATE TABLE MM_tblNormS (
    RowID    VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    SItemID  VARCHAR(50)   NOT NULL DEFAULT '',
    SColorID VARCHAR(50)   NOT NULL DEFAULT '',
    SSizeID  VARCHAR(50)   NOT NULL DEFAULT '',
    ScrapPer DECIMAL(18,4) NOT NULL DEFAULT 0,
    ScrapID  VARCHAR(20)   NOT NULL DEFAULT '',
    Remark1  VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2  VARCHAR(250)  NOT NULL DEFAULT '',
    iRow     INT           NOT NULL DEFAULT 0,
    KEY (MRowID)
);

CREATE TABLE MM_tblNormJ (
    RowID   VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    StepID  VARCHAR(50)   NOT NULL DEFAULT '',
    AcctID  VARCHAR(50)   NOT NULL DEFAULT '',
    CostID  VARCHAR(50)   NOT NULL DEFAULT '',
    StepAmt DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1 VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2 VARCHAR(250)  NOT NULL DEFAULT '',
    IsHRM   BOOLEAN       NOT NULL DEFAULT 0,
    iRow    INT           NOT NULL DEFAULT 0,
    KEY (MRowID)
);

CREATE TABLE MM_tmpNormM AS SELECT CAST('' AS CHAR(20)) AS SessionID, m.* FROM MM_tblNormM m WHERE 0;
CREATE TABLE MM_tmpNormS AS SELECT CAST('' AS CHAR(20)) AS SessionID, s.* FROM MM_tblNormS s WHERE 0;
CREATE TABLE MM_tmpNormJ AS SELECT CAST('' AS CHAR(20)) AS SessionID, j.* FROM MM_tblNormJ j WHERE 0;
ALTER TABLE MM_tmpNormM ADD KEY (SessionID);
ALTER TABLE MM_tmpNormS ADD KEY (SessionID);
ALTER TABLE MM_tmpNormJ ADD KEY (SessionID);

CREATE VIEW MM_vwNorm AS
SELECT n.MRowID, c.ItemName1, c.ItemGrpID, c.UMID1, c.UMID2, c.UMID3, c.iItem, c.iDecUM1, c.iDecUM2, c.StageID, c.JobID, c.IsColor, c.IsSize,
       c.Factor1, c.Factor3, c.Factor1 AS Factor2, n.FItemID, n.FColorID, n.FSizeID, n.VerID, n.VerDate1, n.VerDate2, n.ScrapPer1, n.Memo1,
       n.Memo2, n.Remark, n.iApp, n.CreatorID, n.CreatedDate
  FROM MM_tblNorm n JOIN CL_tblItemList c ON c.ItemID = n.FItemID;

DELIMITER //

-- The norms' list (as N, the alias the copy dialogs' filters name): each norm of a product, and each product (iItem 7, 8) with none
-- (MRowID '', iApp 0), filtered by Where.
CREATE PROCEDURE MM_spNorm_Find(IN `Where` TEXT)
BEGIN
    SET @MM_sql = CONCAT('SELECT N.* FROM (SELECT v.*, DATE_FORMAT(v.VerDate1, ''%Y/%m'') AS PeriodID FROM MM_vwNorm v ',
        'UNION ALL SELECT '''', c.ItemName1, c.ItemGrpID, c.UMID1, c.UMID2, c.UMID3, c.iItem, c.iDecUM1, c.iDecUM2, c.StageID, c.JobID, ',
        'c.IsColor, c.IsSize, c.Factor1, c.Factor3, c.Factor1, c.ItemID, '''', '''', '''', NULL, NULL, 0, '''', '''', '''', 0, '''', NULL, '''' ',
        'FROM CL_tblItemList c WHERE c.iItem IN (7, 8) AND NOT EXISTS (SELECT 1 FROM MM_tblNorm n WHERE n.FItemID = c.ItemID)) N ',
        IFNULL(`Where`, ''), ' ORDER BY N.FItemID, N.FColorID, N.FSizeID, N.VerDate1');
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt;
    DEALLOCATE PREPARE MM_stmt;
END //

-- The versions of product ItemID (every colour and size); IsRoot marks the list's own norm MRowID. A product with no norm yet
-- gives one row with its item's data and no version, the row that Add fills.
CREATE PROCEDURE MM_spNorm_Tree(IN MRowID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50),
    IN VerID VARCHAR(50))
BEGIN
    SELECT v.*, v.MRowID = IFNULL(MRowID, '') AS IsRoot, '' AS ParentID
      FROM MM_vwNorm v WHERE v.FItemID = IFNULL(ItemID, '') AND (IFNULL(VerID, '') = '' OR v.VerID = VerID)
    UNION ALL
    SELECT '', c.ItemName1, c.ItemGrpID, c.UMID1, c.UMID2, c.UMID3, c.iItem, c.iDecUM1, c.iDecUM2, c.StageID, c.JobID, c.IsColor, c.IsSize,
           c.Factor1, c.Factor3, c.Factor1, c.ItemID, IFNULL(ColorID, ''), IFNULL(SizeID, ''), '', NULL, NULL, 0, '', '', '', 0, '', NULL, 1, ''
      FROM CL_tblItemList c
     WHERE c.ItemID = IFNULL(ItemID, '') AND NOT EXISTS (SELECT 1 FROM MM_tblNorm n WHERE n.FItemID = c.ItemID)
     ORDER BY FColorID, FSizeID, VerDate1;
END //

-- A norm of the same product, colour, size and version other than MRowID.
CREATE PROCEDURE MM_spNorm_Chk(IN MRowID VARCHAR(20), IN FItemID VARCHAR(50), IN FColorID VARCHAR(50), IN FSizeID VARCHAR(50),
    IN VerID VARCHAR(50))
BEGIN
    SELECT n.MRowID FROM MM_tblNorm n
     WHERE n.FItemID = FItemID AND n.FColorID = IFNULL(FColorID, '') AND n.FSizeID = IFNULL(FSizeID, '') AND n.VerID = IFNULL(VerID, '')
       AND n.MRowID <> IFNULL(MRowID, '');
END //

-- Adds (a new key when MRowID is empty) or changes a version and puts the lines staged under SessionID in place of its old ones.
CREATE PROCEDURE MM_spNorm_Save(IN MRowID VARCHAR(20), IN FItemID VARCHAR(50), IN FColorID VARCHAR(50), IN FSizeID VARCHAR(50),
    IN VerID VARCHAR(50), IN VerDate1 DATE, IN ScrapPer1 DECIMAL(18,4), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN Remark VARCHAR(500),
    IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM MM_tblNorm n WHERE n.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO MM_tblNorm (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE MM_tblNorm n
       SET n.FItemID = IFNULL(FItemID, ''), n.FColorID = IFNULL(FColorID, ''), n.FSizeID = IFNULL(FSizeID, ''), n.VerID = IFNULL(VerID, ''),
           n.VerDate1 = VerDate1, n.ScrapPer1 = IFNULL(ScrapPer1, 0), n.Memo1 = IFNULL(Memo1, ''), n.Memo2 = IFNULL(Memo2, ''),
           n.Remark = IFNULL(Remark, ''), n.iApp = IFNULL(iApp, 3)
     WHERE n.MRowID = vID;
    DELETE m FROM MM_tblNormM m WHERE m.MRowID = vID;
    INSERT INTO MM_tblNormM (RowID, MRowID, MItemID, MColorID, MSizeID, MVerID, LossPer, QtyUM1, QtyUM2, QtyUM3, CostUM1, CostUM2, CostUM3,
           CostAmt, IsWrap, IsFixCost, Remark1, Remark2, iRow)
    SELECT t.RowID, vID, t.MItemID, t.MColorID, t.MSizeID, t.MVerID, t.LossPer, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.CostUM1, t.CostUM2, t.CostUM3,
           t.CostAmt, t.IsWrap, t.IsFixCost, t.Remark1, t.Remark2, t.iRow
      FROM MM_tmpNormM t WHERE t.SessionID = SessionID;
    DELETE s FROM MM_tblNormS s WHERE s.MRowID = vID;
    INSERT INTO MM_tblNormS (RowID, MRowID, SItemID, SColorID, SSizeID, ScrapPer, ScrapID, Remark1, Remark2, iRow)
    SELECT t.RowID, vID, t.SItemID, t.SColorID, t.SSizeID, t.ScrapPer, t.ScrapID, t.Remark1, t.Remark2, t.iRow
      FROM MM_tmpNormS t WHERE t.SessionID = SessionID;
    DELETE j FROM MM_tblNormJ j WHERE j.MRowID = vID;
    INSERT INTO MM_tblNormJ (RowID, MRowID, StepID, AcctID, CostID, StepAmt, Remark1, Remark2, IsHRM, iRow)
    SELECT t.RowID, vID, t.StepID, t.AcctID, t.CostID, t.StepAmt, t.Remark1, t.Remark2, t.IsHRM, t.iRow
      FROM MM_tmpNormJ t WHERE t.SessionID = SessionID;
    DELETE t FROM MM_tmpNormM t WHERE t.SessionID = SessionID;
    DELETE t FROM MM_tmpNormS t WHERE t.SessionID = SessionID;
    DELETE t FROM MM_tmpNormJ t WHERE t.SessionID = SessionID;
    SELECT vID AS MRowID, 1 AS IsReturn;
END //

CREATE PROCEDURE MM_spNorm_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE m FROM MM_tblNormM m WHERE m.MRowID = MRowID;
    DELETE s FROM MM_tblNormS s WHERE s.MRowID = MRowID;
    DELETE j FROM MM_tblNormJ j WHERE j.MRowID = MRowID;
    DELETE n FROM MM_tblNorm n WHERE n.MRowID = MRowID;
END //

-- Approves norm MRowID (iApp 3).
CREATE PROCEDURE MM_spNorm_App(IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    UPDATE MM_tblNorm n SET n.iApp = 3 WHERE n.MRowID = MRowID;
END //

-- The materials of version MRowID (IsTemp: those staged under the session given as MRowID), with the item's units.
CREATE PROCEDURE MM_spNormM_Get(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT q.RowID, IFNULL((SELECT n.FItemID FROM MM_tblNorm n WHERE n.MRowID = q.MRowID), '') AS ItemID, q.MItemID,
           IFNULL(c.ItemName1, '') AS ItemName1, q.MColorID, q.MSizeID, q.MVerID, IFNULL(c.UMID1, '') AS UMID1,
           IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3, q.LossPer, q.QtyUM1, q.QtyUM2, q.QtyUM3,
           CASE 'KG' WHEN c.UMID1 THEN q.QtyUM1 WHEN c.UMID2 THEN q.QtyUM2 WHEN c.UMID3 THEN q.QtyUM3 ELSE 0 END AS QtyUM,
           q.CostUM1, q.CostUM2, q.CostUM3, q.CostAmt, q.IsWrap, q.IsFixCost, q.Remark1, q.Remark2, q.iRow, IFNULL(c.iDecUM1, 0) AS iDecUM1,
           IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.iDecUM3, 0) AS iDecUM3, IFNULL(c.IsColor, 0) AS IsColor, IFNULL(c.IsSize, 0) AS IsSize,
           IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 0) AS Factor3
      FROM (SELECT m.* FROM MM_tblNormM m WHERE NOT IFNULL(IsTemp, 0) AND m.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.MRowID, t.MItemID, t.MColorID, t.MSizeID, t.MVerID, t.LossPer, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.IsWrap, t.iRow,
                   t.CostUM1, t.CostUM2, t.CostUM3, t.CostAmt, t.IsFixCost, t.Remark1, t.Remark2
              FROM MM_tmpNormM t WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.MItemID
     ORDER BY q.iRow;
END //

CREATE PROCEDURE MM_spNormM_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MItemID VARCHAR(50), IN MColorID VARCHAR(50),
    IN MSizeID VARCHAR(50), IN MVerID VARCHAR(50), IN LossPer DECIMAL(18,4), IN QtyUM1 DECIMAL(18,6), IN QtyUM2 DECIMAL(18,6),
    IN QtyUM3 DECIMAL(18,6), IN CostUM1 DECIMAL(18,4), IN CostUM2 DECIMAL(18,4), IN CostUM3 DECIMAL(18,4), IN CostAmt DECIMAL(18,4),
    IN IsWrap BOOLEAN, IN IsFixCost BOOLEAN, IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    IF IFNULL(MItemID, '') <> '' THEN
        INSERT INTO MM_tmpNormM (SessionID, RowID, MRowID, MItemID, MColorID, MSizeID, MVerID, LossPer, QtyUM1, QtyUM2, QtyUM3, IsWrap, iRow,
               CostUM1, CostUM2, CostUM3, CostAmt, IsFixCost, Remark1, Remark2)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), '', MItemID, IFNULL(MColorID, ''),
               IFNULL(MSizeID, ''), IFNULL(MVerID, ''), IFNULL(LossPer, 0), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(QtyUM3, 0),
               IFNULL(IsWrap, 0), IFNULL(iRow, 0), IFNULL(CostUM1, 0), IFNULL(CostUM2, 0), IFNULL(CostUM3, 0), IFNULL(CostAmt, 0),
               IFNULL(IsFixCost, 0), IFNULL(Remark1, ''), IFNULL(Remark2, ''));
    END IF;
END //

CREATE PROCEDURE MM_spNormS_Get(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT q.RowID, q.SItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.SColorID, q.SSizeID, q.ScrapPer, q.ScrapID, q.Remark1, q.Remark2,
           q.iRow, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2,
           IFNULL(c.IsColor, 0) AS IsColor, IFNULL(c.IsSize, 0) AS IsSize
      FROM (SELECT s.RowID, s.SItemID, s.SColorID, s.SSizeID, s.ScrapPer, s.ScrapID, s.Remark1, s.Remark2, s.iRow
              FROM MM_tblNormS s WHERE NOT IFNULL(IsTemp, 0) AND s.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.SItemID, t.SColorID, t.SSizeID, t.ScrapPer, t.ScrapID, t.Remark1, t.Remark2, t.iRow
              FROM MM_tmpNormS t WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.SItemID
     ORDER BY q.iRow;
END //

CREATE PROCEDURE MM_spNormS_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN SItemID VARCHAR(50), IN SColorID VARCHAR(50),
    IN SSizeID VARCHAR(50), IN ScrapPer DECIMAL(18,4), IN ScrapID VARCHAR(20), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    IF IFNULL(SItemID, '') <> '' THEN
        INSERT INTO MM_tmpNormS (SessionID, RowID, MRowID, SItemID, SColorID, SSizeID, ScrapPer, ScrapID, Remark1, Remark2, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), '', SItemID, IFNULL(SColorID, ''),
               IFNULL(SSizeID, ''), IFNULL(ScrapPer, 0), IFNULL(ScrapID, ''), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(iRow, 0));
    END IF;
END //

CREATE PROCEDURE MM_spNormJ_Get(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT q.RowID, q.StepID, IFNULL(p.StepName1, '') AS StepName1, q.AcctID, q.CostID, q.StepAmt, q.Remark1, q.Remark2, q.IsHRM, q.iRow
      FROM (SELECT j.RowID, j.StepID, j.AcctID, j.CostID, j.StepAmt, j.Remark1, j.Remark2, j.IsHRM, j.iRow
              FROM MM_tblNormJ j WHERE NOT IFNULL(IsTemp, 0) AND j.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.StepID, t.AcctID, t.CostID, t.StepAmt, t.Remark1, t.Remark2, t.IsHRM, t.iRow
              FROM MM_tmpNormJ t WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID) q
      LEFT JOIN CL_tblPMStep p ON p.StepID = q.StepID
     ORDER BY q.iRow;
END //

CREATE PROCEDURE MM_spNormJ_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN StepID VARCHAR(50), IN AcctID VARCHAR(50),
    IN CostID VARCHAR(50), IN StepAmt DECIMAL(18,4), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN IsHRM BOOLEAN, IN iRow INT)
BEGIN
    IF IFNULL(StepID, '') <> '' THEN
        INSERT INTO MM_tmpNormJ (SessionID, RowID, MRowID, StepID, AcctID, CostID, StepAmt, Remark1, Remark2, IsHRM, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), '', StepID, IFNULL(AcctID, ''),
               IFNULL(CostID, ''), IFNULL(StepAmt, 0), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(IsHRM, 0), IFNULL(iRow, 0));
    END IF;
END //

DELIMITER ;

-- The norm screen's tools (MN, MM_frmNorm): copying a version to other products (Copy22), to other colours or sizes of its product
-- (Color2/3, Size2/3: 3 the version alone, 2 every version of its colour or size), a material line to other versions (NormM_Add2);
-- the items' levels in the norms (Level2); the material lines of an Excel sheet (NormM_Imp). A copy takes the source's header and
-- lines under a new key, in place of the target's own version of the same number; a material of the source's colour or size takes
-- the target's.

DELIMITER //

-- Copies version MRowID to each target of MM_tmpNormCopy (FItemID, FColorID, FSizeID) with approval iApp.
CREATE PROCEDURE MM_spNorm_CopyTo(IN MRowID VARCHAR(20), IN iApp TINYINT, IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vDone BOOLEAN DEFAULT FALSE;
    DECLARE vItem, vColor, vSize VARCHAR(50);
    DECLARE vID VARCHAR(20);
    DECLARE cur CURSOR FOR SELECT t.FItemID, t.FColorID, t.FSizeID FROM MM_tmpNormCopy t;
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET vDone = TRUE;
    OPEN cur;
    copying: LOOP
        FETCH cur INTO vItem, vColor, vSize;
        IF vDone THEN LEAVE copying; END IF;
        SET vID = LEFT(REPLACE(UUID(), '-', ''), 20);
        DELETE m FROM MM_tblNormM m JOIN MM_tblNorm n ON n.MRowID = m.MRowID JOIN MM_tblNorm s ON s.MRowID = MRowID
         WHERE n.FItemID = vItem AND n.FColorID = vColor AND n.FSizeID = vSize AND n.VerID = s.VerID AND n.MRowID <> MRowID;
        DELETE x FROM MM_tblNormS x JOIN MM_tblNorm n ON n.MRowID = x.MRowID JOIN MM_tblNorm s ON s.MRowID = MRowID
         WHERE n.FItemID = vItem AND n.FColorID = vColor AND n.FSizeID = vSize AND n.VerID = s.VerID AND n.MRowID <> MRowID;
        DELETE j FROM MM_tblNormJ j JOIN MM_tblNorm n ON n.MRowID = j.MRowID JOIN MM_tblNorm s ON s.MRowID = MRowID
         WHERE n.FItemID = vItem AND n.FColorID = vColor AND n.FSizeID = vSize AND n.VerID = s.VerID AND n.MRowID <> MRowID;
        DELETE n FROM MM_tblNorm n JOIN MM_tblNorm s ON s.MRowID = MRowID
         WHERE n.FItemID = vItem AND n.FColorID = vColor AND n.FSizeID = vSize AND n.VerID = s.VerID AND n.MRowID <> MRowID;
        INSERT INTO MM_tblNorm (MRowID, FItemID, FColorID, FSizeID, VerID, VerDate1, VerDate2, ScrapPer1, Memo1, Memo2, Remark, iApp, CreatorID)
        SELECT vID, vItem, vColor, vSize, s.VerID, s.VerDate1, s.VerDate2, s.ScrapPer1, s.Memo1, s.Memo2, s.Remark, IFNULL(iApp, 1),
               IFNULL(CreatorID, '')
          FROM MM_tblNorm s WHERE s.MRowID = MRowID;
        INSERT INTO MM_tblNormM (RowID, MRowID, MItemID, MColorID, MSizeID, MVerID, LossPer, QtyUM1, QtyUM2, QtyUM3, CostUM1, CostUM2, CostUM3,
               CostAmt, IsWrap, IsFixCost, Remark1, Remark2, iRow)
        SELECT LEFT(REPLACE(UUID(), '-', ''), 20), vID, m.MItemID, IF(m.MColorID <> '' AND m.MColorID = s.FColorID, vColor, m.MColorID),
               IF(m.MSizeID <> '' AND m.MSizeID = s.FSizeID, vSize, m.MSizeID), m.MVerID, m.LossPer, m.QtyUM1, m.QtyUM2, m.QtyUM3, m.CostUM1,
               m.CostUM2, m.CostUM3, m.CostAmt, m.IsWrap, m.IsFixCost, m.Remark1, m.Remark2, m.iRow
          FROM MM_tblNormM m JOIN MM_tblNorm s ON s.MRowID = m.MRowID WHERE m.MRowID = MRowID;
        INSERT INTO MM_tblNormS (RowID, MRowID, SItemID, SColorID, SSizeID, ScrapPer, ScrapID, Remark1, Remark2, iRow)
        SELECT LEFT(REPLACE(UUID(), '-', ''), 20), vID, x.SItemID, x.SColorID, x.SSizeID, x.ScrapPer, x.ScrapID, x.Remark1, x.Remark2, x.iRow
          FROM MM_tblNormS x WHERE x.MRowID = MRowID;
        INSERT INTO MM_tblNormJ (RowID, MRowID, StepID, AcctID, CostID, StepAmt, Remark1, Remark2, IsHRM, iRow)
        SELECT LEFT(REPLACE(UUID(), '-', ''), 20), vID, j.StepID, j.AcctID, j.CostID, j.StepAmt, j.Remark1, j.Remark2, j.IsHRM, j.iRow
          FROM MM_tblNormJ j WHERE j.MRowID = MRowID;
    END LOOP;
    CLOSE cur;
END //

-- The codes a picker (ListID) gave: '<Listed>' those picked under SessionID, else the one code.
CREATE PROCEDURE MM_spNorm_Targets(IN SessionID VARCHAR(50), IN ListID VARCHAR(20), IN Code VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpNormCode;
    CREATE TEMPORARY TABLE MM_tmpNormCode (Code VARCHAR(50) NOT NULL PRIMARY KEY);
    IF IFNULL(Code, '') = '<Listed>' THEN
        INSERT IGNORE INTO MM_tmpNormCode SELECT p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = SessionID AND p.ListID = ListID;
    ELSEIF IFNULL(Code, '') NOT IN ('', '%') THEN
        INSERT INTO MM_tmpNormCode VALUES (Code);
    END IF;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpNormCopy;
    CREATE TEMPORARY TABLE MM_tmpNormCopy (FItemID VARCHAR(50) NOT NULL, FColorID VARCHAR(50) NOT NULL, FSizeID VARCHAR(50) NOT NULL);
END //

-- Version MRowID1 to each product picked under SessionID (CZ_tblSelectedList.EntryID), same colour and size, waiting approval.
CREATE PROCEDURE MM_spNorm_Copy22(IN SessionID VARCHAR(20), IN MRowID1 VARCHAR(20), IN CreatorID VARCHAR(20))
BEGIN
    CALL MM_spNorm_Targets('', '', '');
    INSERT INTO MM_tmpNormCopy SELECT DISTINCT l.EntryID, n.FColorID, n.FSizeID
      FROM CZ_tblSelectedList l JOIN MM_tblNorm n ON n.MRowID = MRowID1
     WHERE l.SessionID = SessionID AND l.EntryID NOT IN ('', n.FItemID);
    CALL MM_spNorm_CopyTo(MRowID1, 1, CreatorID);
END //

-- Version MRowID alone to the colours ColorID2 (CLIC), its size kept.
CREATE PROCEDURE MM_spNorm_Color3(IN SessionID VARCHAR(50), IN MRowID VARCHAR(20), IN ColorID2 VARCHAR(50), IN iApp TINYINT,
    IN CreatorID VARCHAR(20))
BEGIN
    CALL MM_spNorm_Targets(SessionID, 'CLIC', ColorID2);
    INSERT INTO MM_tmpNormCopy SELECT n.FItemID, c.Code, n.FSizeID FROM MM_tblNorm n JOIN MM_tmpNormCode c ON c.Code <> n.FColorID
     WHERE n.MRowID = MRowID;
    CALL MM_spNorm_CopyTo(MRowID, iApp, CreatorID);
END //

-- Every version of MRowID's product and colour (each size) to the colours ColorID2.
CREATE PROCEDURE MM_spNorm_Color2(IN SessionID VARCHAR(50), IN MRowID VARCHAR(20), IN ColorID2 VARCHAR(50), IN iApp TINYINT,
    IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vDone BOOLEAN DEFAULT FALSE;
    DECLARE vRow VARCHAR(20);
    DECLARE cur CURSOR FOR SELECT b.MRowID FROM MM_tblNorm b JOIN MM_tblNorm n ON n.FItemID = b.FItemID AND n.FColorID = b.FColorID
                            WHERE n.MRowID = MRowID;
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET vDone = TRUE;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpNormBranch;
    CREATE TEMPORARY TABLE MM_tmpNormBranch (MRowID VARCHAR(20) NOT NULL);
    OPEN cur;
    listing: LOOP
        FETCH cur INTO vRow;
        IF vDone THEN LEAVE listing; END IF;
        INSERT INTO MM_tmpNormBranch VALUES (vRow);
    END LOOP;
    CLOSE cur;
    SET vDone = FALSE;
    BEGIN
        DECLARE cur2 CURSOR FOR SELECT b.MRowID FROM MM_tmpNormBranch b;
        DECLARE CONTINUE HANDLER FOR NOT FOUND SET vDone = TRUE;
        OPEN cur2;
        copying: LOOP
            FETCH cur2 INTO vRow;
            IF vDone THEN LEAVE copying; END IF;
            CALL MM_spNorm_Color3(SessionID, vRow, ColorID2, iApp, CreatorID);
        END LOOP;
        CLOSE cur2;
    END;
END //

-- Version MRowID alone to the sizes SizeID2 (CLIZ), its colour kept.
CREATE PROCEDURE MM_spNorm_Size3(IN SessionID VARCHAR(50), IN MRowID VARCHAR(20), IN SizeID2 VARCHAR(50), IN iApp TINYINT,
    IN CreatorID VARCHAR(20))
BEGIN
    CALL MM_spNorm_Targets(SessionID, 'CLIZ', SizeID2);
    INSERT INTO MM_tmpNormCopy SELECT n.FItemID, n.FColorID, c.Code FROM MM_tblNorm n JOIN MM_tmpNormCode c ON c.Code <> n.FSizeID
     WHERE n.MRowID = MRowID;
    CALL MM_spNorm_CopyTo(MRowID, iApp, CreatorID);
END //

-- Every version of MRowID's product and size (each colour) to the sizes SizeID2.
CREATE PROCEDURE MM_spNorm_Size2(IN SessionID VARCHAR(50), IN MRowID VARCHAR(20), IN SizeID2 VARCHAR(50), IN iApp TINYINT,
    IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vDone BOOLEAN DEFAULT FALSE;
    DECLARE vRow VARCHAR(20);
    DECLARE cur CURSOR FOR SELECT b.MRowID FROM MM_tblNorm b JOIN MM_tblNorm n ON n.FItemID = b.FItemID AND n.FSizeID = b.FSizeID
                            WHERE n.MRowID = MRowID;
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET vDone = TRUE;
    DROP TEMPORARY TABLE IF EXISTS MM_tmpNormBranch;
    CREATE TEMPORARY TABLE MM_tmpNormBranch (MRowID VARCHAR(20) NOT NULL);
    OPEN cur;
    listing: LOOP
        FETCH cur INTO vRow;
        IF vDone THEN LEAVE listing; END IF;
        INSERT INTO MM_tmpNormBranch VALUES (vRow);
    END LOOP;
    CLOSE cur;
    SET vDone = FALSE;
    BEGIN
        DECLARE cur2 CURSOR FOR SELECT b.MRowID FROM MM_tmpNormBranch b;
        DECLARE CONTINUE HANDLER FOR NOT FOUND SET vDone = TRUE;
        OPEN cur2;
        copying: LOOP
            FETCH cur2 INTO vRow;
            IF vDone THEN LEAVE copying; END IF;
            CALL MM_spNorm_Size3(SessionID, vRow, SizeID2, iApp, CreatorID);
        END LOOP;
        CLOSE cur2;
    END;
END //

-- Material line NormRowM into each version picked under SessionID (CZ_tblSelectedList.MRowID): in place of that version's line of
-- the same material, else added last.
CREATE PROCEDURE MM_spNormM_Add2(IN SessionID VARCHAR(20), IN NormRowM VARCHAR(20), IN CreatorID VARCHAR(20))
BEGIN
    DELETE m FROM MM_tblNormM m JOIN MM_tblNormM r ON r.RowID = NormRowM
     WHERE m.MRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID) AND m.MRowID <> r.MRowID
       AND m.MItemID = r.MItemID AND m.MColorID = r.MColorID AND m.MSizeID = r.MSizeID;
    INSERT INTO MM_tblNormM (RowID, MRowID, MItemID, MColorID, MSizeID, MVerID, LossPer, QtyUM1, QtyUM2, QtyUM3, CostUM1, CostUM2, CostUM3,
           CostAmt, IsWrap, IsFixCost, Remark1, Remark2, iRow)
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20), n.MRowID, r.MItemID, r.MColorID, r.MSizeID, r.MVerID, r.LossPer, r.QtyUM1, r.QtyUM2, r.QtyUM3,
           r.CostUM1, r.CostUM2, r.CostUM3, r.CostAmt, r.IsWrap, r.IsFixCost, r.Remark1, r.Remark2,
           (SELECT IFNULL(MAX(x.iRow), 0) + 1 FROM MM_tblNormM x WHERE x.MRowID = n.MRowID)
      FROM MM_tblNorm n JOIN MM_tblNormM r ON r.RowID = NormRowM
     WHERE n.MRowID IN (SELECT l.MRowID FROM CZ_tblSelectedList l WHERE l.SessionID = SessionID) AND n.MRowID <> r.MRowID;
END //

-- The items' levels in the norms (CL_tblItemList.iLevel): 0 for an item that no norm takes, else one more than the deepest product
-- whose norm takes it. FItemID names the product whose tree was changed; all levels are worked out again, as a change moves others.
CREATE PROCEDURE MM_spNorm_Level2(IN FItemID VARCHAR(50))
BEGIN
    DECLARE vRound, vChanged INT DEFAULT 0;
    UPDATE CL_tblItemList c SET c.iLevel = 0 WHERE c.iLevel <> 0;
    leveling: REPEAT
        UPDATE CL_tblItemList c
          JOIN (SELECT m.MItemID, MAX(p.iLevel) + 1 AS iLevel FROM MM_tblNormM m JOIN MM_tblNorm n ON n.MRowID = m.MRowID
                  JOIN CL_tblItemList p ON p.ItemID = n.FItemID WHERE m.MItemID <> n.FItemID GROUP BY m.MItemID) q ON q.MItemID = c.ItemID
           SET c.iLevel = q.iLevel
         WHERE c.iLevel < q.iLevel;
        SET vChanged = ROW_COUNT(), vRound = vRound + 1;
    UNTIL vChanged = 0 OR vRound >= 20 END REPEAT leveling;
END //

-- The material lines of the Excel sheet MM_tmpNormM that AP_ImportExcel saved as z<OutputName>_MM_tmpNormM (MItemID, MColorID,
-- MSizeID, LossPer, QtyUM1..3, Remark1), with the items' units, as new lines of the version on screen (the columns of MM_spNormM_Get;
-- ItemID empty, as on a line typed in).
CREATE PROCEDURE MM_spNormM_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @MM_sql = CONCAT('SELECT '''' AS RowID, '''' AS MRowID, '''' AS ItemID, s.MItemID, IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(s.MColorID, '''') AS MColorID, ',
        'IFNULL(s.MSizeID, '''') AS MSizeID, '''' AS MVerID, IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2, IFNULL(c.UMID3, '''') AS UMID3, ',
        'IFNULL(s.LossPer, 0) AS LossPer, IFNULL(s.QtyUM1, 0) AS QtyUM1, IFNULL(s.QtyUM2, 0) AS QtyUM2, IFNULL(s.QtyUM3, 0) AS QtyUM3, 0 AS QtyUM, ',
        '0 AS CostUM1, 0 AS CostUM2, 0 AS CostUM3, 0 AS CostAmt, FALSE AS IsWrap, FALSE AS IsFixCost, IFNULL(s.Remark1, '''') AS Remark1, ',
        ''''' AS Remark2, ROW_NUMBER() OVER () AS iRow, IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2, ',
        'IFNULL(c.IsColor, 0) AS IsColor, IFNULL(c.IsSize, 0) AS IsSize, IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 0) AS Factor3 FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_MM_tmpNormM'), '`', '``'), '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.MItemID');
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt;
    DEALLOCATE PREPARE MM_stmt;
END //

DELIMITER ;

-- Excel imports (AP_ImportExcel saves each sheet picked as table z<OutputName>_<sheet>): a screen's lines come from the sheet named
-- after the lines' staging table, on that table's columns (the plan's MM_tmpMasterR, the order's products MM_tmpOrderF, the request's
-- MM_tmpRequireItem, the norm's scrap MM_tmpNormS and process MM_tmpNormJ lines, the statistics' MM_tmpStatisticItem and
-- MM_tmpStatisticEmp): they are staged as new lines and answered by the screen's own load. MN's list imports whole norms from sheet
-- MM_tmpNorm (a product, colour, size and version with each material line) and lists them (z<OutputName>_MM_tmpNormJ: their MRowID).

DELIMITER //

-- Stages the sheet z<OutputName>_<Sheet> in TmpTable (the columns both have; a new RowID, no MRowID, iRow in the sheet's order) under
-- a new session, answers it through LoadProc(session, TRUE) and drops the staging.
CREATE PROCEDURE MM_spImp_Sheet(IN OutputName VARCHAR(100), IN Sheet VARCHAR(64), IN TmpTable VARCHAR(64), IN LoadProc VARCHAR(64))
BEGIN
    DECLARE vSrc VARCHAR(200) DEFAULT CONCAT('z', IFNULL(OutputName, ''), '_', Sheet);
    DECLARE vCols TEXT;
    DECLARE vRow, vM, vI BOOLEAN;
    SELECT GROUP_CONCAT(CONCAT('`', c.COLUMN_NAME, '`') ORDER BY c.ORDINAL_POSITION) INTO vCols FROM information_schema.COLUMNS c
     WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = TmpTable AND c.COLUMN_NAME NOT IN ('SessionID', 'RowID', 'MRowID', 'iRow')
       AND EXISTS (SELECT 1 FROM information_schema.COLUMNS s WHERE s.TABLE_SCHEMA = DATABASE() AND s.TABLE_NAME = vSrc AND s.COLUMN_NAME = c.COLUMN_NAME);
    SELECT MAX(c.COLUMN_NAME = 'RowID'), MAX(c.COLUMN_NAME = 'MRowID'), MAX(c.COLUMN_NAME = 'iRow') INTO vRow, vM, vI
      FROM information_schema.COLUMNS c WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = TmpTable;
    SET @MM_key = LEFT(REPLACE(UUID(), '-', ''), 20);
    SET @MM_sql = CONCAT('INSERT INTO ', TmpTable, ' (SessionID', IF(vRow, ', RowID', ''), IF(vM, ', MRowID', ''), IF(vI, ', iRow', ''),
        IFNULL(CONCAT(', ', vCols), ''), ') SELECT ?', IF(vRow, ', LEFT(REPLACE(UUID(), ''-'', ''''), 20)', ''), IF(vM, ', ''''', ''),
        IF(vI, ', ROW_NUMBER() OVER ()', ''), IFNULL(CONCAT(', s.', REPLACE(vCols, ',`', ', s.`')), ''), ' FROM `', REPLACE(vSrc, '`', '``'), '` s');
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt USING @MM_key;
    DEALLOCATE PREPARE MM_stmt;
    SET @MM_sql = CONCAT('CALL ', LoadProc, '(?, TRUE)');
    PREPARE MM_impcall FROM @MM_sql;
    EXECUTE MM_impcall USING @MM_key;
    DEALLOCATE PREPARE MM_impcall;
    SET @MM_sql = CONCAT('DELETE FROM ', TmpTable, ' WHERE SessionID = ?');
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt USING @MM_key;
    DEALLOCATE PREPARE MM_stmt;
END //

CREATE PROCEDURE MM_spMasterR_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spImp_Sheet(OutputName, 'MM_tmpMasterR', 'MM_tmpMasterR', 'MM_spMasterR_Load');
END //

CREATE PROCEDURE MM_spOrderF_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spImp_Sheet(OutputName, 'MM_tmpOrderF', 'MM_tmpOrderF', 'MM_spOrderF_Load');
END //

CREATE PROCEDURE MM_spRequireItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spImp_Sheet(OutputName, 'MM_tmpRequireItem', 'MM_tmpRequireItem', 'MM_spRequireItem_Load');
END //

CREATE PROCEDURE MM_spNormS_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spImp_Sheet(OutputName, 'MM_tmpNormS', 'MM_tmpNormS', 'MM_spNormS_Get');
END //

CREATE PROCEDURE MM_spNormJ_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spImp_Sheet(OutputName, 'MM_tmpNormJ', 'MM_tmpNormJ', 'MM_spNormJ_Get');
END //

CREATE PROCEDURE MM_spStatisticItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spImp_Sheet(OutputName, 'MM_tmpStatisticItem', 'MM_tmpStatisticItem', 'MM_spStatisticItem_Load');
END //

CREATE PROCEDURE MM_spStatisticEmp_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL MM_spImp_Sheet(OutputName, 'MM_tmpStatisticEmp', 'MM_tmpStatisticEmp', 'MM_spStatisticEmp_Load');
END //

-- MN's norms from sheet z<OutputName>_MM_tmpNorm (FItemID, FColorID, FSizeID, VerID, MItemID, MColorID, MSizeID, QtyUM1, LossPer,
-- Remark1): lines whose product or material is unknown come back as errors (ItemID, Error) and nothing is made; else each product,
-- colour, size and version becomes a new norm (waiting for approval, from today) with its material lines, and their MRowIDs are
-- listed in z<OutputName>_MM_tmpNormJ.
CREATE PROCEDURE MM_spNorm_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vSrc VARCHAR(200) DEFAULT CONCAT('z', IFNULL(OutputName, ''), '_MM_tmpNorm');
    DECLARE vCols TEXT;
    SELECT GROUP_CONCAT(CONCAT('`', c.COLUMN_NAME, '`')) INTO vCols FROM information_schema.COLUMNS c
     WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = vSrc
       AND FIND_IN_SET(c.COLUMN_NAME, 'FItemID,FColorID,FSizeID,VerID,MItemID,MColorID,MSizeID,QtyUM1,LossPer,Remark1');
    DROP TEMPORARY TABLE IF EXISTS MM_ttNormImp;
    CREATE TEMPORARY TABLE MM_ttNormImp (FItemID VARCHAR(50), FColorID VARCHAR(50), FSizeID VARCHAR(50), VerID VARCHAR(50), MItemID VARCHAR(50),
        MColorID VARCHAR(50), MSizeID VARCHAR(50), QtyUM1 DECIMAL(18,4), LossPer DECIMAL(18,4), Remark1 VARCHAR(250), iRow INT AUTO_INCREMENT PRIMARY KEY);
    SET @MM_sql = CONCAT('INSERT INTO MM_ttNormImp (', vCols, ') SELECT ', vCols, ' FROM `', REPLACE(vSrc, '`', '``'), '` s');
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt;
    DEALLOCATE PREPARE MM_stmt;
    UPDATE MM_ttNormImp t SET t.FItemID = IFNULL(t.FItemID, ''), t.FColorID = IFNULL(t.FColorID, ''), t.FSizeID = IFNULL(t.FSizeID, ''),
           t.VerID = IFNULL(t.VerID, ''), t.MItemID = IFNULL(t.MItemID, ''), t.MColorID = IFNULL(t.MColorID, ''), t.MSizeID = IFNULL(t.MSizeID, ''),
           t.QtyUM1 = IFNULL(t.QtyUM1, 0), t.LossPer = IFNULL(t.LossPer, 0), t.Remark1 = IFNULL(t.Remark1, '');
    DROP TEMPORARY TABLE IF EXISTS MM_ttNormErr;
    CREATE TEMPORARY TABLE MM_ttNormErr AS
    SELECT t.FItemID AS ItemID, CAST(N'Sản phẩm chưa có trong danh mục hàng.' AS CHAR(250)) AS Error FROM MM_ttNormImp t
     WHERE NOT EXISTS (SELECT 1 FROM CL_tblItemList c WHERE c.ItemID = t.FItemID)
    UNION SELECT t.MItemID, N'Nguyên liệu chưa có trong danh mục hàng.' FROM MM_ttNormImp t
     WHERE NOT EXISTS (SELECT 1 FROM CL_tblItemList c WHERE c.ItemID = t.MItemID);
    IF NOT EXISTS (SELECT 1 FROM MM_ttNormErr) THEN
        DROP TEMPORARY TABLE IF EXISTS MM_ttNormKey;
        CREATE TEMPORARY TABLE MM_ttNormKey AS
        SELECT DISTINCT t.FItemID, t.FColorID, t.FSizeID, t.VerID, CAST('' AS CHAR(20)) AS NormID FROM MM_ttNormImp t;
        UPDATE MM_ttNormKey k SET k.NormID = LEFT(REPLACE(UUID(), '-', ''), 20);
        INSERT INTO MM_tblNorm (MRowID, FItemID, FColorID, FSizeID, VerID, VerDate1, iApp, CreatorID)
        SELECT k.NormID, k.FItemID, k.FColorID, k.FSizeID, IF(k.VerID = '', 'SX', k.VerID), CURDATE(), 1, IFNULL(CreatorID, '') FROM MM_ttNormKey k;
        INSERT INTO MM_tblNormM (RowID, MRowID, MItemID, MColorID, MSizeID, QtyUM1, LossPer, Remark1, iRow)
        SELECT LEFT(REPLACE(UUID(), '-', ''), 20), k.NormID, t.MItemID, t.MColorID, t.MSizeID, t.QtyUM1, t.LossPer, t.Remark1, t.iRow
          FROM MM_ttNormImp t JOIN MM_ttNormKey k ON k.FItemID = t.FItemID AND k.FColorID = t.FColorID AND k.FSizeID = t.FSizeID AND k.VerID = t.VerID;
        SET @MM_sql = CONCAT('CREATE OR REPLACE TABLE `', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_MM_tmpNormJ'), '`', '``'),
            '` AS SELECT k.NormID AS MRowID FROM MM_ttNormKey k');
        PREPARE MM_stmt FROM @MM_sql;
        EXECUTE MM_stmt;
        DEALLOCATE PREPARE MM_stmt;
        DROP TEMPORARY TABLE IF EXISTS MM_ttNormKey;
    END IF;
    SELECT e.ItemID, e.Error FROM MM_ttNormErr e ORDER BY e.ItemID;
    DROP TEMPORARY TABLE IF EXISTS MM_ttNormErr;
    DROP TEMPORARY TABLE IF EXISTS MM_ttNormImp;
END //

DELIMITER ;

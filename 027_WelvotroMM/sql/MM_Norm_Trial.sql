-- Norm edit and trial (MNE, MNT: MM_clsNormEdit): every material line of the norms with its product, edited in place; the trial
-- gives each line's quantity with its loss (NormQty) and the product's scrap (ScrapPer), and writes the rows as z<OutputName>_MM_NormTrial.

CREATE VIEW MM_vwNormEdit AS
SELECT m.RowID, n.MRowID, n.FItemID, IFNULL(f.ItemName1, '') AS FItemName1, n.FColorID, n.FSizeID, n.VerID AS FVerID, n.VerDate1, n.iApp,
       m.MItemID, IFNULL(c.ItemName1, '') AS MItemName1, m.MColorID, m.MSizeID, m.MVerID, IFNULL(c.UMID1, '') AS UMID1,
       IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.ItemGrpID, '') AS ItemGrpID, m.LossPer, m.QtyUM1, m.QtyUM2, m.CostUM1, m.CostUM2, m.CostAmt,
       m.IsFixCost, m.Remark1, m.Remark2, n.ScrapPer1 AS ScrapPer, m.QtyUM1 * (1 + m.LossPer / 100) AS NormQty, m.iRow
  FROM MM_tblNorm n JOIN MM_tblNormM m ON m.MRowID = n.MRowID
  LEFT JOIN CL_tblItemList f ON f.ItemID = n.FItemID LEFT JOIN CL_tblItemList c ON c.ItemID = m.MItemID;

DELIMITER //

CREATE PROCEDURE MM_spNormEdit_Find(IN `Where` TEXT)
BEGIN
    SET @MM_sql = CONCAT('SELECT M.* FROM MM_vwNormEdit M ', IFNULL(`Where`, ''), ' ORDER BY M.FItemID, M.FColorID, M.FSizeID, M.FVerID, M.iRow');
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt;
    DEALLOCATE PREPARE MM_stmt;
END //

CREATE PROCEDURE MM_spNormEdit_Save(IN RowID VARCHAR(20), IN MItemID VARCHAR(50), IN MColorID VARCHAR(50), IN MSizeID VARCHAR(50),
    IN MVerID VARCHAR(50), IN LossPer DECIMAL(18,4), IN QtyUM1 DECIMAL(18,6), IN QtyUM2 DECIMAL(18,6), IN CostUM1 DECIMAL(18,4),
    IN CostUM2 DECIMAL(18,4), IN CostAmt DECIMAL(18,4), IN IsFixCost BOOLEAN, IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250),
    IN CreatorID VARCHAR(20))
BEGIN
    UPDATE MM_tblNormM m
       SET m.MItemID = IFNULL(MItemID, m.MItemID), m.MColorID = IFNULL(MColorID, ''), m.MSizeID = IFNULL(MSizeID, ''),
           m.MVerID = IFNULL(MVerID, ''), m.LossPer = IFNULL(LossPer, 0), m.QtyUM1 = IFNULL(QtyUM1, 0), m.QtyUM2 = IFNULL(QtyUM2, 0),
           m.CostUM1 = IFNULL(CostUM1, 0), m.CostUM2 = IFNULL(CostUM2, 0), m.CostAmt = IFNULL(CostAmt, 0), m.IsFixCost = IFNULL(IsFixCost, 0),
           m.Remark1 = IFNULL(Remark1, ''), m.Remark2 = IFNULL(Remark2, '')
     WHERE m.RowID = RowID;
END //

CREATE PROCEDURE MM_spNormEdit_Trial(IN `Where` TEXT, IN OutputName VARCHAR(100))
BEGIN
    SET @MM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_MM_NormTrial'), '`', '``'), '`');
    SET @MM_sql = CONCAT('DROP TABLE IF EXISTS ', @MM_tbl);
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    SET @MM_sql = CONCAT('CREATE TABLE ', @MM_tbl, ' AS SELECT M.* FROM MM_vwNormEdit M ', IFNULL(`Where`, ''));
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    SET @MM_sql = CONCAT('SELECT M.* FROM ', @MM_tbl, ' M ORDER BY M.FItemID, M.FColorID, M.FSizeID, M.FVerID, M.iRow');
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
END //

DELIMITER ;

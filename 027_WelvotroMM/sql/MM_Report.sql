-- Bảng kê sản phẩm (OM_rptProduct, OM43): the product lines received, on OM's report lines (OM_spReport_Lines in
-- 004_WelvotroOM/sql/OM_Report.sql); it fills z<OutputName>_MM_tmpProduct, which the screen's pivot reads.

DELIMITER //

-- Bảng kê sản phẩm gia công (iTrans 3): each line received or returned against an outsourcing order, with what it was billed;
-- iTrans 2 (the production receipts MF, not written yet) gives no rows.
CREATE PROCEDURE MM_rptProduct(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN SOID VARCHAR(50), IN MPID VARCHAR(50),
    IN MOID VARCHAR(50), IN ObjectID VARCHAR(50), IN StageID VARCHAR(50), IN RItemID VARCHAR(50), IN FItemID VARCHAR(50), IN iTrans TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL OM_spReport_Lines(SessionID, Date1, Date2, ObjectID, MOID, FItemID, StageID, 1);
    SET @MM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_MM_tmpProduct'), '`', '``'), '`');
    SET @MM_sql = CONCAT('DROP TABLE IF EXISTS ', @MM_tbl);
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    SET @MM_sql = CONCAT('CREATE TABLE ', @MM_tbl, ' AS SELECT l.TransID, l.MRowID, l.DocumentID, l.DocumentDate, ',
        'DATE_FORMAT(l.DocumentDate, ''%Y/%m'') AS PeriodID, l.BranchID, l.ObjectID, l.ObjectName1, l.MOID, l.StageID, l.FItemID, ',
        'l.ItemName1, l.ItemGrpID, l.FColorID, l.FSizeID, l.UMID1, l.Qty AS QtyUM1, l.UMID, l.QtyUM, l.CostOM, l.AmtBefVat, l.AmtOfVat, ',
        'l.AmtBefVat + l.AmtOfVat AS AmtAftVat, l.AmtInv FROM OM_tmpLine l WHERE l.TransID <> ''OO'' AND ? = 3 ',
        'ORDER BY l.DocumentDate, l.DocumentID, l.RowID');
    PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt USING iTrans; DEALLOCATE PREPARE MM_stmt;
    IF IsReturn THEN
        SET @MM_sql = CONCAT('SELECT p.* FROM ', @MM_tbl, ' p');
        PREPARE MM_stmt FROM @MM_sql; EXECUTE MM_stmt; DEALLOCATE PREPARE MM_stmt;
    END IF;
    DROP TEMPORARY TABLE IF EXISTS OM_tmpLine;
END //

DELIMITER ;

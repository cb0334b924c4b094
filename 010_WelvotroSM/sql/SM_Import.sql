-- The lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_<sheet> for a quotation (SM_tmpQuoteItem), an order
-- (SM_tmpOrderItem) or a note (SM_tmpDeliveryItem): item, colour, size, unit, quantity and price, each a new line.

DELIMITER //

CREATE PROCEDURE SM_spItemImp(IN OutputName VARCHAR(100), IN Sheet VARCHAR(50))
BEGIN
    SET @SM_sql = CONCAT('SELECT LEFT(REPLACE(UUID(), ''-'', ''''), 20) AS RowID, s.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, ',
        's.ColorID, s.SizeID, s.UMID, IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2, IFNULL(c.StoreID, '''') AS StoreID, ',
        's.QtyUM, s.QtyUM AS QtyUM1, s.UnitUM, ROUND(s.QtyUM * s.UnitUM, 2) AS OrglAmt, ROUND(s.QtyUM * s.UnitUM, 0) AS BaseAmt, ',
        '0 AS PercentDis, 0 AS OrglAmtDis, 0 AS BaseAmtDis, ROUND(s.QtyUM * s.UnitUM, 2) AS OrglAmtBefVat, ',
        'ROUND(s.QtyUM * s.UnitUM, 0) AS BaseAmtBefVat, 0 AS OrglAmtVat, 0 AS BaseAmtVat FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_', Sheet), '`', '``'), '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE SM_stmt FROM @SM_sql; EXECUTE SM_stmt; DEALLOCATE PREPARE SM_stmt;
END //

CREATE PROCEDURE SM_spQuoteItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spItemImp(OutputName, 'SM_tmpQuoteItem');
END //

CREATE PROCEDURE SM_spOrderItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spItemImp(OutputName, 'SM_tmpOrderItem');
END //

CREATE PROCEDURE SM_spDeliveryItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL SM_spItemImp(OutputName, 'SM_tmpDeliveryItem');
END //

DELIMITER ;

-- The dashboard's production-order (TransID MO, AD_ucOrderMO) and outsourcing-order (OO, AD_ucOrderOO) tiles: the user's
-- orders by iColor. Neither order table exists yet, so the columns come with no rows (the tiles show 0).

DELIMITER //

CREATE PROCEDURE MM_spOrder_DBA(IN UserID VARCHAR(20), IN TransID VARCHAR(10))
BEGIN
    SELECT 0 AS iColor2, 0 AS iColor3, 0 AS iColor4, 0 AS iColor5 FROM DUAL WHERE FALSE;
END //

DELIMITER ;

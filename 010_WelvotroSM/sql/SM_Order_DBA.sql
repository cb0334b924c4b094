-- The dashboard's sales-order tile (AD_ucOrderSO): the user's orders by iColor (2 awaiting approval, 3 not yet due,
-- 4 due, 5 overdue). SM has no order table yet, so the columns come with no rows (the tile shows 0).

DELIMITER //

CREATE PROCEDURE SM_spOrder_DBA(IN UserID VARCHAR(20))
BEGIN
    SELECT 0 AS iColor2, 0 AS iColor3, 0 AS iColor4, 0 AS iColor5 FROM DUAL WHERE FALSE;
END //

DELIMITER ;

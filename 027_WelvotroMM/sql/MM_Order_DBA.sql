-- The dashboard's production-order (TransID MO, AD_ucOrderMO) and outsourcing-order (OO, AD_ucOrderOO) tiles: the open orders
-- (iClosed 0) of TransID that the user made, by their iColor (MM_fnOrderColor, which MM_spOrder_Find lists): 2 awaiting approval,
-- and of the approved 3 not yet due, 4 due today, 5 overdue.

DELIMITER //

CREATE PROCEDURE MM_spOrder_DBA(IN UserID VARCHAR(20), IN TransID VARCHAR(10))
BEGIN
    SELECT IFNULL(SUM(k.iColor = 2), 0) AS iColor2, IFNULL(SUM(k.iColor = 3), 0) AS iColor3,
           IFNULL(SUM(k.iColor = 4), 0) AS iColor4, IFNULL(SUM(k.iColor = 5), 0) AS iColor5
      FROM (SELECT MM_fnOrderColor(o.MRowID) AS iColor FROM MM_tblOrder o
             WHERE o.TransID = TransID AND o.iClosed = 0 AND o.CreatorID = UserID) k;
END //

DELIMITER ;

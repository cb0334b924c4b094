-- The dashboard's sales-order tile (AD_ucOrderSO): the open orders (iClosed 0) that the user made, by SM_fnOrderColor (which
-- SM_spOrder_Find lists): 2 awaiting approval, and of the approved ones by their ship date 3 not yet due, 4 due today, 5 overdue.

DELIMITER //

CREATE PROCEDURE SM_spOrder_DBA(IN UserID VARCHAR(20))
BEGIN
    SELECT IFNULL(SUM(k.iColor = 2), 0) AS iColor2, IFNULL(SUM(k.iColor = 3), 0) AS iColor3,
           IFNULL(SUM(k.iColor = 4), 0) AS iColor4, IFNULL(SUM(k.iColor = 5), 0) AS iColor5
      FROM (SELECT SM_fnOrderColor(o.MRowID) AS iColor FROM SM_tblOrder o WHERE o.iClosed = 0 AND o.CreatorID = UserID) k;
END //

DELIMITER ;

-- The dashboard's purchase-order tile (AD_ucOrderPO): the open orders (iClosed 0) that the user made, by their state in the order
-- list (PM_fnOrderColor): 2 awaiting approval, and of the approved ones 3 not yet due, 4 due today, 5 overdue.

DELIMITER //

CREATE PROCEDURE PM_spOrder_DBA(IN UserID VARCHAR(20))
BEGIN
    SELECT IFNULL(SUM(c.iColor = 2), 0) AS iColor2, IFNULL(SUM(c.iColor = 3), 0) AS iColor3,
           IFNULL(SUM(c.iColor = 4), 0) AS iColor4, IFNULL(SUM(c.iColor = 5), 0) AS iColor5
      FROM (SELECT PM_fnOrderColor(o.MRowID) AS iColor FROM PM_tblOrder o WHERE o.iClosed = 0 AND o.CreatorID = UserID) c;
END //

DELIMITER ;

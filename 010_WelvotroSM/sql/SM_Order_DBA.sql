-- The dashboard's sales-order tile (AD_ucOrderSO): the open orders (iClosed 0) that the user made, by iColor: 2 awaiting
-- approval (iApp below 3), and of the approved ones by their ship date 3 not yet due, 4 due today, 5 overdue.

DELIMITER //

CREATE PROCEDURE SM_spOrder_DBA(IN UserID VARCHAR(20))
BEGIN
    SELECT IFNULL(SUM(o.iApp < 3), 0) AS iColor2,
           IFNULL(SUM(o.iApp >= 3 AND DATE(o.DevDateShip) > CURDATE()), 0) AS iColor3,
           IFNULL(SUM(o.iApp >= 3 AND DATE(o.DevDateShip) = CURDATE()), 0) AS iColor4,
           IFNULL(SUM(o.iApp >= 3 AND DATE(o.DevDateShip) < CURDATE()), 0) AS iColor5
      FROM SM_tblOrder o
     WHERE o.iClosed = 0 AND o.CreatorID = UserID;
END //

DELIMITER ;

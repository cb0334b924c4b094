-- The dashboard's panels (AD_frmDashboard): what each user did from Date1 to Date2 (AD_ucUser).

DELIMITER //

CREATE PROCEDURE AD_spDBA_User(IN Date1 DATE, IN Date2 DATE)
BEGIN
    SELECT u.UserID, u.UserName,
           SUM(a.`Action` = 'Added') AS iAdded, SUM(a.`Action` = 'Modified') AS iModified, SUM(a.`Action` = 'Deleted') AS iDeleted,
           COUNT(a.iRowID) AS iCount, MAX(a.CreatedDate) AS LastDate
      FROM AD_tblUserList u
      JOIN YY_tblAction a ON a.LoginID = u.UserID AND DATE(a.CreatedDate) BETWEEN Date1 AND Date2
     GROUP BY u.UserID, u.UserName
     ORDER BY COUNT(a.iRowID) DESC, u.UserID;
END //

DELIMITER ;

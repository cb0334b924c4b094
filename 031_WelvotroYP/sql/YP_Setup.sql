-- YP's settings per user (YP_clsSetup, YP_frmSetup1): the departments, machine categories and production lines the user
-- works on (";" lists), whether stock-in quantities may be typed, and the date up to which the daily reports are locked.

CREATE TABLE YP_tblSetup (
    UserID     VARCHAR(20)  NOT NULL PRIMARY KEY,
    DepartID   VARCHAR(250) NOT NULL DEFAULT '',
    MacCateID  VARCHAR(250) NOT NULL DEFAULT '',
    ProdLineID VARCHAR(250) NOT NULL DEFAULT '',
    IsWorkQty  BOOLEAN      NOT NULL DEFAULT 0,
    LockedDate DATE         NOT NULL DEFAULT '2000-01-01'
);

DELIMITER //

-- One row always: a user with no settings yet gets the defaults.
CREATE PROCEDURE YP_spSetup_Get(IN UserID VARCHAR(20))
BEGIN
    SELECT IFNULL(s.UserID, UserID) AS UserID, IFNULL(s.DepartID, '') AS DepartID, IFNULL(s.MacCateID, '') AS MacCateID,
           IFNULL(s.ProdLineID, '') AS ProdLineID, IFNULL(s.IsWorkQty, 0) AS IsWorkQty,
           IFNULL(s.LockedDate, CAST('2000-01-01' AS DATE)) AS LockedDate
      FROM (SELECT 1 AS One) o
      LEFT JOIN YP_tblSetup s ON s.UserID = UserID;
END //

CREATE PROCEDURE YP_spSetup_Load()
BEGIN
    SELECT u.UserID, u.UserName, IFNULL(s.DepartID, '') AS DepartID, IFNULL(s.MacCateID, '') AS MacCateID,
           IFNULL(s.ProdLineID, '') AS ProdLineID, IFNULL(s.IsWorkQty, 0) AS IsWorkQty,
           IFNULL(s.LockedDate, CAST('2000-01-01' AS DATE)) AS LockedDate
      FROM AD_tblUserList u
      LEFT JOIN YP_tblSetup s ON s.UserID = u.UserID
     ORDER BY u.UserID;
END //

-- LockedDate NULL (the user's own save) keeps the lock that is set.
CREATE PROCEDURE YP_spSetup_Save(IN UserID VARCHAR(20), IN DepartID VARCHAR(250), IN MacCateID VARCHAR(250),
    IN ProdLineID VARCHAR(250), IN IsWorkQty BOOLEAN, IN LockedDate DATE)
BEGIN
    INSERT INTO YP_tblSetup (UserID, DepartID, MacCateID, ProdLineID, IsWorkQty, LockedDate)
    VALUES (UserID, IFNULL(DepartID, ''), IFNULL(MacCateID, ''), IFNULL(ProdLineID, ''), IFNULL(IsWorkQty, 0),
            IFNULL(LockedDate, '2000-01-01'))
    ON DUPLICATE KEY UPDATE YP_tblSetup.DepartID = IFNULL(DepartID, ''), YP_tblSetup.MacCateID = IFNULL(MacCateID, ''),
           YP_tblSetup.ProdLineID = IFNULL(ProdLineID, ''), YP_tblSetup.IsWorkQty = IFNULL(IsWorkQty, 0),
           YP_tblSetup.LockedDate = IFNULL(LockedDate, YP_tblSetup.LockedDate);
END //

DELIMITER ;

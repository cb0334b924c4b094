-- The administrator: login ADMIN, password admin123.
INSERT INTO AD_tblUserList (UserID, UserName, UserPass, IsAdmin, IsRoot, CreatorID)
VALUES ('ADMIN', 'Administrator', SHA2('admin123', 256), 1, 1, 'ADMIN');

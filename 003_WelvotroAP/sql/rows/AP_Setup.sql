-- The setup row the program starts with (the defaults of AP_clsSetup), and the FTP folder of attached files on this machine.
INSERT INTO AP_tblSetup (CreatorID) VALUES ('ADMIN');
INSERT INTO AP_tblFtpInfo (IsSupports, ServerAddr, UserName, Password, ObjFolder)
VALUES (0, 'ftp://127.0.0.1:2121', 'welvotro', 'welvotro', 'Welvotro');

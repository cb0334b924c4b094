-- The FTP server of attached files (AP_clsFtpInfo): one row for the company's (IsSupports 0), one for the supplier's (1).

CREATE TABLE AP_tblFtpInfo (
    IsSupports BOOLEAN      NOT NULL PRIMARY KEY,
    ServerAddr VARCHAR(200) NOT NULL DEFAULT '',
    UserName   VARCHAR(100) NOT NULL DEFAULT '',
    Password   VARCHAR(100) NOT NULL DEFAULT '',
    ObjFolder  VARCHAR(100) NOT NULL DEFAULT ''
);

DELIMITER //

CREATE PROCEDURE AP_spFtpInfo_Get(IN IsSupports BOOLEAN)
BEGIN
    SELECT f.ServerAddr, f.UserName, f.Password, f.ObjFolder FROM AP_tblFtpInfo f WHERE f.IsSupports = IFNULL(IsSupports, 0);
END //

DELIMITER ;

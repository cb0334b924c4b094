-- The brand-name SMS / Zalo account (AP_clsSmsBrand, AP_frmSmsBrand1/2): one row, ApiUrl the gateway's address.

CREATE TABLE AP_tblSmsBrand (
    BrandName  VARCHAR(100) NOT NULL DEFAULT '',
    ApiUrl     VARCHAR(250) NOT NULL DEFAULT '',
    Token      VARCHAR(500) NOT NULL DEFAULT '',
    Type_send  VARCHAR(50)  NOT NULL DEFAULT '',
    Messages   VARCHAR(1000) NOT NULL DEFAULT '',
    ZaloAcctID VARCHAR(100) NOT NULL DEFAULT '',
    ZaloTempID VARCHAR(100) NOT NULL DEFAULT ''
);

DELIMITER //

CREATE PROCEDURE AP_spSmsBrand_Save(IN BrandName VARCHAR(100), IN ApiUrl VARCHAR(250), IN Token VARCHAR(500), IN Type_send VARCHAR(50),
    IN Messages VARCHAR(1000), IN ZaloAcctID VARCHAR(100), IN ZaloTempID VARCHAR(100))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM AP_tblSmsBrand) THEN
        INSERT INTO AP_tblSmsBrand (BrandName) VALUES ('');
    END IF;
    UPDATE AP_tblSmsBrand s
       SET s.BrandName = IFNULL(BrandName, ''), s.ApiUrl = IFNULL(ApiUrl, ''), s.Token = IFNULL(Token, ''),
           s.Type_send = IFNULL(Type_send, ''), s.Messages = IFNULL(Messages, ''), s.ZaloAcctID = IFNULL(ZaloAcctID, ''),
           s.ZaloTempID = IFNULL(ZaloTempID, '');
END //

DELIMITER ;

-- The program's version row: LiveDate (AD_clsConfig.IsUpdate) and the company mail account (AP_clsSender, AcctType 8).

CREATE TABLE AP_tblVersion (
    LiveDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    EmailSender VARCHAR(100) NOT NULL DEFAULT '',
    EmailAddr   VARCHAR(100) NOT NULL DEFAULT '',
    EmailPass   VARCHAR(250) NOT NULL DEFAULT '',
    EmailHost   VARCHAR(100) NOT NULL DEFAULT '',
    EmailPort   INT          NOT NULL DEFAULT 587,
    EmailSSL    BOOLEAN      NOT NULL DEFAULT 1
);

DELIMITER //

CREATE PROCEDURE AP_spVersion_Get(IN CheckID VARCHAR(100))
BEGIN
    SELECT v.EmailSender, v.EmailAddr, v.EmailPass, v.EmailHost, v.EmailPort, v.EmailSSL FROM AP_tblVersion v LIMIT 1;
END //

CREATE PROCEDURE AP_spVersion_Save(IN EmailSender VARCHAR(100), IN EmailAddr VARCHAR(100), IN EmailText VARCHAR(250),
    IN EmailHost VARCHAR(100), IN EmailPort INT, IN EmailSSL BOOLEAN)
BEGIN
    UPDATE AP_tblVersion v
       SET v.EmailSender = IFNULL(EmailSender, ''), v.EmailAddr = IFNULL(EmailAddr, ''), v.EmailPass = IFNULL(EmailText, ''),
           v.EmailHost = IFNULL(EmailHost, ''), v.EmailPort = IFNULL(EmailPort, 587), v.EmailSSL = IFNULL(EmailSSL, 0);
END //

DELIMITER ;

-- Helpers of PM's procedures: a new row key (as JS_NewID).

DELIMITER //

CREATE FUNCTION PM_fnNewID() RETURNS VARCHAR(20) NOT DETERMINISTIC
BEGIN
    RETURN CONCAT(DATE_FORMAT(NOW(), '%y%m%d%H%i%s'), UPPER(LEFT(REPLACE(UUID(), '-', ''), 8)));
END //

DELIMITER ;

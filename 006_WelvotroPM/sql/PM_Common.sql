-- Helpers of PM's procedures: a new row key (as JS_NewID) and the next document number.

DELIMITER //

CREATE FUNCTION PM_fnNewID() RETURNS VARCHAR(20) NOT DETERMINISTIC
BEGIN
    RETURN CONCAT(DATE_FORMAT(NOW(), '%y%m%d%H%i%s'), UPPER(LEFT(REPLACE(UUID(), '-', ''), 8)));
END //

-- The next document number: FixedID before (IsFront) or after a running number of LenNo digits.
CREATE FUNCTION PM_fnNextID(LastNo INT, FixedID VARCHAR(30), LenNo INT, IsFront BOOLEAN) RETURNS VARCHAR(30) DETERMINISTIC
BEGIN
    DECLARE n VARCHAR(30) DEFAULT LPAD(IFNULL(LastNo, 0) + 1, GREATEST(IFNULL(LenNo, 4), 1), '0');
    RETURN IF(IsFront, CONCAT(IFNULL(FixedID, ''), n), CONCAT(n, IFNULL(FixedID, '')));
END //

DELIMITER ;

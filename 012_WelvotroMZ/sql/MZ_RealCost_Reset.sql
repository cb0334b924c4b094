-- Clears the real costs computed for Date1..Date2 (AP_frmEndingFlow's and MZ_frmRealCost's reset). MZ holds no costing
-- table yet (MZ_spRealCost_Run isn't written), so there is nothing to clear.

DELIMITER //

CREATE PROCEDURE MZ_spRealCost_Reset(IN Date1 DATE, IN Date2 DATE)
BEGIN
    DO 0;
END //

DELIMITER ;

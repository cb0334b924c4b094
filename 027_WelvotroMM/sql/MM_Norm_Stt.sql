-- The norm status of an order's products (AP_clsNormStatus: iNorm 0 no norm, 1 not approved, 2 approved) and the materials a
-- production/outsourcing order (MO, OO) still holds (AP_clsEntryBar.CheckMObalM). MM has no order or norm table yet, so the
-- columns come with no rows (no product is flagged, no order is kept open).

DELIMITER //

CREATE PROCEDURE MM_spNorm_Stt(IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SELECT '' AS ViewF3ID, '' AS ItemID, '' AS ItemName1, 0 AS iNorm FROM DUAL WHERE FALSE;
END //

CREATE PROCEDURE MM_spOrderM_Bal(IN MRowID VARCHAR(20))
BEGIN
    SELECT '' AS ItemID, '' AS ItemName1, '' AS UMID, 0.0 AS QtyUM FROM DUAL WHERE FALSE;
END //

DELIMITER ;

DELIMITER //

-- GA's recalculation of the balances (GA_frmReCalc, production and outsourcing orders: materials M, products F): MM keeps no
-- balances by period; what an order holds or still has to receive is read from its documents when a report asks (MM_vwMoveBal,
-- the order reports), so there is nothing to write again and the step succeeds.
CREATE PROCEDURE MM_spViewPeriodM_Calc2(IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10))
BEGIN
END //

CREATE PROCEDURE MM_spViewPeriodF_Calc2(IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10))
BEGIN
END //

DELIMITER ;

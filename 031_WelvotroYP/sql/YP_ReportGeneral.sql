-- YP's reports over every line: 81 the production of the daily reports, 82 the same by step, 83 the wage of the wage runs; and
-- 44 the weaving wage of a month (PeriodID yyyy/mm). TransID '' takes every line.

DELIMITER //

CREATE PROCEDURE YP_rpt81General(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork('', Date1, Date2, DepartID, '', '', '', '', '', '');
    CALL YP_spOut(OutputName, 'tmp81General2', IsReturn);
END //

CREATE PROCEDURE YP_rpt82General(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN StageID VARCHAR(50),
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWork('', Date1, Date2, DepartID, '', '', '', '', '', '');
    DELETE o FROM YP_tmpOut o WHERE NOT YP_fnPick(StageID, o.StepID);
    CALL YP_spOut(OutputName, 'tmp82General1', IsReturn);
END //

CREATE PROCEDURE YP_rpt83General(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN DepartID VARCHAR(50), IN EmpID VARCHAR(50),
    IN UserID VARCHAR(20), IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptWage('', Date1, Date2, DepartID, '', EmpID);
    CALL YP_spOut(OutputName, 'tmp83General', IsReturn);
END //

CREATE PROCEDURE YP_rpt44Weave(IN SessionID VARCHAR(50), IN PeriodID VARCHAR(10), IN ProdLineID VARCHAR(50), IN DepartID VARCHAR(50),
    IN EmpID VARCHAR(50), IN UserID VARCHAR(20), IN IsPeriod BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE d1 DATE DEFAULT STR_TO_DATE(CONCAT(REPLACE(IFNULL(PeriodID, ''), '/', '-'), '-01'), '%Y-%m-%d');
    CALL YP_spRptWage('YPW', d1, LAST_DAY(d1), DepartID, ProdLineID, EmpID);
    CALL YP_spOut(OutputName, 'tmp44Weave', IsReturn);
END //

DELIMITER ;

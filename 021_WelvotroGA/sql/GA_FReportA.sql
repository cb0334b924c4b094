-- The analysis versions of the statements (GA_rptFReportBSA GA97, GA_rptFReportCFA GA98, GA_rptFReportPLA GA99) and the financial
-- ratios (GA_rptFReportIX1 GA95, GA_rptFReportIX2 GA96): the statement's lines period by period over the periods PeriodID1..PeriodID2
-- (iPeriod 2: those two periods alone), each with the amount of the period listed before it and the change. A ratio (the lines of
-- form IX1 or IX2 in GA_tblFReport) divides the sum of its T terms by the sum of its B terms in GA_tblFReportItem, each term a
-- statement line named 'Form.Code' (the balance sheet at the period's end, the income statement for the period).
DELIMITER //

-- Appends the lines of FormID for each period to GA_tmpFAna (which the caller makes); IsPeriod and SessionID as in GA_spFReport_Calc.
CREATE PROCEDURE GA_spFReport_Periods(IN SessionID VARCHAR(20), IN FormID VARCHAR(10), IN IsPeriod BOOLEAN, IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10),
    IN iPeriod TINYINT, IN iData TINYINT)
BEGIN
    DECLARE vDone BOOLEAN DEFAULT FALSE;
    DECLARE vPeriod VARCHAR(10);
    DECLARE vDate1, vDate2 DATE;
    DECLARE cur CURSOR FOR
        SELECT p.PeriodID, p.Date1, p.Date2 FROM AD_tblPeriodList p
         WHERE p.PeriodID BETWEEN PeriodID1 AND PeriodID2 AND (IFNULL(iPeriod, 1) <> 2 OR p.PeriodID IN (PeriodID1, PeriodID2))
         ORDER BY p.PeriodID;
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET vDone = TRUE;
    OPEN cur;
    l: LOOP
        FETCH cur INTO vPeriod, vDate1, vDate2;
        IF vDone THEN LEAVE l; END IF;
        CALL GA_spFReport_Calc(SessionID, FormID, IsPeriod, vDate1, DATE_SUB(vDate1, INTERVAL 1 DAY), vDate2, iData);
        INSERT INTO GA_tmpFAna (PeriodID, FormID, CodeID, Content1, Content2, IsGroup, iRow, Amount)
        SELECT vPeriod, FormID, o.CodeID, o.Content1, o.Content2, o.IsGroup, o.iRow, o.Amount2 FROM GA_tmpOut o;
    END LOOP;
    CLOSE cur;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
END //

CREATE PROCEDURE GA_spFReport_AnaStart()
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpFAna;
    CREATE TEMPORARY TABLE GA_tmpFAna (PeriodID VARCHAR(10), FormID VARCHAR(10), CodeID VARCHAR(10), Content1 VARCHAR(250),
        Content2 VARCHAR(250), IsGroup BOOLEAN, iRow INT, Amount DECIMAL(18,4), PRIMARY KEY (FormID, CodeID, PeriodID));
END //

-- GA_tmpFAna's lines of FormID into GA_tmpOut with the amount of the period before (AmountPrev) and the change (Diff, Rate in %).
CREATE PROCEDURE GA_spFReport_AnaOut(IN FormID VARCHAR(10), IN OutputName VARCHAR(100), IN Name VARCHAR(50), IN IsReturn BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT x.PeriodID, x.CodeID, x.Content1, x.Content2, x.IsGroup, x.iRow, x.Amount, x.AmountPrev, x.Amount - x.AmountPrev AS Diff,
           CAST(IF(x.AmountPrev = 0, NULL, (x.Amount - x.AmountPrev) * 100 / ABS(x.AmountPrev)) AS DECIMAL(18,2)) AS Rate
      FROM (SELECT a.PeriodID, a.CodeID, a.Content1, a.Content2, a.IsGroup, a.iRow, a.Amount,
                   IFNULL(LAG(a.Amount) OVER (PARTITION BY a.CodeID ORDER BY a.PeriodID), a.Amount) AS AmountPrev
              FROM GA_tmpFAna a WHERE a.FormID = FormID) x
     ORDER BY x.iRow, x.PeriodID;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpFAna;
    CALL GA_spReport_Output(OutputName, Name, IsReturn);
END //

-- Balance sheet at each period's end; iForm 2 the form of Decision 15 (BS15), else BS20.
CREATE PROCEDURE GA_rptFReportBSA(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN iData TINYINT,
    IN iPeriod TINYINT, IN iForm TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE vForm VARCHAR(10) DEFAULT IF(iForm = 2, 'BS15', 'BS20');
    CALL GA_spFReport_AnaStart();
    CALL GA_spFReport_Periods(SessionID, vForm, FALSE, PeriodID1, PeriodID2, iPeriod, iData);
    CALL GA_spFReport_AnaOut(vForm, OutputName, 'FReportABS', IsReturn);
END //

-- Income statement for each period; iForm 2 PL15, else PL20.
CREATE PROCEDURE GA_rptFReportPLA(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN iData TINYINT,
    IN iPeriod TINYINT, IN iForm TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE vForm VARCHAR(10) DEFAULT IF(iForm = 2, 'PL15', 'PL20');
    CALL GA_spFReport_AnaStart();
    CALL GA_spFReport_Periods(SessionID, vForm, TRUE, PeriodID1, PeriodID2, iPeriod, iData);
    CALL GA_spFReport_AnaOut(vForm, OutputName, 'FReportAPL', IsReturn);
END //

-- Cash flows for each period (CF20).
CREATE PROCEDURE GA_rptFReportCFA(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN iData TINYINT,
    IN iPeriod TINYINT, IN iForm TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL GA_spFReport_AnaStart();
    CALL GA_spFReport_Periods(SessionID, 'CF20', TRUE, PeriodID1, PeriodID2, iPeriod, iData);
    CALL GA_spFReport_AnaOut('CF20', OutputName, 'FReportACF', IsReturn);
END //

-- The ratios of form RatioForm for each period from the balance sheet and income statement (iForm 2 the forms of Decision 15).
CREATE PROCEDURE GA_spFReport_Ratios(IN SessionID VARCHAR(20), IN RatioForm VARCHAR(10), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN iData TINYINT,
    IN iPeriod TINYINT, IN iForm TINYINT, IN OutputName VARCHAR(100), IN Name VARCHAR(50), IN IsReturn BOOLEAN)
BEGIN
    CALL GA_spFReport_AnaStart();
    CALL GA_spFReport_Periods(SessionID, IF(iForm = 2, 'BS15', 'BS20'), FALSE, PeriodID1, PeriodID2, iPeriod, iData);
    CALL GA_spFReport_Periods(SessionID, IF(iForm = 2, 'PL15', 'PL20'), TRUE, PeriodID1, PeriodID2, iPeriod, iData);
    DROP TEMPORARY TABLE IF EXISTS GA_tmpFStmt;
    CREATE TEMPORARY TABLE GA_tmpFStmt AS SELECT a.PeriodID, a.FormID, a.CodeID, a.Amount FROM GA_tmpFAna a;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpFPer;
    CREATE TEMPORARY TABLE GA_tmpFPer AS SELECT DISTINCT a.PeriodID FROM GA_tmpFAna a;
    INSERT INTO GA_tmpFAna (PeriodID, FormID, CodeID, Content1, Content2, IsGroup, iRow, Amount)
    SELECT p.PeriodID, f.FormID, f.CodeID, f.Content1, f.Content2, f.IsGroup, f.iRow,
           CAST(SUM(IF(t.Kind = 'T', t.Sign * IFNULL(a.Amount, 0), 0)) / NULLIF(SUM(IF(t.Kind = 'B', t.Sign * IFNULL(a.Amount, 0), 0)), 0) AS DECIMAL(18,4))
      FROM GA_tblFReport f JOIN GA_tblFReportItem t ON t.FormID = f.FormID AND t.CodeID = f.CodeID
      JOIN GA_tmpFPer p
      LEFT JOIN GA_tmpFStmt a ON a.PeriodID = p.PeriodID AND CONCAT(LEFT(a.FormID, 2), '.', a.CodeID) = t.Ref
     WHERE f.FormID = RatioForm
     GROUP BY p.PeriodID, f.FormID, f.CodeID, f.Content1, f.Content2, f.IsGroup, f.iRow;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpFStmt;
    DROP TEMPORARY TABLE IF EXISTS GA_tmpFPer;
    CALL GA_spFReport_AnaOut(RatioForm, OutputName, Name, IsReturn);
END //

CREATE PROCEDURE GA_rptFReportIX1(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN iData TINYINT,
    IN iPeriod TINYINT, IN iForm TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL GA_spFReport_Ratios(SessionID, 'IX1', PeriodID1, PeriodID2, iData, iPeriod, iForm, OutputName, 'FReportIX1', IsReturn);
END //

CREATE PROCEDURE GA_rptFReportIX2(IN SessionID VARCHAR(20), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN iData TINYINT,
    IN iPeriod TINYINT, IN iForm TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL GA_spFReport_Ratios(SessionID, 'IX2', PeriodID1, PeriodID2, iData, iPeriod, iForm, OutputName, 'FReportIX2', IsReturn);
END //

DELIMITER ;

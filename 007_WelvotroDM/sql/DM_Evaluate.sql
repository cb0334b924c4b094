-- Revaluing foreign-currency debt documents (DM_frmEvaluate, DZA) and clearing small leftover balances (DM_frmClean, DZC): the
-- documents' balances up to Date2 from the journal lines that carry their DebtID (debit positive), the adjustment of each, then a
-- general journal voucher (GA_tblEntry, TransID GJ): one line a document on its debt account, the other side on OffAcctID.

DELIMITER //

-- The balances of the branch's debt documents of DebtAcctID ('' or '%': all) and DebtObjID ('' or '%': all) up to Date2, in data set
-- iData (0: all). The alias b's columns are those the revaluation and the clearing read.
CREATE PROCEDURE DM_spEvaluate_Bal(IN BranchID VARCHAR(10), IN Date2 DATE, IN DebtAcctID VARCHAR(50), IN DebtObjID VARCHAR(50),
    IN OrglID VARCHAR(10), IN iData TINYINT)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS DM_tmpEvaluate;
    CREATE TEMPORARY TABLE DM_tmpEvaluate AS
    SELECT l.DebtID, l.RefID, l.DebtDate, l.DebtAcctID, l.DebtObjID, IFNULL(o.ObjectName1, '') AS DebtObjName, l.OrglID, l.OrglRate,
           IFNULL(SUM(IF(d.Debit >= d.Credit, d.OrglAmt, -d.OrglAmt)), 0) AS OrglBal, IFNULL(SUM(d.Debit - d.Credit), 0) AS BaseBal
      FROM DM_tblDebtList l
      JOIN GA_tblEntryDetail d ON d.DebtID = l.DebtID AND d.SessionID = '' AND d.MRowID <> ''
      JOIN GA_tblEntry e ON e.MRowID = d.MRowID AND e.DocumentDate <= Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID
     WHERE (IFNULL(BranchID, '') IN ('', '%') OR l.BranchID = BranchID)
       AND (IFNULL(DebtAcctID, '') IN ('', '%') OR l.DebtAcctID = DebtAcctID)
       AND (IFNULL(DebtObjID, '') IN ('', '%') OR l.DebtObjID = DebtObjID)
       AND (IFNULL(OrglID, '') = '' OR l.OrglID = OrglID)
     GROUP BY l.DebtID, l.RefID, l.DebtDate, l.DebtAcctID, l.DebtObjID, o.ObjectName1, l.OrglID, l.OrglRate;
END //

-- The documents in currency OrglID with a balance: their base balance brought to the currency balance at OrglRate (rounded to the
-- unit); BaseAdj is the difference, the grid's BaseAmt the new base balance.
CREATE PROCEDURE DM_spEvaluate_Get1(IN BranchID VARCHAR(10), IN Date2 DATE, IN DebtAcctID VARCHAR(50), IN DebtObjID VARCHAR(50),
    IN OrglID VARCHAR(10), IN OrglRate DECIMAL(18,4), IN iData TINYINT)
BEGIN
    CALL DM_spEvaluate_Bal(BranchID, Date2, DebtAcctID, DebtObjID, IFNULL(OrglID, ''), iData);
    SELECT t.DebtID, t.RefID, t.DebtDate, t.DebtAcctID, t.DebtObjID, t.DebtObjName, t.OrglID, t.OrglRate, t.OrglBal, t.BaseBal,
           ROUND(t.OrglBal * IFNULL(OrglRate, 1), 0) AS BaseAmt, CAST(0 AS DECIMAL(18,4)) AS OrglAdj,
           ROUND(t.OrglBal * IFNULL(OrglRate, 1), 0) - t.BaseBal AS BaseAdj
      FROM DM_tmpEvaluate t
     WHERE ROUND(t.OrglBal * IFNULL(OrglRate, 1), 0) <> t.BaseBal
     ORDER BY t.DebtAcctID, t.DebtObjID, t.DebtDate, t.RefID;
    DROP TEMPORARY TABLE IF EXISTS DM_tmpEvaluate;
END //

-- The documents of any currency whose base balance is not zero and within BaseAmt either side, or whose base balance is zero and
-- a currency balance is left: each cleared to zero (BaseAdj, OrglAdj the opposites of the balances).
CREATE PROCEDURE DM_spEvaluate_Get2(IN BranchID VARCHAR(10), IN Date2 DATE, IN DebtAcctID VARCHAR(50), IN DebtObjID VARCHAR(50),
    IN BaseAmt DECIMAL(18,4), IN iData TINYINT)
BEGIN
    CALL DM_spEvaluate_Bal(BranchID, Date2, DebtAcctID, DebtObjID, '', iData);
    SELECT t.DebtID, t.RefID, t.DebtDate, t.DebtAcctID, t.DebtObjID, t.DebtObjName, t.OrglID, t.OrglRate, t.OrglBal, t.BaseBal,
           CAST(0 AS DECIMAL(18,4)) AS BaseAmt, -t.OrglBal AS OrglAdj, -t.BaseBal AS BaseAdj
      FROM DM_tmpEvaluate t
     WHERE (t.BaseBal <> 0 AND ABS(t.BaseBal) <= IFNULL(BaseAmt, 0)) OR (t.BaseBal = 0 AND t.OrglBal <> 0)
     ORDER BY t.DebtAcctID, t.DebtObjID, t.DebtDate, t.RefID;
    DROP TEMPORARY TABLE IF EXISTS DM_tmpEvaluate;
END //

-- One adjustment, staged as a journal line under SessionID (MRowID ''): debit when it raises the debit balance.
CREATE PROCEDURE DM_spEvaluate_Save1(IN SessionID VARCHAR(20), IN DebtAcctID VARCHAR(50), IN DebtObjID VARCHAR(50), IN DebtID VARCHAR(20),
    IN OrglAdj DECIMAL(18,4), IN BaseAdj DECIMAL(18,4))
BEGIN
    INSERT INTO GA_tblEntryDetail (RowID, MRowID, SessionID, AccountID, Debit, Credit, OrglAmt, DebtObjID, DebtID, OrglID, OrglRate, iRow)
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20), '', SessionID, DebtAcctID, GREATEST(IFNULL(BaseAdj, 0), 0), GREATEST(-IFNULL(BaseAdj, 0), 0),
           ABS(IFNULL(OrglAdj, 0)), IFNULL(DebtObjID, ''), DebtID, IFNULL(l.OrglID, 'VND'), IFNULL(l.OrglRate, 1),
           (SELECT COUNT(*) + 1 FROM GA_tblEntryDetail s WHERE s.SessionID = SessionID AND s.MRowID = '')
      FROM (SELECT 1 AS x) one LEFT JOIN DM_tblDebtList l ON l.DebtID = DebtID;
END //

-- The voucher of the lines staged under SessionID: each gets its offset line on OffAcctID (with the project, job and cost), then all
-- become the voucher's lines; returns IsReturn (false when nothing was staged) and the voucher's MRowID.
CREATE PROCEDURE DM_spEvaluate_Save2(IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250),
    IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN OffAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50),
    IN CostID VARCHAR(50), IN iData TINYINT, IN CreatorID VARCHAR(20), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT LEFT(REPLACE(UUID(), '-', ''), 20);
    IF NOT EXISTS (SELECT 1 FROM GA_tblEntryDetail s WHERE s.SessionID = SessionID AND s.MRowID = '') THEN
        SELECT FALSE AS IsReturn, '' AS MRowID;
    ELSE
        INSERT INTO GA_tblEntryDetail (RowID, MRowID, SessionID, AccountID, Debit, Credit, DebtObjID, ProjID, JobID, CostID, Remark1, iRow)
        SELECT LEFT(REPLACE(UUID(), '-', ''), 20), '', SessionID, OffAcctID, s.Credit, s.Debit, '', IFNULL(ProjID, ''), IFNULL(JobID, ''),
               IFNULL(CostID, ''), IFNULL(Memo1, ''), s.iRow + 10000
          FROM GA_tblEntryDetail s WHERE s.SessionID = SessionID AND s.MRowID = '' AND s.DebtID <> '';
        UPDATE GA_tblEntryDetail s SET s.Remark1 = IFNULL(Memo1, '') WHERE s.SessionID = SessionID AND s.MRowID = '' AND s.Remark1 = '';
        INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, Memo1, Memo2, ObjectID, BranchID, TransID, iData, CreatorID)
        VALUES (vID, IFNULL(DocumentID, ''), DocumentDate, IFNULL(Memo1, ''), IFNULL(Memo2, ''), IFNULL(ObjectID, ''), IFNULL(BranchID, ''),
                'GJ', IFNULL(iData, 1), IFNULL(CreatorID, ''));
        UPDATE GA_tblEntryDetail s SET s.MRowID = vID, s.SessionID = '' WHERE s.SessionID = SessionID AND s.MRowID = '';
        SELECT TRUE AS IsReturn, vID AS MRowID;
    END IF;
END //

DELIMITER ;

-- Debt limits and payment terms of customers and suppliers (DM_frmObjectLimit, DM_clsObjectLimit).

CREATE TABLE DM_tblObjectLimit (
    ObjectID    VARCHAR(50)   NOT NULL PRIMARY KEY,
    PaymentID   VARCHAR(50)   NOT NULL DEFAULT '',
    DebtLimitAR DECIMAL(18,4) NOT NULL DEFAULT 0,
    DebtLimitAP DECIMAL(18,4) NOT NULL DEFAULT 0
);

DELIMITER //

-- The objects that Where (alias R: an object with its limits) selects, with what each owes on its documents' receivable accounts
-- (BaseBalAR, accounts 1..2) and is owed on payable ones (BaseBalAP, 3..), and what is left of each limit (0 with no limit); kept as
-- z<OutputName>_DM_prtObjectLimit, which DML's print reads.
CREATE PROCEDURE DM_spObjectLimit_Find(IN `Where` TEXT, IN OutputName VARCHAR(100))
BEGIN
    SET @DM_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_DM_prtObjectLimit'), '`', '``'), '`');
    SET @DM_sql = CONCAT('DROP TABLE IF EXISTS ', @DM_tbl);
    PREPARE DM_stmt FROM @DM_sql; EXECUTE DM_stmt; DEALLOCATE PREPARE DM_stmt;
    SET @DM_sql = CONCAT('CREATE TABLE ', @DM_tbl, ' AS SELECT R.*, IF(R.DebtLimitAR = 0, 0, R.DebtLimitAR - R.BaseBalAR) AS DebtLimitRM, ',
        'IF(R.DebtLimitAP = 0, 0, R.DebtLimitAP - R.BaseBalAP) AS DebtLimitPM FROM (SELECT o.ObjectID, o.ObjectName1, o.ObjGrpID, o.IsCustomer, o.IsVendor, ',
        'IFNULL(l.PaymentID, o.PaymentID) AS PaymentID, IFNULL(l.DebtLimitAR, 0) AS DebtLimitAR, IFNULL(l.DebtLimitAP, 0) AS DebtLimitAP, ',
        'IFNULL(b.BaseBalAR, 0) AS BaseBalAR, IFNULL(b.BaseBalAP, 0) AS BaseBalAP ',
        'FROM CL_tblObjectList o LEFT JOIN DM_tblObjectLimit l ON l.ObjectID = o.ObjectID ',
        'LEFT JOIN (SELECT t.DebtObjID, SUM(IF(LEFT(t.DebtAcctID, 1) <= ''2'', d.Debit - d.Credit, 0)) AS BaseBalAR, ',
        'SUM(IF(LEFT(t.DebtAcctID, 1) <= ''2'', 0, d.Credit - d.Debit)) AS BaseBalAP FROM DM_tblDebtList t ',
        'JOIN GA_tblEntryDetail d ON d.DebtID = t.DebtID AND d.SessionID = '''' AND d.MRowID <> '''' GROUP BY t.DebtObjID) b ON b.DebtObjID = o.ObjectID) R ',
        IFNULL(`Where`, ''));
    PREPARE DM_stmt FROM @DM_sql; EXECUTE DM_stmt; DEALLOCATE PREPARE DM_stmt;
    SET @DM_sql = CONCAT('SELECT p.* FROM ', @DM_tbl, ' p ORDER BY p.ObjectID');
    PREPARE DM_stmt FROM @DM_sql; EXECUTE DM_stmt; DEALLOCATE PREPARE DM_stmt;
END //

CREATE PROCEDURE DM_spObjectLimit_Save(IN ObjectID VARCHAR(50), IN PaymentID VARCHAR(50), IN DebtLimitAR DECIMAL(18,4), IN DebtLimitAP DECIMAL(18,4))
BEGIN
    REPLACE INTO DM_tblObjectLimit (ObjectID, PaymentID, DebtLimitAR, DebtLimitAP)
    VALUES (ObjectID, IFNULL(PaymentID, ''), IFNULL(DebtLimitAR, 0), IFNULL(DebtLimitAP, 0));
END //

-- The Excel sheet's rows (zOutputName_DM_tblObjectLimit) replace the limits of their objects.
CREATE PROCEDURE DM_spObjectLimit_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @DM_sql = CONCAT('REPLACE INTO DM_tblObjectLimit (ObjectID, PaymentID, DebtLimitAR, DebtLimitAP) SELECT s.ObjectID, IFNULL(s.PaymentID, ''''), ',
        'IFNULL(s.DebtLimitAR, 0), IFNULL(s.DebtLimitAP, 0) FROM `z', OutputName, '_DM_tblObjectLimit` s');
    PREPARE DM_stmt FROM @DM_sql;
    EXECUTE DM_stmt;
    DEALLOCATE PREPARE DM_stmt;
    CALL DM_spObjectLimit_Find(CONCAT('WHERE R.ObjectID IN (SELECT s.ObjectID FROM `z', OutputName, '_DM_tblObjectLimit` s)'), OutputName);
END //

DELIMITER ;

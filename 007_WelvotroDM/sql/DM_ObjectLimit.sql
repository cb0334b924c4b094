-- Debt limits and payment terms of customers and suppliers (DM_frmObjectLimit, DM_clsObjectLimit).

CREATE TABLE DM_tblObjectLimit (
    ObjectID    VARCHAR(50)   NOT NULL PRIMARY KEY,
    PaymentID   VARCHAR(50)   NOT NULL DEFAULT '',
    DebtLimitAR DECIMAL(18,4) NOT NULL DEFAULT 0,
    DebtLimitAP DECIMAL(18,4) NOT NULL DEFAULT 0
);

DELIMITER //

-- The objects that Where (alias R: an object with its limits) selects.
CREATE PROCEDURE DM_spObjectLimit_Find(IN `Where` TEXT, IN OutputName VARCHAR(100))
BEGIN
    SET @DM_sql = CONCAT('SELECT R.* FROM (SELECT o.ObjectID, o.ObjectName1, o.ObjGrpID, o.IsCustomer, o.IsVendor, ',
        'IFNULL(l.PaymentID, o.PaymentID) AS PaymentID, IFNULL(l.DebtLimitAR, 0) AS DebtLimitAR, IFNULL(l.DebtLimitAP, 0) AS DebtLimitAP ',
        'FROM CL_tblObjectList o LEFT JOIN DM_tblObjectLimit l ON l.ObjectID = o.ObjectID) R ', IFNULL(`Where`, ''), ' ORDER BY R.ObjectID');
    PREPARE DM_stmt FROM @DM_sql;
    EXECUTE DM_stmt;
    DEALLOCATE PREPARE DM_stmt;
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

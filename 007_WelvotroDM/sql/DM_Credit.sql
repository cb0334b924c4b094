-- Credit contracts (DM_frmCredit, DM_clsCredit; DM_slkCredit, the contract a debt document carries in CreditID).

CREATE TABLE DM_tblCredit (
    CreditID    VARCHAR(50)   NOT NULL PRIMARY KEY,
    AcctID      VARCHAR(50)   NOT NULL DEFAULT '',
    BankID      VARCHAR(50)   NOT NULL DEFAULT '',
    OrglID      VARCHAR(10)   NOT NULL DEFAULT 'VND',
    OrglAmt     DECIMAL(18,4) NOT NULL DEFAULT 0,
    Date1       DATE          NULL,
    Date2       DATE          NULL,
    Memo1       VARCHAR(250)  NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)  NOT NULL DEFAULT '',
    IsLocked    BOOLEAN       NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The contracts that Where (alias R: a contract with its bank's name) selects.
CREATE PROCEDURE DM_spCredit_Find(IN `Where` TEXT)
BEGIN
    SET @DM_sql = CONCAT('SELECT R.* FROM (SELECT c.*, IFNULL(o.ObjectName1, '''') AS BankName FROM DM_tblCredit c ',
        'LEFT JOIN CL_tblObjectList o ON o.ObjectID = c.BankID) R ', IFNULL(`Where`, ''), ' ORDER BY R.CreditID');
    PREPARE DM_stmt FROM @DM_sql;
    EXECUTE DM_stmt;
    DEALLOCATE PREPARE DM_stmt;
END //

CREATE PROCEDURE DM_spCredit_Save(IN CreditID VARCHAR(50), IN AcctID VARCHAR(50), IN BankID VARCHAR(50), IN OrglID VARCHAR(10),
    IN OrglAmt DECIMAL(18,4), IN Date1 DATE, IN Date2 DATE, IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN IsLocked BOOLEAN,
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM DM_tblCredit x WHERE x.CreditID = CreditID) THEN
        INSERT INTO DM_tblCredit (CreditID, CreatorID) VALUES (CreditID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE DM_tblCredit c
       SET c.AcctID = IFNULL(AcctID, ''), c.BankID = IFNULL(BankID, ''), c.OrglID = IFNULL(OrglID, 'VND'), c.OrglAmt = IFNULL(OrglAmt, 0),
           c.Date1 = Date1, c.Date2 = Date2, c.Memo1 = IFNULL(Memo1, ''), c.Memo2 = IFNULL(Memo2, ''), c.IsLocked = IFNULL(IsLocked, 0)
     WHERE c.CreditID = CreditID;
END //

CREATE PROCEDURE DM_spCredit_Del(IN MenuID VARCHAR(20), IN CreditID VARCHAR(50), IN UserID VARCHAR(20))
BEGIN
    DELETE c FROM DM_tblCredit c WHERE c.CreditID = CreditID;
END //

CREATE PROCEDURE DM_spCredit_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('DM_tblCredit', 'CreditID', CreatorID, OutputName);
END //

DELIMITER ;

-- DM setup (DM_clsSetup): one header row (SELECT TOP(1) * FROM DM_tblSetup) and the debt accounts with their due days.

CREATE TABLE DM_tblSetup (
    IsDenyTerm  BOOLEAN      NOT NULL DEFAULT 0,
    iPrmDay     INT          NOT NULL DEFAULT 0,
    iDenySM1    INT          NOT NULL DEFAULT -1,
    iDenySM2    INT          NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE DM_tblSetupAcct (
    AccountID   VARCHAR(50)  NOT NULL PRIMARY KEY,
    iDueDebt    INT          NOT NULL DEFAULT 0
);

DELIMITER //

CREATE PROCEDURE DM_spSetup_Load()
BEGIN
    SELECT s.AccountID, IFNULL(a.AccountName1, '') AS AccountName, s.iDueDebt
      FROM DM_tblSetupAcct s LEFT JOIN CL_tblAccountList a ON a.AccountID = s.AccountID
     ORDER BY s.AccountID;
END //

-- IsSub 0 replaces the header and clears the accounts; IsSub 1 adds one account row.
CREATE PROCEDURE DM_spSetup_Save(IN DebtAcctID VARCHAR(50), IN iDueDebt INT, IN IsDenyTerm BOOLEAN, IN iPrmDay INT, IN iDenySM1 INT,
    IN iDenySM2 INT, IN IsSub BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF IFNULL(IsSub, 0) = 0 THEN
        DELETE s FROM DM_tblSetup s;
        DELETE a FROM DM_tblSetupAcct a;
        INSERT INTO DM_tblSetup (IsDenyTerm, iPrmDay, iDenySM1, iDenySM2, CreatorID)
        VALUES (IFNULL(IsDenyTerm, 0), IFNULL(iPrmDay, 0), IFNULL(iDenySM1, -1), IFNULL(iDenySM2, 0), IFNULL(CreatorID, ''));
    ELSE
        REPLACE INTO DM_tblSetupAcct (AccountID, iDueDebt) VALUES (DebtAcctID, IFNULL(iDueDebt, 0));
    END IF;
END //

DELIMITER ;

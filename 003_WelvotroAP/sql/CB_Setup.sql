-- CB setup (CB_clsSetup): the cash accounts and whether each is a credit account.

CREATE TABLE CB_tblSetup (
    AccountID   VARCHAR(50)  NOT NULL PRIMARY KEY,
    IsCredit    BOOLEAN      NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- CashAcctID '' or '%': every account.
CREATE PROCEDURE CB_spSetup_Load(IN CashAcctID VARCHAR(50))
BEGIN
    SELECT s.AccountID, IFNULL(a.AccountName1, '') AS AccountName, s.IsCredit
      FROM CB_tblSetup s LEFT JOIN CL_tblAccountList a ON a.AccountID = s.AccountID
     WHERE IFNULL(CashAcctID, '') IN ('', '%') OR s.AccountID = CashAcctID
     ORDER BY s.AccountID;
END //

CREATE PROCEDURE CB_spSetup_Save(IN CashAcctID VARCHAR(50), IN IsCredit BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    REPLACE INTO CB_tblSetup (AccountID, IsCredit, CreatorID) VALUES (CashAcctID, IFNULL(IsCredit, 0), IFNULL(CreatorID, ''));
END //

DELIMITER ;

-- The approvers of each branch and transaction, with their amount limit and level (AD_clsApproval, AD_frmApproval).

CREATE TABLE AD_tblApproval (
    MRowID      VARCHAR(40)   NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)   NOT NULL DEFAULT '',
    TransID     VARCHAR(10)   NOT NULL DEFAULT '',
    UserID      VARCHAR(20)   NOT NULL DEFAULT '',
    AmtMax      DECIMAL(18,2) NOT NULL DEFAULT 0,
    iLevel      TINYINT UNSIGNED NOT NULL DEFAULT 0,
    IsOver      BOOLEAN       NOT NULL DEFAULT 0,
    Remark      VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (BranchID, TransID)
);

DELIMITER //

CREATE PROCEDURE AD_spApproval_Load(IN TransID VARCHAR(10), IN BranchID VARCHAR(10))
BEGIN
    SELECT a.MRowID, a.BranchID, a.TransID, a.UserID, IFNULL(u.UserName, '') AS UserName, a.AmtMax, a.iLevel, a.IsOver, a.Remark
      FROM AD_tblApproval a LEFT JOIN AD_tblUserList u ON u.UserID = a.UserID
     WHERE a.BranchID = BranchID AND a.TransID = TransID
     ORDER BY a.iLevel, a.AmtMax, a.UserID;
END //

-- One grid row (the screen deletes the old list first); a row without a user is skipped.
CREATE PROCEDURE AD_spApproval_Save(IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN UserID VARCHAR(20), IN AmtMax DECIMAL(18,2),
    IN iLevel TINYINT, IN IsOver BOOLEAN, IN Remark VARCHAR(250), IN RowState VARCHAR(20))
BEGIN
    IF IFNULL(RowState, '') <> 'Deleted' AND IFNULL(UserID, '') <> '' THEN
        INSERT INTO AD_tblApproval (MRowID, BranchID, TransID, UserID, AmtMax, iLevel, IsOver, Remark)
        VALUES (UUID(), IFNULL(BranchID, ''), IFNULL(TransID, ''), UserID, IFNULL(AmtMax, 0), IFNULL(iLevel, 0), IFNULL(IsOver, 0), IFNULL(Remark, ''));
    END IF;
END //

CREATE PROCEDURE AD_spApproval_Del(IN BranchID VARCHAR(10), IN TransID VARCHAR(10))
BEGIN
    DELETE a FROM AD_tblApproval a WHERE a.BranchID = BranchID AND a.TransID = TransID;
END //

DELIMITER ;

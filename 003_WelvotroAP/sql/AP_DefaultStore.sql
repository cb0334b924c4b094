-- Each user's default store per item group for a document (AP_frmDefaultStore, AP_clsDefaultStore.DefaultSet).

CREATE TABLE AP_tblDefaultStore (
    RowID       INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    UserID      VARCHAR(20)  NOT NULL,
    TransID     VARCHAR(10)  NOT NULL,
    BranchID    VARCHAR(10)  NOT NULL,
    ItemGrpID   VARCHAR(50)  NOT NULL,
    StoreID     VARCHAR(50)  NOT NULL DEFAULT '',
    UNIQUE KEY (UserID, TransID, BranchID, ItemGrpID)
);

DELIMITER //

-- IsFull: every item group with its store ('' when none is set); otherwise only the groups that have one.
CREATE PROCEDURE AP_spDefaultStore_Load(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN BranchID VARCHAR(10), IN IsFull BOOLEAN)
BEGIN
    SELECT IFNULL(CAST(d.RowID AS CHAR), '') AS RowID, g.ItemGrpID, g.ItemGrpName1 AS ItemGrpName, IFNULL(d.StoreID, '') AS StoreID
      FROM CL_tblItemGrp g
      LEFT JOIN AP_tblDefaultStore d ON d.ItemGrpID = g.ItemGrpID AND d.UserID = UserID AND d.TransID = TransID AND d.BranchID = BranchID
     WHERE IFNULL(IsFull, 0) = 1 OR IFNULL(d.StoreID, '') <> ''
     ORDER BY g.ItemGrpID;
END //

CREATE PROCEDURE AP_spDefaultStore_Save(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN BranchID VARCHAR(10), IN RowID VARCHAR(20),
    IN ItemGrpID VARCHAR(50), IN StoreID VARCHAR(50))
BEGIN
    INSERT INTO AP_tblDefaultStore (UserID, TransID, BranchID, ItemGrpID, StoreID)
    VALUES (IFNULL(UserID, ''), IFNULL(TransID, ''), IFNULL(BranchID, ''), IFNULL(ItemGrpID, ''), IFNULL(StoreID, ''))
    ON DUPLICATE KEY UPDATE StoreID = VALUES(StoreID);
END //

DELIMITER ;

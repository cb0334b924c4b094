-- The debt documents' delete, Excel import (DM_clsDebtList) and promised payment dates (DM_frmDebtPrm); the table and its find and
-- save stand in AP's sql (DM_DebtList.sql).

CREATE TABLE DM_tblDebtPrm (
    DebtID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    PrmDate     DATE         NULL,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- A document that journal lines still carry stays.
CREATE PROCEDURE DM_spDebtList_Del(IN MenuID VARCHAR(20), IN DebtID VARCHAR(20), IN RefID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM GA_tblEntryDetail d WHERE d.DebtID = DebtID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Chứng từ công nợ đã có bút toán, không xóa được.';
    END IF;
    DELETE p FROM DM_tblDebtPrm p WHERE p.DebtID = DebtID;
    DELETE b FROM DM_tblDebtBal b WHERE b.DebtID = DebtID;
    DELETE l FROM DM_tblDebtList l WHERE l.DebtID = DebtID;
END //

CREATE PROCEDURE DM_spDebtList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('DM_tblDebtList', 'DebtID', CreatorID, OutputName);
END //

CREATE PROCEDURE DM_spDebtList_Prm(IN DebtID VARCHAR(20), IN PrmDate DATE, IN CreatorID VARCHAR(20))
BEGIN
    REPLACE INTO DM_tblDebtPrm (DebtID, PrmDate, CreatorID) VALUES (DebtID, PrmDate, IFNULL(CreatorID, ''));
END //

DELIMITER ;

-- The interest rates of one debt document (DM_frmDebtInter, opened from a loan document of account 341x): each row is a rate that
-- holds from Date1 on (a day's rate, a 30-day rate and an overdue rate), shown with the document's number, date, object and remark.

CREATE TABLE DM_tblDebtInter (
    RowID       VARCHAR(20)   NOT NULL PRIMARY KEY,
    DebtID      VARCHAR(20)   NOT NULL DEFAULT '',
    Date1       DATE          NULL,
    InterDay    DECIMAL(18,6) NOT NULL DEFAULT 0,
    Inter30     DECIMAL(18,6) NOT NULL DEFAULT 0,
    InterMed    DECIMAL(18,6) NOT NULL DEFAULT 0,
    Remark      VARCHAR(250)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (DebtID)
);

DELIMITER //

CREATE PROCEDURE DM_spDebtInter_Get(IN DebtID VARCHAR(20))
BEGIN
    SELECT r.RowID, r.DebtID, r.Date1, r.InterDay, r.Inter30, r.InterMed, r.Remark, l.RefID, l.DebtDate,
           IFNULL(o.ObjectName1, '') AS ObjectName1, l.InvRemark, r.CreatorID
      FROM DM_tblDebtInter r
      JOIN DM_tblDebtList l ON l.DebtID = r.DebtID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.DebtObjID
     WHERE r.DebtID = DebtID
     ORDER BY r.Date1;
END //

-- iSave 2 adds a rate (a new RowID when RowID is empty), 3 changes the one of RowID; one rate a date for a document.
CREATE PROCEDURE DM_spDebtInter_Save(IN RowID VARCHAR(20), IN DebtID VARCHAR(20), IN Date1 DATE, IN InterDay DECIMAL(18,6),
    IN Inter30 DECIMAL(18,6), IN InterMed DECIMAL(18,6), IN Remark VARCHAR(250), IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF EXISTS (SELECT 1 FROM DM_tblDebtInter r WHERE r.DebtID = DebtID AND r.Date1 = Date1 AND r.RowID <> vID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Ngày áp dụng lãi suất bị trùng.';
    END IF;
    IF iSave = 2 OR vID = '' THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO DM_tblDebtInter (RowID, DebtID, CreatorID) VALUES (vID, DebtID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE DM_tblDebtInter r
       SET r.Date1 = Date1, r.InterDay = IFNULL(InterDay, 0), r.Inter30 = IFNULL(Inter30, 0), r.InterMed = IFNULL(InterMed, 0),
           r.Remark = IFNULL(Remark, '')
     WHERE r.RowID = vID;
END //

CREATE PROCEDURE DM_spDebtInter_Del(IN RowID VARCHAR(20), IN DebtID VARCHAR(20), IN CreatorID VARCHAR(20))
BEGIN
    DELETE r FROM DM_tblDebtInter r WHERE r.RowID = RowID AND r.DebtID = DebtID;
END //

DELIMITER ;

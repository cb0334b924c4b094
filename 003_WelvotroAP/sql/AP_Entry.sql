-- A document's number, status and approvals, for every module's documents (AP_EntryBar over AP_clsEntryBar, AP_frmReID,
-- AP_frmEntryClose): AP_tblEntryMap names, per TransID, the table that holds the documents (keyed by MRowID, with TransID,
-- Memo1, iApp, iClosed, CreatorID, CreatedDate) and its number and date columns. A part adds a row for each of its documents.

CREATE TABLE AP_tblEntryMap (
    TransID   VARCHAR(10) NOT NULL PRIMARY KEY,
    TblName   VARCHAR(64) NOT NULL,
    IDName    VARCHAR(64) NOT NULL,
    DateName  VARCHAR(64) NOT NULL
);

CREATE TABLE AP_tblApprovedLog (
    iRowID      INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    TransID     VARCHAR(10)  NOT NULL DEFAULT '',
    MRowID      VARCHAR(20)  NOT NULL,
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    iApp        TINYINT      NOT NULL DEFAULT 0,
    TaskText    VARCHAR(500) NOT NULL DEFAULT '',
    AssignTo    VARCHAR(20)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (MRowID)
);

DELIMITER //

-- The document's number, date, memo, approval and closing status, creator (no map row for TransID: no row).
CREATE PROCEDURE AP_spEntryBar_Get(IN TransID VARCHAR(10), IN UserID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    DECLARE t VARCHAR(64); DECLARE k VARCHAR(64); DECLARE d VARCHAR(64);
    SELECT m.TblName, m.IDName, m.DateName INTO t, k, d FROM AP_tblEntryMap m WHERE m.TransID = TransID;
    IF t IS NULL THEN
        SELECT '' AS MRowID, '' AS DocumentID, NULL AS DocumentDate, '' AS Memo1, 0 AS iApp, 0 AS iClosed, '' AS CreatorID,
               NULL AS CreatedDate FROM DUAL WHERE 1 = 0;
    ELSE
        SET @AP_sql = CONCAT('SELECT e.MRowID, e.`', k, '` AS DocumentID, e.`', d, '` AS DocumentDate, e.Memo1, e.iApp, e.iClosed, ',
                             'e.CreatorID, e.CreatedDate FROM `', t, '` e WHERE e.MRowID = ?');
        SET @AP_m = MRowID;
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_m; DEALLOCATE PREPARE AP_stmt;
    END IF;
END //

-- iClosed: 0 open, 2 closed.
CREATE PROCEDURE AP_spEntryBar_Set(IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN EntryID VARCHAR(50), IN iClosed TINYINT)
BEGIN
    DECLARE t VARCHAR(64);
    SELECT m.TblName INTO t FROM AP_tblEntryMap m WHERE m.TransID = TransID;
    IF t IS NOT NULL THEN
        SET @AP_sql = CONCAT('UPDATE `', t, '` e SET e.iClosed = ? WHERE e.MRowID = ?');
        SET @AP_c = IFNULL(iClosed, 0), @AP_m = MRowID;
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_c, @AP_m; DEALLOCATE PREPARE AP_stmt;
    END IF;
END //

-- Closes (or opens) the documents picked under SessionID (CZ_tblSelectedList).
CREATE PROCEDURE AP_spEntryBar_Close(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN iClosed TINYINT, IN UserID VARCHAR(20))
BEGIN
    DECLARE t VARCHAR(64);
    SELECT m.TblName INTO t FROM AP_tblEntryMap m WHERE m.TransID = TransID;
    IF t IS NOT NULL THEN
        SET @AP_sql = CONCAT('UPDATE `', t, '` e SET e.iClosed = ? WHERE e.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?)');
        SET @AP_c = IFNULL(iClosed, 0), @AP_s = SessionID;
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_c, @AP_s; DEALLOCATE PREPARE AP_stmt;
    END IF;
END //

-- The documents of TransID numbered EntryID2 (AP_frmReID's duplicate check).
CREATE PROCEDURE AP_spEntryID_Get(IN TransID VARCHAR(10), IN EntryID2 VARCHAR(50))
BEGIN
    DECLARE t VARCHAR(64); DECLARE k VARCHAR(64);
    SELECT m.TblName, m.IDName INTO t, k FROM AP_tblEntryMap m WHERE m.TransID = TransID;
    IF t IS NULL THEN
        SELECT '' AS MRowID FROM DUAL WHERE 1 = 0;
    ELSE
        SET @AP_sql = CONCAT('SELECT e.MRowID FROM `', t, '` e WHERE e.TransID = ? AND e.`', k, '` = ?');
        SET @AP_t = TransID, @AP_e = EntryID2;
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_t, @AP_e; DEALLOCATE PREPARE AP_stmt;
    END IF;
END //

-- Renumbers the document MRowID from EntryID1 to EntryID2.
CREATE PROCEDURE AP_spEntryID_Set(IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN EntryID1 VARCHAR(50), IN EntryID2 VARCHAR(50), IN UserID VARCHAR(20))
BEGIN
    DECLARE t VARCHAR(64); DECLARE k VARCHAR(64);
    SELECT m.TblName, m.IDName INTO t, k FROM AP_tblEntryMap m WHERE m.TransID = TransID;
    IF t IS NOT NULL THEN
        SET @AP_sql = CONCAT('UPDATE `', t, '` e SET e.`', k, '` = ? WHERE e.MRowID = ? AND e.`', k, '` = ?');
        SET @AP_e2 = EntryID2, @AP_m = MRowID, @AP_e1 = EntryID1;
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_e2, @AP_m, @AP_e1; DEALLOCATE PREPARE AP_stmt;
    END IF;
END //

CREATE PROCEDURE AP_spApprovedLog_Get(IN MRowID VARCHAR(20))
BEGIN
    SELECT a.iRowID, a.TransID, a.MRowID, a.iApp, a.TaskText, a.AssignTo, a.CreatorID, IFNULL(u.UserName, '') AS CreatorName, a.CreatedDate
      FROM AP_tblApprovedLog a LEFT JOIN AD_tblUserList u ON u.UserID = a.CreatorID
     WHERE a.MRowID = MRowID ORDER BY a.iRowID;
END //

-- An approval step (iAppSave) on the document: logged, and the document's iApp takes it.
CREATE PROCEDURE AP_spApprovedLog_Save(IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN iAppSave TINYINT,
    IN TaskText VARCHAR(500), IN AssignTo VARCHAR(20), IN CreatorID VARCHAR(20))
BEGIN
    DECLARE t VARCHAR(64);
    INSERT INTO AP_tblApprovedLog (TransID, MRowID, BranchID, iApp, TaskText, AssignTo, CreatorID)
    VALUES (IFNULL(TransID, ''), MRowID, IFNULL(BranchID, ''), IFNULL(iAppSave, 0), IFNULL(TaskText, ''), IFNULL(AssignTo, ''), IFNULL(CreatorID, ''));
    SELECT m.TblName INTO t FROM AP_tblEntryMap m WHERE m.TransID = TransID;
    IF t IS NOT NULL THEN
        SET @AP_sql = CONCAT('UPDATE `', t, '` e SET e.iApp = ? WHERE e.MRowID = ?');
        SET @AP_a = IFNULL(iAppSave, 0), @AP_m = MRowID;
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_a, @AP_m; DEALLOCATE PREPARE AP_stmt;
    END IF;
END //

-- Takes the document back to not approved (iApp 0).
CREATE PROCEDURE AP_spApprovedLog_Set(IN TransID VARCHAR(10), IN BranchID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    DECLARE t VARCHAR(64);
    SELECT m.TblName INTO t FROM AP_tblEntryMap m WHERE m.TransID = TransID;
    IF t IS NOT NULL THEN
        SET @AP_sql = CONCAT('UPDATE `', t, '` e SET e.iApp = 0 WHERE e.MRowID = ?');
        SET @AP_m = MRowID;
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_m; DEALLOCATE PREPARE AP_stmt;
    END IF;
END //

DELIMITER ;

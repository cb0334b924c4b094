-- A document's number, status and approvals, for every module's documents (AP_EntryBar over AP_clsEntryBar, AP_frmReID,
-- AP_frmEntryClose): AP_tblEntryMap names, per TransID, the table that holds the documents (keyed by MRowID, with TransID,
-- Memo1, iApp, iClosed, CreatorID, CreatedDate) and its number and date columns. A part adds a row for each of its documents;
-- ProgrFn names the part's function (MRowID) that gives how far such a document is carried out, in percent, where it tracks it.

CREATE TABLE AP_tblEntryMap (
    TransID   VARCHAR(10) NOT NULL PRIMARY KEY,
    TblName   VARCHAR(64) NOT NULL,
    IDName    VARCHAR(64) NOT NULL,
    DateName  VARCHAR(64) NOT NULL,
    ProgrFn   VARCHAR(64) NOT NULL DEFAULT ''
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

-- A document's state as the lists colour it (AP_iColor) and the dashboard's tiles count it: 0 closed, 2 awaiting approval (iApp
-- below 3), and of the approved by its due date 3 not yet due, 4 due today, 5 overdue; 0 with no due date.
CREATE FUNCTION AP_fnDueColor(iClosed TINYINT, iApp TINYINT, DueDate DATE) RETURNS TINYINT
BEGIN
    RETURN CASE WHEN iClosed <> 0 THEN 0 WHEN iApp < 3 THEN 2 WHEN DueDate > CURDATE() THEN 3 WHEN DueDate = CURDATE() THEN 4
                WHEN DueDate < CURDATE() THEN 5 ELSE 0 END;
END //

-- The document's number, date, memo, approval and closing status, creator (no map row for TransID: no row), and UserID's part in
-- its approval (AP_frmApproval): IsMnger (manages the creator), iUserLevel (level in AD_tblApproval), iUserApp (0 no approver,
-- 1 may approve, 2 has approved), ProgrPer (how far the document is carried out, by the map's ProgrFn; not tracked, 0).
CREATE PROCEDURE AP_spEntryBar_Get(IN TransID VARCHAR(10), IN UserID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    DECLARE t VARCHAR(64); DECLARE k VARCHAR(64); DECLARE d VARCHAR(64); DECLARE f VARCHAR(64);
    SELECT m.TblName, m.IDName, m.DateName, m.ProgrFn INTO t, k, d, f FROM AP_tblEntryMap m WHERE m.TransID = TransID;
    IF t IS NULL THEN
        SELECT '' AS MRowID, '' AS DocumentID, NULL AS DocumentDate, '' AS Memo1, 0 AS iApp, 0 AS iClosed, '' AS CreatorID,
               NULL AS CreatedDate, 0 AS IsMnger, 0 AS iUserLevel, 0 AS iUserApp, 0 AS ProgrPer FROM DUAL WHERE 1 = 0;
    ELSE
        DROP TEMPORARY TABLE IF EXISTS AP_tmpEntryBar;
        SET @AP_sql = CONCAT('CREATE TEMPORARY TABLE AP_tmpEntryBar AS SELECT e.MRowID, e.`', k, '` AS DocumentID, e.`', d, '` AS DocumentDate, ',
                             'e.Memo1, e.iApp, e.iClosed, e.CreatorID, e.CreatedDate FROM `', t, '` e WHERE e.MRowID = ?');
        SET @AP_m = MRowID;
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_m; DEALLOCATE PREPARE AP_stmt;
        SET @AP_p = 0;
        IF f <> '' THEN
            SET @AP_sql = CONCAT('SELECT IFNULL(`', f, '`(?), 0) INTO @AP_p');
            PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_m; DEALLOCATE PREPARE AP_stmt;
        END IF;
        SELECT b.*, EXISTS (SELECT 1 FROM AD_tblUserMng g WHERE g.MngerID = UserID AND g.UserID = b.CreatorID) AS IsMnger,
               IFNULL(a.iLevel, 0) AS iUserLevel,
               CASE WHEN a.iLevel IS NULL THEN 0
                    WHEN (SELECT l.iApp FROM AP_tblApprovedLog l WHERE l.MRowID = b.MRowID AND l.CreatorID = UserID ORDER BY l.iRowID DESC LIMIT 1) = 1 THEN 2
                    ELSE 1 END AS iUserApp,
               @AP_p AS ProgrPer
          FROM AP_tmpEntryBar b
          LEFT JOIN (SELECT MAX(p.iLevel) AS iLevel FROM AD_tblApproval p WHERE p.TransID = TransID AND p.UserID = UserID) a ON a.iLevel IS NOT NULL;
        DROP TEMPORARY TABLE AP_tmpEntryBar;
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

-- An approval step (iAppSave 1 approve, 0 withdraw, -1 reject) on the document, logged; the document's iApp then follows its
-- log (AP_spApprovedLog_Set).
CREATE PROCEDURE AP_spApprovedLog_Save(IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN BranchID VARCHAR(10), IN iAppSave TINYINT,
    IN TaskText VARCHAR(500), IN AssignTo VARCHAR(20), IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO AP_tblApprovedLog (TransID, MRowID, BranchID, iApp, TaskText, AssignTo, CreatorID)
    VALUES (IFNULL(TransID, ''), MRowID, IFNULL(BranchID, ''), IFNULL(iAppSave, 0), IFNULL(TaskText, ''), IFNULL(AssignTo, ''), IFNULL(CreatorID, ''));
    CALL AP_spApprovedLog_Set(TransID, BranchID, MRowID);
END //

-- Sets the document's iApp (1 pending, 2 in approval, 3 approved) from its approval log (btniApp, and each step): approved once
-- an approver of the top level of AD_tblApproval has approved (each approver's last step counts), or when the type needs no
-- approval (AD_tblTransSetup.IsApp off); pending when the last step was a rejection or no approval stands.
CREATE PROCEDURE AP_spApprovedLog_Set(IN TransID VARCHAR(10), IN BranchID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    DECLARE t VARCHAR(64);
    DECLARE topLevel, doneLevel, lastApp INT;
    SELECT MAX(p.iLevel) INTO topLevel FROM AD_tblApproval p WHERE p.TransID = TransID;
    SELECT MAX(IFNULL((SELECT MAX(p.iLevel) FROM AD_tblApproval p WHERE p.TransID = TransID AND p.UserID = l.CreatorID), 0)) INTO doneLevel
      FROM AP_tblApprovedLog l
     WHERE l.MRowID = MRowID AND l.iApp = 1
       AND l.iRowID = (SELECT MAX(z.iRowID) FROM AP_tblApprovedLog z WHERE z.MRowID = l.MRowID AND z.CreatorID = l.CreatorID);
    SELECT l.iApp INTO lastApp FROM AP_tblApprovedLog l WHERE l.MRowID = MRowID ORDER BY l.iRowID DESC LIMIT 1;
    SELECT m.TblName INTO t FROM AP_tblEntryMap m WHERE m.TransID = TransID;
    IF t IS NOT NULL THEN
        SET @AP_sql = CONCAT('UPDATE `', t, '` e SET e.iApp = ? WHERE e.MRowID = ?');
        SET @AP_a = CASE WHEN NOT IFNULL((SELECT s.IsApp FROM AD_tblTransSetup s WHERE s.TransID = TransID), TRUE) THEN 3
                         WHEN lastApp < 0 OR doneLevel IS NULL THEN 1 WHEN doneLevel >= IFNULL(topLevel, 0) THEN 3 ELSE 2 END,
            @AP_m = MRowID;
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_a, @AP_m; DEALLOCATE PREPARE AP_stmt;
    END IF;
END //

DELIMITER ;

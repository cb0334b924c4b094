-- Automatic numbering rules (AP_clsAuto, AD's AP_frmAuto): a rule (AutoID, by default the transaction's TransID) and its parts in
-- order (iAuto: 1 data set, 2 branch, 3 transaction, 4 date as FixText says, 5 object, 6 bank account, 7 list, 9 custom code,
-- other: FixText itself; IsJoin: in the fixed part, IsRun: in the number). AD_clsTransAuto reads them and finds the last and
-- taken numbers of TransID's documents through AP_tblEntryMap (AP_Entry.sql).

CREATE TABLE AP_tblAuto (
    AutoID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    AutoName    VARCHAR(200) NOT NULL DEFAULT '',
    IsFront     BOOLEAN      NOT NULL DEFAULT 0,
    iLenNo      TINYINT      NOT NULL DEFAULT 4,
    iLenFull    TINYINT      NOT NULL DEFAULT 12,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE AP_tblAutoDetail (
    RowID    INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    AutoID   VARCHAR(20)  NOT NULL,
    iAuto    TINYINT      NOT NULL DEFAULT 0,
    FixText  VARCHAR(10)  NOT NULL DEFAULT '',
    FixLen   TINYINT      NOT NULL DEFAULT 0,
    IsJoin   BOOLEAN      NOT NULL DEFAULT 1,
    IsRun    BOOLEAN      NOT NULL DEFAULT 1,
    iRow     TINYINT      NOT NULL DEFAULT 0,
    UNIQUE KEY (AutoID, iRow)
);

DELIMITER //

CREATE PROCEDURE AP_spAuto_Find(IN `Where` TEXT)
BEGIN
    SET @AP_sql = CONCAT('SELECT * FROM (SELECT a.AutoID, a.AutoName, a.IsFront, a.iLenNo, a.iLenFull, a.CreatorID, a.CreatedDate ',
                         'FROM AP_tblAuto a) t ', IFNULL(`Where`, ''), ' ORDER BY t.AutoID');
    PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt; DEALLOCATE PREPARE AP_stmt;
END //

CREATE PROCEDURE AP_spAuto_Save(IN AutoID VARCHAR(20), IN AutoName VARCHAR(200), IN IsFront BOOLEAN, IN iLenNo TINYINT, IN iLenFull TINYINT,
    IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO AP_tblAuto (AutoID, AutoName, IsFront, iLenNo, iLenFull, CreatorID)
    VALUES (AutoID, IFNULL(AutoName, ''), IFNULL(IsFront, 0), IFNULL(iLenNo, 4), IFNULL(iLenFull, 12), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE AutoName = VALUES(AutoName), IsFront = VALUES(IsFront), iLenNo = VALUES(iLenNo), iLenFull = VALUES(iLenFull);
END //

CREATE PROCEDURE AP_spAuto_Del(IN AutoID VARCHAR(20))
BEGIN
    DELETE d FROM AP_tblAutoDetail d WHERE d.AutoID = AutoID;
    DELETE a FROM AP_tblAuto a WHERE a.AutoID = AutoID;
END //

CREATE PROCEDURE AP_spAutoDetail_Load(IN AutoID VARCHAR(20))
BEGIN
    SELECT CAST(d.RowID AS CHAR) AS RowID, d.AutoID, d.iAuto, IFNULL(s.CodeName1, '') AS iAutoName, d.FixText, d.FixLen, d.IsJoin, d.IsRun, d.iRow
      FROM AP_tblAutoDetail d LEFT JOIN AP_tblSystemList s ON s.FilterID = 'iAuto' AND s.CodeID = CAST(d.iAuto AS CHAR)
     WHERE d.AutoID = AutoID ORDER BY d.iRow;
END //

-- Every part is sent on each save (RowState Deleted: the part is removed).
CREATE PROCEDURE AP_spAutoDetail_Save(IN AutoID VARCHAR(20), IN iAuto TINYINT, IN FixText VARCHAR(10), IN FixLen TINYINT, IN IsJoin BOOLEAN,
    IN IsRun BOOLEAN, IN iRow TINYINT, IN RowState VARCHAR(20))
BEGIN
    IF RowState = 'Deleted' THEN
        DELETE d FROM AP_tblAutoDetail d WHERE d.AutoID = AutoID AND d.iRow = iRow;
    ELSE
        INSERT INTO AP_tblAutoDetail (AutoID, iAuto, FixText, FixLen, IsJoin, IsRun, iRow)
        VALUES (AutoID, IFNULL(iAuto, 0), IFNULL(FixText, ''), IFNULL(FixLen, 0), IFNULL(IsJoin, 1), IFNULL(IsRun, 1), IFNULL(iRow, 0))
        ON DUPLICATE KEY UPDATE iAuto = VALUES(iAuto), FixText = VALUES(FixText), FixLen = VALUES(FixLen), IsJoin = VALUES(IsJoin), IsRun = VALUES(IsRun);
    END IF;
END //

CREATE PROCEDURE AD_spTransAuto_Get(IN TransID VARCHAR(10))
BEGIN
    SELECT a.AutoID, a.IsFront, a.iLenNo, a.iLenFull FROM AP_tblAuto a WHERE a.AutoID = TransID;
END //

-- The last number of TransID's documents that begins (IsFront: ends) with FixedID.
CREATE PROCEDURE AD_spTransAuto_Max(IN TransID VARCHAR(10), IN FixedID VARCHAR(50), IN IsFront BOOLEAN)
BEGIN
    DECLARE t VARCHAR(64); DECLARE k VARCHAR(64);
    SELECT m.TblName, m.IDName INTO t, k FROM AP_tblEntryMap m WHERE m.TransID = TransID;
    IF t IS NULL THEN
        SELECT '' AS LastID FROM DUAL WHERE 1 = 0;
    ELSE
        SET @AP_sql = CONCAT('SELECT e.`', k, '` AS LastID FROM `', t, '` e WHERE e.TransID = ? AND ',
                             IF(IsFront, 'RIGHT', 'LEFT'), '(e.`', k, '`, CHAR_LENGTH(?)) = ? ORDER BY CHAR_LENGTH(e.`', k, '`) DESC, 1 DESC LIMIT 1');
        SET @AP_t = TransID, @AP_f = IFNULL(FixedID, '');
        PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_t, @AP_f, @AP_f; DEALLOCATE PREPARE AP_stmt;
    END IF;
END //

CREATE PROCEDURE AD_spTransAuto_Dup(IN TransID VARCHAR(10), IN DocID VARCHAR(50))
BEGIN
    CALL AP_spEntryID_Get(TransID, DocID);
END //

DELIMITER ;

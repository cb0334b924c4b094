-- Inspection slips (QC_clsCheck): header, the checked items and the defects found on them.

CREATE TABLE QC_tblCheck (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    CheckID     VARCHAR(50)      NOT NULL DEFAULT '',
    CheckDate   DATE             NULL,
    Memo1       VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)     NOT NULL DEFAULT '',
    TransRS     VARCHAR(10)      NOT NULL DEFAULT '',
    QCModeID    VARCHAR(50)      NOT NULL DEFAULT '',
    StandardID  VARCHAR(50)      NOT NULL DEFAULT '',
    ObjectID    VARCHAR(50)      NOT NULL DEFAULT '',
    StaffID     VARCHAR(50)      NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    TransID     VARCHAR(10)      NOT NULL DEFAULT 'QC',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (CheckID)
);

-- Lines staged by a save carry its SessionID and an empty MRowID until the header save takes them.
-- RowID is the line's key that the defects name as PRowID.
CREATE TABLE QC_tblCheckItem (
    iRowID    INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    RowID     VARCHAR(20)   NOT NULL DEFAULT '',
    ViewI3ID  VARCHAR(100)  NOT NULL DEFAULT '',
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1RS  DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1CK  DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1ER  DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1OK  DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1PS  DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1DM  DECIMAL(18,4) NOT NULL DEFAULT 0,
    SOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    POMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    MOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    GAMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    KEY (MRowID),
    KEY (SessionID)
);

CREATE TABLE QC_tblCheckDetail (
    RowID     INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID VARCHAR(20)   NOT NULL DEFAULT '',
    PRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    MachineID VARCHAR(50)   NOT NULL DEFAULT '',
    EmpRowID  VARCHAR(50)   NOT NULL DEFAULT '',
    ErrorID   VARCHAR(50)   NOT NULL DEFAULT '',
    iErrorCK  DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID),
    KEY (SessionID)
);

DELIMITER //

-- The slips of TransID (QC); A holds the user's right on each slip's branch (the list's Except reads A.iSPC).
CREATE PROCEDURE QC_spCheck_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @QC_user = IFNULL(UserID, ''), @QC_trans = IFNULL(TransID, '');
    SET @QC_sql = CONCAT('SELECT Q.* FROM (SELECT c.MRowID, c.CheckID, c.CheckDate, DATE_FORMAT(c.CheckDate, ''%Y/%m'') AS PeriodID, ',
        'c.Memo1, c.Memo2, c.TransRS, c.QCModeID, IFNULL(m.QCModeName1, '''') AS QCModeName1, c.StandardID, ',
        'IFNULL(s.StandardName1, '''') AS StandardName1, c.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, c.StaffID, ',
        'IFNULL(f.ObjectName1, '''') AS StaffName, c.BranchID, c.iApp, c.iClosed, c.CreatorID, c.CreatedDate, ',
        '(SELECT IFNULL(SUM(i.QtyUM1CK), 0) FROM QC_tblCheckItem i WHERE i.MRowID = c.MRowID) AS QtyUM1CK, ',
        '(SELECT IFNULL(SUM(i.QtyUM1ER), 0) FROM QC_tblCheckItem i WHERE i.MRowID = c.MRowID) AS QtyUM1ER ',
        'FROM QC_tblCheck c LEFT JOIN QC_tblQCMode m ON m.QCModeID = c.QCModeID LEFT JOIN QC_tblStandard s ON s.StandardID = c.StandardID ',
        'LEFT JOIN CL_tblObjectList o ON o.ObjectID = c.ObjectID LEFT JOIN CL_tblObjectList f ON f.ObjectID = c.StaffID) Q ',
        'LEFT JOIN (SELECT a.BranchID AS aBranchID, a.iSPC FROM AD_tblMenuAllow a WHERE a.UserID = ? AND a.MenuID = ?) A ON A.aBranchID = Q.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY Q.CheckDate, Q.CheckID');
    PREPARE QC_stmt FROM @QC_sql;
    EXECUTE QC_stmt USING @QC_user, @QC_trans;
    DEALLOCATE PREPARE QC_stmt;
END //

-- Saves the header (a new one gets its key, an empty number the next QCyymm#### one) and puts the lines
-- staged under SessionID in place of the old ones, keeping the item codes of lines saved before under the same RowID.
CREATE PROCEDURE QC_spCheck_Save(IN MRowID VARCHAR(20), IN CheckID VARCHAR(50), IN CheckDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN TransRS VARCHAR(10), IN QCModeID VARCHAR(50), IN StandardID VARCHAR(50), IN ObjectID VARCHAR(50),
    IN StaffID VARCHAR(50), IN BranchID VARCHAR(10), IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vNo VARCHAR(50) DEFAULT IFNULL(CheckID, '');
    DECLARE vPre VARCHAR(10) DEFAULT CONCAT('QC', DATE_FORMAT(IFNULL(CheckDate, CURDATE()), '%y%m'));
    IF vNo = '' THEN
        SELECT CONCAT(vPre, LPAD(IFNULL(MAX(CAST(SUBSTRING(c.CheckID, 7) AS UNSIGNED)), 0) + 1, 4, '0')) INTO vNo
          FROM QC_tblCheck c WHERE c.CheckID LIKE CONCAT(vPre, '%');
    END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM QC_tblCheck c WHERE c.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO QC_tblCheck (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE QC_tblCheck c
       SET c.CheckID = vNo, c.CheckDate = CheckDate, c.Memo1 = IFNULL(Memo1, ''), c.Memo2 = IFNULL(Memo2, ''), c.TransRS = IFNULL(TransRS, ''),
           c.QCModeID = IFNULL(QCModeID, ''), c.StandardID = IFNULL(StandardID, ''), c.ObjectID = IFNULL(ObjectID, ''),
           c.StaffID = IFNULL(StaffID, ''), c.BranchID = IFNULL(BranchID, ''), c.iApp = IFNULL(iApp, 3)
     WHERE c.MRowID = vID;
    UPDATE QC_tblCheckItem n JOIN QC_tblCheckItem o ON o.MRowID = vID AND o.RowID = n.RowID
       SET n.ItemID = o.ItemID, n.ColorID = o.ColorID, n.SizeID = o.SizeID
     WHERE n.SessionID = SessionID AND n.MRowID = '' AND n.ItemID = '';
    DELETE i FROM QC_tblCheckItem i WHERE i.MRowID = vID;
    DELETE d FROM QC_tblCheckDetail d WHERE d.MRowID = vID;
    UPDATE QC_tblCheckItem i SET i.MRowID = vID, i.SessionID = '' WHERE i.SessionID = SessionID AND i.MRowID = '';
    UPDATE QC_tblCheckDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID AND d.MRowID = '';
    SELECT vID AS MRowID, vNo AS CheckID, TRUE AS IsReturn;
END //

CREATE PROCEDURE QC_spCheck_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE d FROM QC_tblCheckDetail d WHERE d.MRowID = MRowID;
    DELETE i FROM QC_tblCheckItem i WHERE i.MRowID = MRowID;
    DELETE c FROM QC_tblCheck c WHERE c.MRowID = MRowID;
END //

-- IsTemp 1 reads the lines staged under the session MRowID names.
CREATE PROCEDURE QC_spCheckItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.ViewI3ID, i.ItemID, IFNULL(c.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID, IFNULL(c.UMID1, '') AS UMID1,
           i.QtyUM1RS, i.QtyUM1CK, i.QtyUM1ER, i.QtyUM1OK, i.QtyUM1PS, i.QtyUM1DM, i.SOMRowID, i.MPMRowID, i.POMRowID, i.MOMRowID,
           i.GAMRowID, i.Remark1, i.Remark2, i.iRow
      FROM QC_tblCheckItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE (IFNULL(IsTemp, 0) = 0 AND i.MRowID = MRowID AND i.MRowID <> '')
        OR (IFNULL(IsTemp, 0) = 1 AND i.SessionID = MRowID AND i.MRowID = '')
     ORDER BY i.iRow, i.iRowID;
END //

-- The item, colour and size come from the line's ViewI3ID (item|colour|size).
CREATE PROCEDURE QC_spCheckItem_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN ViewI3ID VARCHAR(100), IN QtyUM1RS DECIMAL(18,4),
    IN QtyUM1CK DECIMAL(18,4), IN QtyUM1ER DECIMAL(18,4), IN QtyUM1OK DECIMAL(18,4), IN QtyUM1PS DECIMAL(18,4), IN QtyUM1DM DECIMAL(18,4),
    IN SOMRowID VARCHAR(20), IN MPMRowID VARCHAR(20), IN POMRowID VARCHAR(20), IN MOMRowID VARCHAR(20), IN GAMRowID VARCHAR(20),
    IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    INSERT INTO QC_tblCheckItem (SessionID, RowID, ViewI3ID, ItemID, ColorID, SizeID, QtyUM1RS, QtyUM1CK, QtyUM1ER, QtyUM1OK, QtyUM1PS, QtyUM1DM, SOMRowID, MPMRowID,
                                 POMRowID, MOMRowID, GAMRowID, Remark1, Remark2, iRow)
    VALUES (SessionID, IFNULL(RowID, ''), IFNULL(ViewI3ID, ''), SUBSTRING_INDEX(IFNULL(ViewI3ID, ''), '|', 1),
            IF(IFNULL(ViewI3ID, '') LIKE '%|%', SUBSTRING_INDEX(SUBSTRING_INDEX(ViewI3ID, '|', 2), '|', -1), ''),
            IF(IFNULL(ViewI3ID, '') LIKE '%|%|%', SUBSTRING_INDEX(ViewI3ID, '|', -1), ''), IFNULL(QtyUM1RS, 0), IFNULL(QtyUM1CK, 0), IFNULL(QtyUM1ER, 0),
            IFNULL(QtyUM1OK, 0), IFNULL(QtyUM1PS, 0), IFNULL(QtyUM1DM, 0), IFNULL(SOMRowID, ''), IFNULL(MPMRowID, ''), IFNULL(POMRowID, ''),
            IFNULL(MOMRowID, ''), IFNULL(GAMRowID, ''), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(iRow, 0));
END //

CREATE PROCEDURE QC_spCheckDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.PRowID, IFNULL(i.ItemID, '') AS ItemID, IFNULL(i.ColorID, '') AS ColorID, IFNULL(i.SizeID, '') AS SizeID,
           d.MachineID, d.EmpRowID, d.ErrorID, IFNULL(e.ErrorName1, '') AS ErrorName1, d.iErrorCK, d.Remark1, d.Remark2
      FROM QC_tblCheckDetail d
      LEFT JOIN QC_tblCheckItem i ON i.RowID = d.PRowID AND i.MRowID = d.MRowID AND i.SessionID = d.SessionID
      LEFT JOIN QC_tblErrorList e ON e.ErrorID = d.ErrorID
     WHERE (IFNULL(IsTemp, 0) = 0 AND d.MRowID = MRowID AND d.MRowID <> '')
        OR (IFNULL(IsTemp, 0) = 1 AND d.SessionID = MRowID AND d.MRowID = '')
     ORDER BY d.RowID;
END //

CREATE PROCEDURE QC_spCheckDetail_Save(IN SessionID VARCHAR(20), IN PRowID VARCHAR(20), IN MachineID VARCHAR(50), IN EmpRowID VARCHAR(50),
    IN ErrorID VARCHAR(50), IN iErrorCK DECIMAL(18,4), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250))
BEGIN
    INSERT INTO QC_tblCheckDetail (SessionID, PRowID, MachineID, EmpRowID, ErrorID, iErrorCK, Remark1, Remark2)
    VALUES (SessionID, IFNULL(PRowID, ''), IFNULL(MachineID, ''), IFNULL(EmpRowID, ''), IFNULL(ErrorID, ''), IFNULL(iErrorCK, 0),
            IFNULL(Remark1, ''), IFNULL(Remark2, ''));
END //

-- The defect lines of the Excel sheet that AP_ImportExcel saved as z<OutputName>_QC_tmpCheckDetail.
CREATE PROCEDURE QC_spCheckDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @QC_sql = CONCAT('SELECT 0 AS RowID, IFNULL(s.PRowID, '''') AS PRowID, IFNULL(s.ItemID, '''') AS ItemID, IFNULL(s.ColorID, '''') AS ColorID, ',
        'IFNULL(s.SizeID, '''') AS SizeID, IFNULL(s.MachineID, '''') AS MachineID, IFNULL(s.EmpRowID, '''') AS EmpRowID, ',
        'IFNULL(s.ErrorID, '''') AS ErrorID, IFNULL(e.ErrorName1, '''') AS ErrorName1, IFNULL(s.iErrorCK, 0) AS iErrorCK, ',
        'IFNULL(s.Remark1, '''') AS Remark1, IFNULL(s.Remark2, '''') AS Remark2 FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_QC_tmpCheckDetail'), '`', '``'), '` s LEFT JOIN QC_tblErrorList e ON e.ErrorID = s.ErrorID');
    PREPARE QC_stmt FROM @QC_sql;
    EXECUTE QC_stmt;
    DEALLOCATE PREPARE QC_stmt;
END //

-- The print rows (one a defect, or a line with none) of the slips picked under SessionID (CZ_tblSelectedList, Func.ListPrt):
-- z<OutputName>_QC_tmpCheck.
CREATE PROCEDURE QC_prtCheck(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SET @QC_tbl = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_QC_tmpCheck`');
    SET @QC_sql = CONCAT('DROP TABLE IF EXISTS ', @QC_tbl);
    PREPARE QC_stmt FROM @QC_sql; EXECUTE QC_stmt; DEALLOCATE PREPARE QC_stmt;
    SET @QC_sid = IFNULL(SessionID, '');
    SET @QC_sql = CONCAT('CREATE TABLE ', @QC_tbl, ' AS SELECT c.MRowID, c.CheckID, c.CheckDate, c.Memo1, c.Memo2, c.TransRS, c.QCModeID, ',
        'IFNULL(m.QCModeName1, '''') AS QCModeName1, c.StandardID, IFNULL(s.StandardName1, '''') AS StandardName1, c.ObjectID, ',
        'IFNULL(o.ObjectName1, '''') AS ObjectName1, c.StaffID, IFNULL(f.ObjectName1, '''') AS StaffName, c.BranchID, ',
        'i.RowID, i.ItemID, IFNULL(t.ItemName1, '''') AS ItemName1, i.ColorID, i.SizeID, IFNULL(t.UMID1, '''') AS UMID1, i.QtyUM1RS, ',
        'i.QtyUM1CK, i.QtyUM1ER, i.QtyUM1OK, i.QtyUM1PS, i.QtyUM1DM, i.Remark1, i.iRow, IFNULL(d.ErrorID, '''') AS ErrorID, ',
        'IFNULL(e.ErrorName1, '''') AS ErrorName1, IFNULL(d.iErrorCK, 0) AS iErrorCK, IFNULL(d.MachineID, '''') AS MachineID, ',
        'IFNULL(d.Remark1, '''') AS ErrorRemark FROM QC_tblCheck c JOIN QC_tblCheckItem i ON i.MRowID = c.MRowID ',
        'LEFT JOIN QC_tblCheckDetail d ON d.MRowID = c.MRowID AND d.PRowID = i.RowID LEFT JOIN QC_tblErrorList e ON e.ErrorID = d.ErrorID ',
        'LEFT JOIN QC_tblQCMode m ON m.QCModeID = c.QCModeID LEFT JOIN QC_tblStandard s ON s.StandardID = c.StandardID ',
        'LEFT JOIN CL_tblObjectList o ON o.ObjectID = c.ObjectID LEFT JOIN CL_tblObjectList f ON f.ObjectID = c.StaffID ',
        'LEFT JOIN CL_tblItemList t ON t.ItemID = i.ItemID ',
        'WHERE c.MRowID IN (SELECT z.MRowID FROM CZ_tblSelectedList z WHERE z.SessionID = ?) ORDER BY c.CheckID, i.iRow, d.RowID');
    PREPARE QC_stmt FROM @QC_sql; EXECUTE QC_stmt USING @QC_sid; DEALLOCATE PREPARE QC_stmt;
END //

DELIMITER ;

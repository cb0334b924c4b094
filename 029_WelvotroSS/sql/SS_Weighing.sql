-- Truck scale tickets (SS_clsWeighting in Class1.vb, SS_frmWeighing/1/2/Emp/Merge/Map, SS_prtWeighing): weighed in, weighed out, linked to GA documents.

CREATE TABLE SS_tblWeighing (
    mRowID      VARCHAR(20)   NOT NULL PRIMARY KEY,
    BranchID    VARCHAR(10)   NOT NULL DEFAULT '',
    DevCode     VARCHAR(50)   NOT NULL DEFAULT '',
    DevTruckID  VARCHAR(50)   NOT NULL DEFAULT '',
    DevShipNo   TINYINT UNSIGNED NOT NULL DEFAULT 0,
    DevDate     DATE          NOT NULL,
    DevDate1    DATETIME      NOT NULL,
    DevDate2    DATETIME      NULL,
    Weight1     DECIMAL(18,2) NOT NULL DEFAULT 0,
    Weight2     DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark      VARCHAR(500)  NOT NULL DEFAULT '',
    ObjectID    VARCHAR(50)   NOT NULL DEFAULT '',
    TruckName1  VARCHAR(250)  NOT NULL DEFAULT '',
    Driver      VARCHAR(250)  NOT NULL DEFAULT '',
    RegisterNo  VARCHAR(50)   NOT NULL DEFAULT '',
    IsScale     BOOLEAN       NOT NULL DEFAULT 0,
    MergeID     VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRow1ID   VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRow2ID   VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRow3ID   VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRow4ID   VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRow5ID   VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRow6ID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    EditorID    VARCHAR(20)   NOT NULL DEFAULT '',
    EditedDate  DATETIME      NULL
);

CREATE TABLE SS_tblWeighingMap (
    GAmRowID    VARCHAR(20)   NOT NULL PRIMARY KEY,
    TransGA     VARCHAR(10)   NOT NULL DEFAULT '',
    DWmRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    Weight3     DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark3     VARCHAR(500)  NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE PROCEDURE SS_spWeighing_Find(IN `Where` TEXT)
BEGIN
    SET @SS_sql = CONCAT('SELECT * FROM (SELECT w.mRowID, w.BranchID, w.DevCode, w.DevTruckID, w.DevShipNo, w.DevDate, w.DevDate1, w.DevDate2, ',
                         'w.Weight1, w.Weight2, ABS(w.Weight1 - w.Weight2) * (w.Weight2 <> 0) AS Weight, w.Remark, w.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, ',
                         'w.TruckName1, w.Driver, w.RegisterNo, w.IsScale, w.MergeID, w.EmpRow1ID, w.EmpRow2ID, w.EmpRow3ID, w.EmpRow4ID, w.EmpRow5ID, w.EmpRow6ID, ',
                         'IFNULL(e1.EmpID, '''') AS Emp1ID, IFNULL(e2.EmpID, '''') AS Emp2ID, IFNULL(e3.EmpID, '''') AS Emp3ID, ',
                         'IFNULL(e4.EmpID, '''') AS Emp4ID, IFNULL(e5.EmpID, '''') AS Emp5ID, IFNULL(e6.EmpID, '''') AS Emp6ID, ',
                         'w.CreatorID, w.CreatedDate, w.EditorID, w.EditedDate ',
                         'FROM SS_tblWeighing w LEFT JOIN CL_tblObjectList o ON o.ObjectID = w.ObjectID ',
                         'LEFT JOIN HR_tblEmpList e1 ON e1.EmpRowID = w.EmpRow1ID LEFT JOIN HR_tblEmpList e2 ON e2.EmpRowID = w.EmpRow2ID ',
                         'LEFT JOIN HR_tblEmpList e3 ON e3.EmpRowID = w.EmpRow3ID LEFT JOIN HR_tblEmpList e4 ON e4.EmpRowID = w.EmpRow4ID ',
                         'LEFT JOIN HR_tblEmpList e5 ON e5.EmpRowID = w.EmpRow5ID LEFT JOIN HR_tblEmpList e6 ON e6.EmpRowID = w.EmpRow6ID) W ', IFNULL(`Where`, ''), ' ORDER BY W.DevDate1 DESC');
    PREPARE SS_stmt FROM @SS_sql;
    EXECUTE SS_stmt;
    DEALLOCATE PREPARE SS_stmt;
END //

-- Weighing in: a new ticket numbered yymmdd + its day's sequence; IsReturn tells the caller it was written.
CREATE PROCEDURE SS_spWeighing_Save1(IN BranchID VARCHAR(10), IN DevCode VARCHAR(50), IN DevTruckID VARCHAR(50), IN DevShipNo TINYINT,
    IN Weight1 DECIMAL(18,2), IN Remark VARCHAR(500), IN ObjectID VARCHAR(50), IN TruckName1 VARCHAR(250), IN Driver VARCHAR(250),
    IN RegisterNo VARCHAR(50), IN IsScale BOOLEAN, IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DECLARE vDay VARCHAR(6) DEFAULT DATE_FORMAT(NOW(), '%y%m%d');
    DECLARE vID VARCHAR(20);
    SELECT CONCAT(vDay, LPAD(IFNULL(MAX(CAST(SUBSTRING(w.mRowID, 7) AS UNSIGNED)), 0) + 1, 4, '0')) INTO vID
      FROM SS_tblWeighing w WHERE w.mRowID LIKE CONCAT(vDay, '%');
    INSERT INTO SS_tblWeighing (mRowID, BranchID, DevCode, DevTruckID, DevShipNo, DevDate, DevDate1, Weight1, Remark, ObjectID,
                                TruckName1, Driver, RegisterNo, IsScale, CreatorID)
    VALUES (vID, IFNULL(BranchID, ''), IFNULL(DevCode, ''), IFNULL(DevTruckID, ''), IFNULL(DevShipNo, 0), CURDATE(), NOW(), IFNULL(Weight1, 0),
            IFNULL(Remark, ''), IFNULL(ObjectID, ''), IFNULL(TruckName1, ''), IFNULL(Driver, ''), IFNULL(RegisterNo, ''), IFNULL(IsScale, 0),
            IFNULL(CreatorID, ''));
    SELECT vID AS mRowID, 1 AS IsReturn;
END //

-- Weighing out; a Weight2 of 0 takes the weighing out back.
CREATE PROCEDURE SS_spWeighing_Save2(IN mRowID VARCHAR(20), IN Weight2 DECIMAL(18,2), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    UPDATE SS_tblWeighing w
       SET w.Weight2 = IFNULL(Weight2, 0), w.DevDate2 = IF(IFNULL(Weight2, 0) = 0, NULL, NOW()),
           w.EditorID = IFNULL(CreatorID, ''), w.EditedDate = NOW()
     WHERE w.mRowID = mRowID;
END //

CREATE PROCEDURE SS_spWeighing_Save3(IN mRowID VARCHAR(20), IN EmpRow1ID VARCHAR(20), IN EmpRow2ID VARCHAR(20), IN EmpRow3ID VARCHAR(20),
    IN EmpRow4ID VARCHAR(20), IN EmpRow5ID VARCHAR(20), IN EmpRow6ID VARCHAR(20), IN MenuID VARCHAR(10), IN LoginID VARCHAR(20))
BEGIN
    UPDATE SS_tblWeighing w
       SET w.EmpRow1ID = IFNULL(EmpRow1ID, ''), w.EmpRow2ID = IFNULL(EmpRow2ID, ''), w.EmpRow3ID = IFNULL(EmpRow3ID, ''),
           w.EmpRow4ID = IFNULL(EmpRow4ID, ''), w.EmpRow5ID = IFNULL(EmpRow5ID, ''), w.EmpRow6ID = IFNULL(EmpRow6ID, ''),
           w.EditorID = IFNULL(LoginID, ''), w.EditedDate = NOW()
     WHERE w.mRowID = mRowID;
END //

CREATE PROCEDURE SS_spWeighing_Del(IN mRowID VARCHAR(20), IN MenuID VARCHAR(10), IN UserID VARCHAR(20))
BEGIN
    DELETE m FROM SS_tblWeighingMap m WHERE m.DWmRowID = mRowID;
    DELETE w FROM SS_tblWeighing w WHERE w.mRowID = mRowID;
END //

-- The GA documents linked to the ticket, with their number and date.
CREATE PROCEDURE SS_spWeighing_Item(IN mRowID VARCHAR(20))
BEGIN
    SELECT m.GAmRowID, m.TransGA, IFNULL(e.DocumentID, '') AS DocumentID, e.DocumentDate, m.DWmRowID, m.Weight3, m.Remark3, m.CreatorID,
           m.CreatedDate
      FROM SS_tblWeighingMap m LEFT JOIN GA_tblEntry e ON e.MRowID = m.GAmRowID WHERE m.DWmRowID = mRowID ORDER BY m.CreatedDate;
END //

-- Merge check: ErrorCode '' lets SS_spWeighing_Merge2 join ticket MergeID into mRowID.
CREATE PROCEDURE SS_spWeighing_Merge1(IN mRowID VARCHAR(20), IN MergeID VARCHAR(20))
BEGIN
    SELECT CASE WHEN w.mRowID IS NULL THEN '1' WHEN w.mRowID = mRowID THEN '2' WHEN w.MergeID <> '' THEN '3' ELSE '' END AS ErrorCode,
           CASE WHEN w.mRowID IS NULL THEN 'Không có phiếu cân này.' WHEN w.mRowID = mRowID THEN 'Không gộp phiếu cân vào chính nó.'
                WHEN w.MergeID <> '' THEN 'Phiếu cân đã được gộp.' ELSE '' END AS ErrorText
      FROM (SELECT IFNULL(MergeID, '') AS ID) k LEFT JOIN SS_tblWeighing w ON w.mRowID = k.ID;
END //

CREATE PROCEDURE SS_spWeighing_Merge2(IN mRowID VARCHAR(20), IN MergeID VARCHAR(20), IN LoginID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    UPDATE SS_tblWeighing w SET w.MergeID = mRowID, w.EditorID = IFNULL(LoginID, ''), w.EditedDate = NOW() WHERE w.mRowID = MergeID;
    UPDATE SS_tblWeighingMap m SET m.DWmRowID = mRowID WHERE m.DWmRowID = MergeID;
END //

-- Link check of GA document GAmRowID (menu TransGA) with ticket DWmRowID.
CREATE PROCEDURE SS_spWeighing_Map1(IN TransGA VARCHAR(10), IN GAmRowID VARCHAR(20), IN DWmRowID VARCHAR(20))
BEGIN
    SELECT CASE WHEN w.mRowID IS NULL THEN '1' WHEN w.MergeID <> '' THEN '3' ELSE '' END AS ErrorCode,
           CASE WHEN w.mRowID IS NULL THEN 'Không có phiếu cân này.'
                WHEN w.MergeID <> '' THEN CONCAT('Phiếu cân đã gộp vào phiếu ', w.MergeID, '.') ELSE '' END AS ErrorText,
           w.Weight1, w.Weight2, ABS(w.Weight1 - w.Weight2) AS Weight
      FROM (SELECT IFNULL(DWmRowID, '') AS ID) k LEFT JOIN SS_tblWeighing w ON w.mRowID = k.ID;
END //

-- An empty DWmRowID removes the link. The document's weigh ticket box (GA_tblEntryDev.DevWeigh) shows the linked ticket.
CREATE PROCEDURE SS_spWeighing_Map2(IN GAmRowID VARCHAR(20), IN DWmRowID VARCHAR(20), IN Weight3 DECIMAL(18,2), IN Remark3 VARCHAR(500),
    IN LoginID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE m FROM SS_tblWeighingMap m WHERE m.GAmRowID = GAmRowID;
    INSERT INTO GA_tblEntryDev (MRowID, SessionID, DevWeigh) VALUES (GAmRowID, '', IFNULL(DWmRowID, ''))
        ON DUPLICATE KEY UPDATE DevWeigh = IFNULL(DWmRowID, '');
    IF IFNULL(DWmRowID, '') <> '' THEN
        INSERT INTO SS_tblWeighingMap (GAmRowID, TransGA, DWmRowID, Weight3, Remark3, CreatorID)
        VALUES (GAmRowID, IFNULL(MenuID, ''), DWmRowID, IFNULL(Weight3, 0), IFNULL(Remark3, ''), IFNULL(LoginID, ''));
    END IF;
END //

-- The ticket, into z<OutputName>_SS_prtWeighing (iPaper copies) for the printed report.
CREATE PROCEDURE SS_prtWeighing(IN ReportID VARCHAR(20), IN mRowID VARCHAR(20), IN iPaper INT, IN OutputName VARCHAR(100))
BEGIN
    SET @SS_tmp = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', ''), '_SS_prtWeighing`');
    SET @SS_sql = CONCAT('DROP TABLE IF EXISTS ', @SS_tmp);
    PREPARE SS_stmt FROM @SS_sql; EXECUTE SS_stmt; DEALLOCATE PREPARE SS_stmt;
    SET @SS_sql = CONCAT('CREATE TABLE ', @SS_tmp, ' AS SELECT n.iPaper, w.mRowID, w.BranchID, b.BranchName1, w.DevCode, w.DevTruckID, w.DevShipNo, ',
                         'w.DevDate, w.DevDate1, w.DevDate2, w.Weight1, w.Weight2, ABS(w.Weight1 - w.Weight2) * (w.Weight2 <> 0) AS Weight, w.Remark, ',
                         'w.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, w.TruckName1, w.Driver, w.RegisterNo, w.IsScale, w.CreatorID ',
                         'FROM SS_tblWeighing w LEFT JOIN CL_tblObjectList o ON o.ObjectID = w.ObjectID ',
                         'LEFT JOIN AD_tblBranchList b ON b.BranchID = w.BranchID ',
                         'JOIN (WITH RECURSIVE c(iPaper) AS (SELECT 1 UNION ALL SELECT c.iPaper + 1 FROM c WHERE c.iPaper < ?) SELECT c.iPaper FROM c) n ',
                         'WHERE w.mRowID = ?');
    SET @SS_n = GREATEST(IFNULL(iPaper, 1), 1), @SS_id = IFNULL(mRowID, '');
    PREPARE SS_stmt FROM @SS_sql; EXECUTE SS_stmt USING @SS_n, @SS_id; DEALLOCATE PREPARE SS_stmt;
END //

DELIMITER ;

-- The wage rates of each production line (YP_clsWageRate, YP_frmWageRate; menu YP?R): a sheet per department and date,
-- its lines the rate of each worker, kind of work, model, production line or machine. The lines come through
-- YP_tmpWageRateDetail under the save's SessionID, then replace the sheet's lines.

CREATE TABLE YP_tblWageRate (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    TransID     VARCHAR(10)  NOT NULL DEFAULT '',
    DepartID    VARCHAR(20)  NOT NULL DEFAULT '',
    ApplyDate   DATE         NOT NULL,
    Memo1       VARCHAR(250) NOT NULL DEFAULT '',
    Memo2       VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (TransID, DepartID, ApplyDate)
);

CREATE TABLE YP_tblWageRateDetail (
    RowID      VARCHAR(40)   NOT NULL PRIMARY KEY,
    MRowID     VARCHAR(20)   NOT NULL,
    ModelID    VARCHAR(25)   NOT NULL DEFAULT '',
    ProdLineID VARCHAR(10)   NOT NULL DEFAULT '',
    MachineID  VARCHAR(25)   NOT NULL DEFAULT '',
    KindID     VARCHAR(5)    NOT NULL DEFAULT '',
    MacEmp     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    EmpRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    EmpRate    DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (MRowID)
);

CREATE TABLE YP_tmpWageRateDetail LIKE YP_tblWageRateDetail;
ALTER TABLE YP_tmpWageRateDetail DROP PRIMARY KEY, ADD SessionID VARCHAR(20) NOT NULL FIRST, ADD KEY (SessionID);

DELIMITER //

CREATE PROCEDURE YP_spWageRate_Find(IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @YP_trans = IFNULL(TransID, '');
    SET @YP_sql = CONCAT('SELECT * FROM (SELECT W.MRowID, W.TransID, W.DepartID, IFNULL(D.ObjectName1, '''') AS DepartName, W.ApplyDate, ',
        'W.Memo1, W.Memo2, W.CreatorID, W.CreatedDate FROM YP_tblWageRate W LEFT JOIN CL_tblObjectList D ON D.ObjectID = W.DepartID ',
        'WHERE W.TransID = ?) X ', CL_fnWhere(`Where`), ' ORDER BY ApplyDate DESC, DepartID');
    PREPARE YP_stmt FROM @YP_sql; EXECUTE YP_stmt USING @YP_trans; DEALLOCATE PREPARE YP_stmt;
END //

CREATE PROCEDURE YP_spWageRateDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.MRowID, d.ModelID, IFNULL(m.ModelName1, '') AS ModelName1, d.ProdLineID, IFNULL(p.ProdLineName1, '') AS ProdLineName1,
           d.MachineID, IFNULL(c.MachineName1, '') AS MachineName1, d.KindID, d.MacEmp, d.EmpRowID, IFNULL(e.EmpID, '') AS EmpID,
           IFNULL(e.EmpName, '') AS EmpName, d.EmpRate
      FROM (SELECT t.RowID, t.MRowID, t.ModelID, t.ProdLineID, t.MachineID, t.KindID, t.MacEmp, t.EmpRowID, t.EmpRate
              FROM YP_tblWageRateDetail t WHERE IFNULL(IsTemp, 0) = 0 AND t.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.MRowID, t.ModelID, t.ProdLineID, t.MachineID, t.KindID, t.MacEmp, t.EmpRowID, t.EmpRate
              FROM YP_tmpWageRateDetail t WHERE IFNULL(IsTemp, 0) = 1 AND t.SessionID = MRowID) d
      LEFT JOIN EM_tblModel m ON m.ModelID = d.ModelID
      LEFT JOIN EM_tblProdLine p ON p.ProdLineID = d.ProdLineID
      LEFT JOIN EM_tblMachine c ON c.MachineID = d.MachineID
      LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID
     ORDER BY d.ModelID, d.ProdLineID, d.MachineID, e.EmpID;
END //

CREATE PROCEDURE YP_spWageZRtmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(40), IN ModelID VARCHAR(25), IN ProdLineID VARCHAR(10),
    IN MachineID VARCHAR(25), IN KindID VARCHAR(5), IN MacEmp TINYINT, IN EmpRowID VARCHAR(20), IN EmpRate DECIMAL(18,4))
BEGIN
    INSERT INTO YP_tmpWageRateDetail (SessionID, RowID, MRowID, ModelID, ProdLineID, MachineID, KindID, MacEmp, EmpRowID, EmpRate)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', REPLACE(UUID(), '-', ''), RowID), '', IFNULL(ModelID, ''), IFNULL(ProdLineID, ''),
            IFNULL(MachineID, ''), IFNULL(KindID, ''), IFNULL(MacEmp, 0), IFNULL(EmpRowID, ''), IFNULL(EmpRate, 0));
END //

-- Saves the sheet (a new one when MRowID is empty) and puts the session's lines in place of its lines; a line that names no
-- model, line, machine or worker and has no rate is the grid's blank last row and is left out. Returns MRowID, IsReturn.
CREATE PROCEDURE YP_spWageRate_Save(IN MRowID VARCHAR(20), IN DepartID VARCHAR(20), IN ApplyDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN CreatorID VARCHAR(20), IN MenuID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    DECLARE id VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    IF id = '' THEN SET id = LEFT(CONCAT(DATE_FORMAT(NOW(), '%y%m%d%H%i%s'), UPPER(REPLACE(UUID(), '-', ''))), 20); END IF;
    IF EXISTS (SELECT 1 FROM YP_tblWageRate w WHERE w.MRowID = id) THEN
        UPDATE YP_tblWageRate w SET w.DepartID = IFNULL(DepartID, ''), w.ApplyDate = ApplyDate, w.Memo1 = IFNULL(Memo1, ''),
               w.Memo2 = IFNULL(Memo2, '') WHERE w.MRowID = id;
    ELSE
        INSERT INTO YP_tblWageRate (MRowID, TransID, DepartID, ApplyDate, Memo1, Memo2, CreatorID)
        VALUES (id, LEFT(IFNULL(MenuID, ''), 3), IFNULL(DepartID, ''), IFNULL(ApplyDate, CURDATE()), IFNULL(Memo1, ''), IFNULL(Memo2, ''),
                IFNULL(CreatorID, ''));
    END IF;
    DELETE d FROM YP_tblWageRateDetail d WHERE d.MRowID = id;
    INSERT INTO YP_tblWageRateDetail (RowID, MRowID, ModelID, ProdLineID, MachineID, KindID, MacEmp, EmpRowID, EmpRate)
    SELECT IF(EXISTS (SELECT 1 FROM YP_tblWageRateDetail o WHERE o.RowID = t.RowID), REPLACE(UUID(), '-', ''), t.RowID), id,
           t.ModelID, t.ProdLineID, t.MachineID, t.KindID, t.MacEmp, t.EmpRowID, t.EmpRate
      FROM YP_tmpWageRateDetail t
     WHERE t.SessionID = SessionID AND NOT (t.ModelID = '' AND t.ProdLineID = '' AND t.MachineID = '' AND t.EmpRowID = '' AND t.EmpRate = 0);
    DELETE t FROM YP_tmpWageRateDetail t WHERE t.SessionID = SessionID;
    SELECT id AS MRowID, 1 AS IsReturn;
END //

CREATE PROCEDURE YP_spWageRate_Del(IN MRowID VARCHAR(20), IN UserID VARCHAR(20), IN MenuID VARCHAR(20))
BEGIN
    DELETE d FROM YP_tblWageRateDetail d WHERE d.MRowID = MRowID;
    DELETE w FROM YP_tblWageRate w WHERE w.MRowID = MRowID;
END //

DELIMITER ;

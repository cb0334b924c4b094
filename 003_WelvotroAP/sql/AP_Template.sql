-- The pattern screens' rows (AP_frmTemplate enters them, AP_rptTemplate reports them over a period).

CREATE TABLE AP_tblTemplate (
    TemplateID   VARCHAR(20)   NOT NULL PRIMARY KEY,
    TemplateName VARCHAR(200)  NOT NULL DEFAULT '',
    EntryDate    DATE          NOT NULL,
    Amount       DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark       VARCHAR(250)  NOT NULL DEFAULT '',
    BranchID     VARCHAR(10)   NOT NULL DEFAULT '',
    CreatorID    VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate  DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE PROCEDURE AP_spTemplate_List(IN BranchID VARCHAR(10))
BEGIN
    SELECT t.TemplateID, t.TemplateName, t.EntryDate, t.Amount, t.Remark, t.BranchID, t.CreatorID, t.CreatedDate
      FROM AP_tblTemplate t WHERE t.BranchID = IFNULL(BranchID, '') ORDER BY t.TemplateID;
END //

-- IsUpdate changes the row; otherwise it is added.
CREATE PROCEDURE AP_spTemplate_Save(IN TemplateID VARCHAR(20), IN TemplateName VARCHAR(200), IN EntryDate DATE, IN Amount DECIMAL(18,2),
    IN Remark VARCHAR(250), IN BranchID VARCHAR(10), IN CreatorID VARCHAR(20), IN IsUpdate BOOLEAN)
BEGIN
    IF IsUpdate THEN
        UPDATE AP_tblTemplate t
           SET t.TemplateName = IFNULL(TemplateName, ''), t.EntryDate = IFNULL(EntryDate, CURRENT_DATE), t.Amount = IFNULL(Amount, 0),
               t.Remark = IFNULL(Remark, '')
         WHERE t.TemplateID = TemplateID;
    ELSE
        INSERT INTO AP_tblTemplate (TemplateID, TemplateName, EntryDate, Amount, Remark, BranchID, CreatorID)
        VALUES (TemplateID, IFNULL(TemplateName, ''), IFNULL(EntryDate, CURRENT_DATE), IFNULL(Amount, 0), IFNULL(Remark, ''),
                IFNULL(BranchID, ''), IFNULL(CreatorID, ''));
    END IF;
END //

CREATE PROCEDURE AP_spTemplate_Del(IN TemplateID VARCHAR(20))
BEGIN
    DELETE t FROM AP_tblTemplate t WHERE t.TemplateID = TemplateID;
END //

-- The branch's rows of the period, into z<OutputName>_AP_tmpTemplate (pivot, printed report) and back to the grid.
CREATE PROCEDURE AP_rptTemplate(IN SessionID VARCHAR(20), IN BranchID VARCHAR(10), IN Date1 DATE, IN Date2 DATE,
    IN IsReturn BOOLEAN, IN OutputName VARCHAR(50))
BEGIN
    SET @AP_tmp = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', ''), '_AP_tmpTemplate`');
    SET @AP_sql = CONCAT('DROP TABLE IF EXISTS ', @AP_tmp);
    PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt; DEALLOCATE PREPARE AP_stmt;
    SET @AP_sql = CONCAT('CREATE TABLE ', @AP_tmp, ' AS SELECT t.TemplateID, t.TemplateName, t.EntryDate, t.Amount, t.Remark, t.BranchID ',
                         'FROM AP_tblTemplate t WHERE t.BranchID = ? AND t.EntryDate BETWEEN ? AND ? ORDER BY t.EntryDate, t.TemplateID');
    SET @AP_b = IFNULL(BranchID, ''), @AP_d1 = Date1, @AP_d2 = Date2;
    PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt USING @AP_b, @AP_d1, @AP_d2; DEALLOCATE PREPARE AP_stmt;
    SET @AP_sql = CONCAT('SELECT * FROM ', @AP_tmp);
    PREPARE AP_stmt FROM @AP_sql; EXECUTE AP_stmt; DEALLOCATE PREPARE AP_stmt;
END //

DELIMITER ;

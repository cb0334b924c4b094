-- Production capacity (YP_clsCapacity, YP_frmCapacity; YPZC: by machine category and department, YPCC1/YPCC2: coating and
-- laminating by pattern): the daily quantities in two units, working days and workers. The screen lists one row a capacity
-- machine category (CodeID), the saved ones with their figures; saving deletes the kind's rows and saves the grid's.

CREATE TABLE YP_tblCapacity (
    TransID   VARCHAR(10)   NOT NULL,
    CodeID    VARCHAR(10)   NOT NULL,
    DepartID  VARCHAR(20)   NOT NULL DEFAULT '',
    Pattern   VARCHAR(25)   NOT NULL DEFAULT '',
    UMID1     VARCHAR(10)   NOT NULL DEFAULT '',
    UMID2     VARCHAR(10)   NOT NULL DEFAULT '',
    DailyQty1 DECIMAL(18,4) NOT NULL DEFAULT 0,
    DailyQty2 DECIMAL(18,4) NOT NULL DEFAULT 0,
    WorkDay   DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkEmp   DECIMAL(18,2) NOT NULL DEFAULT 0,
    CreatorID VARCHAR(20)   NOT NULL DEFAULT '',
    KEY (TransID, CodeID)
);

DELIMITER //

CREATE PROCEDURE YP_spCapacity_Load(IN TransID VARCHAR(10))
BEGIN
    SELECT c.CodeID, IFNULL(m.MacCateName1, '') AS CodeName, c.DepartID, IFNULL(d.ObjectName1, '') AS DepartName, c.Pattern,
           c.UMID1, c.UMID2, c.DailyQty1, c.DailyQty2, c.WorkDay, c.WorkEmp
      FROM YP_tblCapacity c
      LEFT JOIN EM_tblCategory m ON m.MacCateID = c.CodeID
      LEFT JOIN CL_tblObjectList d ON d.ObjectID = c.DepartID
     WHERE c.TransID = TransID
    UNION ALL
    SELECT m.MacCateID, m.MacCateName1, '', '', '', '', '', 0, 0, 0, 0
      FROM EM_tblCategory m
     WHERE m.IsCap = 1 AND m.IsLocked = 0
       AND NOT EXISTS (SELECT 1 FROM YP_tblCapacity c WHERE c.TransID = TransID AND c.CodeID = m.MacCateID)
     ORDER BY 1, 3, 5;
END //

CREATE PROCEDURE YP_spCapacity_Del(IN TransID VARCHAR(10))
BEGIN
    DELETE c FROM YP_tblCapacity c WHERE c.TransID = TransID;
END //

-- A row with no quantity, days or workers keeps nothing and isn't saved.
CREATE PROCEDURE YP_spCapacity_Save(IN TransID VARCHAR(10), IN CodeID VARCHAR(10), IN DepartID VARCHAR(20), IN Pattern VARCHAR(25),
    IN UMID1 VARCHAR(10), IN UMID2 VARCHAR(10), IN DailyQty1 DECIMAL(18,4), IN DailyQty2 DECIMAL(18,4), IN WorkDay DECIMAL(18,2),
    IN WorkEmp DECIMAL(18,2), IN UserID VARCHAR(20))
BEGIN
    IF IFNULL(DailyQty1, 0) <> 0 OR IFNULL(DailyQty2, 0) <> 0 OR IFNULL(WorkDay, 0) <> 0 OR IFNULL(WorkEmp, 0) <> 0 THEN
        INSERT INTO YP_tblCapacity (TransID, CodeID, DepartID, Pattern, UMID1, UMID2, DailyQty1, DailyQty2, WorkDay, WorkEmp, CreatorID)
        VALUES (TransID, IFNULL(CodeID, ''), IFNULL(DepartID, ''), IFNULL(Pattern, ''), IFNULL(UMID1, ''), IFNULL(UMID2, ''),
                IFNULL(DailyQty1, 0), IFNULL(DailyQty2, 0), IFNULL(WorkDay, 0), IFNULL(WorkEmp, 0), IFNULL(UserID, ''));
    END IF;
END //

DELIMITER ;

-- Inspection reports (QC_rptError, QC_rptItem), from QC_tblCheck and its lines; each fills z<OutputName>_QC_tmp<Name>1 and 2.

DELIMITER //

-- Writes the session table QC_tmpOut as z<OutputName>_QC_tmp<Name>1 (print) and 2 (pivot); returns its rows for the grid.
CREATE PROCEDURE QC_spReport_Output(IN OutputName VARCHAR(100), IN Name VARCHAR(50), IN IsReturn BOOLEAN)
BEGIN
    DECLARE i INT DEFAULT 1;
    WHILE i <= 2 DO
        SET @QC_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_QC_tmp', Name, i), '`', '``'), '`');
        SET @QC_sql = CONCAT('DROP TABLE IF EXISTS ', @QC_tbl);
        PREPARE QC_stmt FROM @QC_sql; EXECUTE QC_stmt; DEALLOCATE PREPARE QC_stmt;
        SET @QC_sql = CONCAT('CREATE TABLE ', @QC_tbl, ' AS SELECT o.* FROM QC_tmpOut o');
        PREPARE QC_stmt FROM @QC_sql; EXECUTE QC_stmt; DEALLOCATE PREPARE QC_stmt;
        SET i = i + 1;
    END WHILE;
    IF IsReturn THEN SELECT o.* FROM QC_tmpOut o; END IF;
    DROP TEMPORARY TABLE IF EXISTS QC_tmpOut;
END //

-- The checked lines of the slips dated Date1..Date2 of the branches picked under SessionID (ListID ADB; none or only '' takes all);
-- each filter '' or '%' takes all, '<Listed>' the codes picked under SessionID (ListIDs CLO, CLOS, SO, MP, CLI), else that code.
CREATE PROCEDURE QC_spReport_Lines(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN StaffID VARCHAR(50),
    IN SOID VARCHAR(50), IN MPID VARCHAR(50), IN ItemID VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS QC_tmpPick;
    CREATE TEMPORARY TABLE QC_tmpPick AS
    SELECT p.ListID, p.PrintID FROM CZ_tblPrintListed p WHERE p.SessionID = IFNULL(SessionID, '') AND p.PrintID <> '';
    DROP TEMPORARY TABLE IF EXISTS QC_tmpLine;
    CREATE TEMPORARY TABLE QC_tmpLine AS
    SELECT c.MRowID, c.CheckID, c.CheckDate, DATE_FORMAT(c.CheckDate, '%Y/%m') AS PeriodID, c.TransRS, c.BranchID, c.QCModeID,
           IFNULL(m.QCModeName1, '') AS QCModeName1, c.StandardID, c.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, c.StaffID,
           IFNULL(f.ObjectName1, '') AS StaffName, c.Memo1, i.RowID, i.ItemID, IFNULL(t.ItemName1, '') AS ItemName1, i.ColorID, i.SizeID,
           IFNULL(t.UMID1, '') AS UMID1, i.QtyUM1RS, i.QtyUM1CK, i.QtyUM1ER, i.QtyUM1OK, i.QtyUM1PS, i.QtyUM1DM, i.SOMRowID, i.MPMRowID,
           i.Remark1
      FROM QC_tblCheck c JOIN QC_tblCheckItem i ON i.MRowID = c.MRowID
      LEFT JOIN QC_tblQCMode m ON m.QCModeID = c.QCModeID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = c.ObjectID LEFT JOIN CL_tblObjectList f ON f.ObjectID = c.StaffID
      LEFT JOIN CL_tblItemList t ON t.ItemID = i.ItemID
      LEFT JOIN SM_tblOrder so ON so.MRowID = i.SOMRowID
     WHERE (Date1 IS NULL OR c.CheckDate >= Date1) AND (Date2 IS NULL OR c.CheckDate <= Date2)
       AND CZ_fnBranch(SessionID, 'ADB', c.BranchID)
       AND (IFNULL(ObjectID, '') IN ('', '%') OR c.ObjectID = ObjectID
            OR (ObjectID = '<Listed>' AND c.ObjectID IN (SELECT k.PrintID FROM QC_tmpPick k WHERE k.ListID = 'CLO')))
       AND (IFNULL(StaffID, '') IN ('', '%') OR c.StaffID = StaffID
            OR (StaffID = '<Listed>' AND c.StaffID IN (SELECT k.PrintID FROM QC_tmpPick k WHERE k.ListID = 'CLOS')))
       AND (IFNULL(SOID, '') IN ('', '%') OR i.SOMRowID = SOID OR so.OrderID = SOID
            OR (SOID = '<Listed>' AND (i.SOMRowID IN (SELECT k.PrintID FROM QC_tmpPick k WHERE k.ListID = 'SO')
                                       OR so.OrderID IN (SELECT k.PrintID FROM QC_tmpPick k WHERE k.ListID = 'SO'))))
       AND (IFNULL(MPID, '') IN ('', '%') OR i.MPMRowID = MPID
            OR (MPID = '<Listed>' AND i.MPMRowID IN (SELECT k.PrintID FROM QC_tmpPick k WHERE k.ListID = 'MP')))
       AND (IFNULL(ItemID, '') IN ('', '%') OR i.ItemID = ItemID
            OR (ItemID = '<Listed>' AND i.ItemID IN (SELECT k.PrintID FROM QC_tmpPick k WHERE k.ListID = 'CLI')));
    DROP TEMPORARY TABLE IF EXISTS QC_tmpPick;
END //

-- Each defect found: the slip, the item line and the defect code with its group and level.
CREATE PROCEDURE QC_rptError(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN StaffID VARCHAR(50),
    IN SOID VARCHAR(50), IN MPID VARCHAR(50), IN ItemID VARCHAR(50), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL QC_spReport_Lines(SessionID, Date1, Date2, ObjectID, StaffID, SOID, MPID, ItemID);
    DROP TEMPORARY TABLE IF EXISTS QC_tmpOut;
    CREATE TEMPORARY TABLE QC_tmpOut AS
    SELECT l.CheckID, l.CheckDate, l.PeriodID, l.TransRS, l.BranchID, l.QCModeID, l.QCModeName1, l.ObjectID, l.ObjectName1, l.StaffID,
           l.StaffName, l.ItemID, l.ItemName1, l.ColorID, l.SizeID, l.UMID1, l.QtyUM1CK, l.QtyUM1ER, d.ErrorID,
           IFNULL(e.ErrorName1, '') AS ErrorName1, IFNULL(e.ErrorGrpID, '') AS ErrorGrpID, IFNULL(g.ErrorGrpName1, '') AS ErrorGrpName1,
           IFNULL(e.ErrorLevelID, '') AS ErrorLevelID, IFNULL(v.ErrorLevelName1, '') AS ErrorLevelName1, d.MachineID, d.EmpRowID,
           d.iErrorCK, d.Remark1
      FROM QC_tmpLine l JOIN QC_tblCheckDetail d ON d.MRowID = l.MRowID AND d.PRowID = l.RowID
      LEFT JOIN QC_tblErrorList e ON e.ErrorID = d.ErrorID LEFT JOIN QC_tblErrorGrp g ON g.ErrorGrpID = e.ErrorGrpID
      LEFT JOIN QC_tblErrorLevel v ON v.ErrorLevelID = e.ErrorLevelID
     ORDER BY l.CheckDate, l.CheckID, d.RowID;
    DROP TEMPORARY TABLE IF EXISTS QC_tmpLine;
    CALL QC_spReport_Output(OutputName, 'Error', IsReturn);
END //

-- Each item's checked, failed, passed and charged quantities over the slips, with the failure ratio in percent.
CREATE PROCEDURE QC_rptItem(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ObjectID VARCHAR(50), IN StaffID VARCHAR(50),
    IN SOID VARCHAR(50), IN MPID VARCHAR(50), IN ItemID VARCHAR(50), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL QC_spReport_Lines(SessionID, Date1, Date2, ObjectID, StaffID, SOID, MPID, ItemID);
    DROP TEMPORARY TABLE IF EXISTS QC_tmpOut;
    CREATE TEMPORARY TABLE QC_tmpOut AS
    SELECT l.ObjectID, l.ObjectName1, l.ItemID, l.ItemName1, l.ColorID, l.SizeID, l.UMID1, SUM(l.QtyUM1RS) AS QtyUM1RS,
           SUM(l.QtyUM1CK) AS QtyUM1CK, SUM(l.QtyUM1ER) AS QtyUM1ER, SUM(l.QtyUM1OK) AS QtyUM1OK, SUM(l.QtyUM1PS) AS QtyUM1PS,
           SUM(l.QtyUM1DM) AS QtyUM1DM, IF(SUM(l.QtyUM1CK) = 0, 0, ROUND(SUM(l.QtyUM1ER) * 100 / SUM(l.QtyUM1CK), 2)) AS ErrRatio
      FROM QC_tmpLine l
     GROUP BY l.ObjectID, l.ObjectName1, l.ItemID, l.ItemName1, l.ColorID, l.SizeID, l.UMID1
     ORDER BY l.ObjectID, l.ItemID, l.ColorID, l.SizeID;
    DROP TEMPORARY TABLE IF EXISTS QC_tmpLine;
    CALL QC_spReport_Output(OutputName, 'Item', IsReturn);
END //

DELIMITER ;

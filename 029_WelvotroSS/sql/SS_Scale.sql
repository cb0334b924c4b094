-- Scale sessions and identity look-ups (SS_clsIdentityList Rget/Wget, SS_clsScaleItem, SS_clsScaleWeave, SS_frmDailyList,
-- SS_frmIdentityExcel, YP_rpt72Packing's lot update).

CREATE TABLE SS_tmpItemScale (
    SessionID   VARCHAR(50)   NOT NULL,
    RowNo       INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    TransID     VARCHAR(10)   NOT NULL DEFAULT '',
    ObjectID    VARCHAR(50)   NOT NULL DEFAULT '',
    RdRowID     VARCHAR(20)   NOT NULL DEFAULT '',
    StoreID     VARCHAR(50)   NOT NULL DEFAULT '',
    LocalID     VARCHAR(50)   NOT NULL DEFAULT '',
    ViewI3ID    VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID       VARCHAR(50)   NOT NULL DEFAULT '',
    KgPack1     DECIMAL(18,4) NOT NULL DEFAULT 0,
    KgPack2     DECIMAL(18,4) NOT NULL DEFAULT 0,
    KgNet       DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1      DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2      DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3      DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsPaused    BOOLEAN       NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (SessionID)
);

-- Weaving rolls weighed (one row a roll line RowID of the weaving document MRowID).
CREATE TABLE SS_tblWeaveSave (
    RowID       VARCHAR(40)   NOT NULL PRIMARY KEY,
    MRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    MachineID   VARCHAR(50)   NOT NULL DEFAULT '',
    Emp1RowID   VARCHAR(20)   NOT NULL DEFAULT '',
    Emp2RowID   VARCHAR(20)   NOT NULL DEFAULT '',
    Emp3RowID   VARCHAR(20)   NOT NULL DEFAULT '',
    Emp4RowID   VARCHAR(20)   NOT NULL DEFAULT '',
    ViewI3ID    VARCHAR(50)   NOT NULL DEFAULT '',
    ShiftSub    VARCHAR(10)   NOT NULL DEFAULT '',
    KgPack1     DECIMAL(18,4) NOT NULL DEFAULT 0,
    KgPack2     DECIMAL(18,4) NOT NULL DEFAULT 0,
    KgNet       DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1EB    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2EB    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3EB    DECIMAL(18,4) NOT NULL DEFAULT 0,
    SalaQty1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    SalaQty2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    RollCount   INT           NOT NULL DEFAULT 0,
    IsPaused    BOOLEAN       NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- Labels to weigh again (return, re-weigh): the label asked for, with its item's units and factors (no cap on the quantity).
CREATE PROCEDURE SS_spIdentityList_Rget(IN TransIV VARCHAR(10), IN ObjectID1 VARCHAR(50), IN ObjectID2 VARCHAR(50), IN StageID VARCHAR(50),
    IN IdentityID VARCHAR(20))
BEGIN
    SELECT v.*, v.RdRowID AS EntryID, IFNULL(v.WorkDate, DATE(v.CreatedDate)) AS EntryDate, '' AS Memo1,
           CONCAT(v.IdentityID, ' ', v.ItemName1) AS CellHint, IFNULL(i.Factor1, 0) AS Factor1, IFNULL(i.Factor3, 0) AS Factor3,
           CAST(IFNULL(i.iDecUM1, 0) AS INT) AS iDecUM1, CAST(IFNULL(i.iDecUM2, 0) AS INT) AS iDecUM2, CAST(IFNULL(i.iDecUM3, 0) AS INT) AS iDecUM3,
           CAST(0 AS DECIMAL(18,4)) AS QtyUM1MX, CAST(0 AS DECIMAL(18,4)) AS QtyUM1SS
      FROM SS_vwIdentityList v LEFT JOIN CL_tblItemList i ON i.ItemID = v.ItemID
     WHERE v.IdentityID = IFNULL(IdentityID, '')
        OR (IFNULL(IdentityID, '') = '' AND v.TransID = IFNULL(TransIV, '')
            AND (IFNULL(ObjectID1, '') = '' OR v.ObjectID IN (ObjectID1, IFNULL(ObjectID2, ''))));
END //

-- Items that can be weighed into labels, one row a branch and item, with the totals labelled so far for the order or entry.
CREATE PROCEDURE SS_spIdentityList_Wget(IN TransIV VARCHAR(10), IN OrderID VARCHAR(50), IN ObjectID1 VARCHAR(50), IN ObjectID2 VARCHAR(50),
    IN StageID VARCHAR(50), IN EntryID VARCHAR(50), IN IsScrap BOOLEAN)
BEGIN
    -- The lines of the production order typed as EntryID (its finished items, scrap or not as the setup says, within the sales
    -- order OrderID where one is typed too), else those of the sales order OrderID; a label counts against its line (RdRowID).
    SELECT d.BranchID, d.RdRowID, IFNULL(TransIV, '') AS TransID, d.SOMRowID, d.StoreID, '' AS LocalID,
           CONCAT(d.ItemID, '|', d.ColorID, '|', d.SizeID) AS ViewI3ID,
           i.ItemID, i.ItemName1, i.UMID1, i.UMID2, i.UMID3, i.IsAbc, i.iDecUM1, i.iDecUM2, i.iDecUM3, i.Factor1, i.Factor3,
           0 AS Factor2M, 0 AS Factor3M, 0 AS FactorQ, d.QtyUM1 AS QtyUM1MX,
           IFNULL((SELECT SUM(l.QtyUM1) FROM SS_tblIdentityList l WHERE l.RdRowID = d.RdRowID), 0) AS QtyUM1SS,
           CONCAT(i.ItemID, ' ', i.ItemName1) AS CellHint
      FROM (SELECT m.BranchID, f.RowID AS RdRowID, f.SOMRowID, f.StoreID, f.FItemID AS ItemID, f.FColorID AS ColorID,
                   f.FSizeID AS SizeID, f.QtyUM1, f.iRow
              FROM MM_tblOrder m JOIN MM_tblOrderF f ON f.MRowID = m.MRowID
             WHERE IFNULL(EntryID, '') <> '' AND m.OrderID = EntryID AND f.IsScrap = IFNULL(IsScrap, 0)
               AND (IFNULL(OrderID, '') = '' OR f.SOMRowID IN (SELECT so.MRowID FROM SM_tblOrder so WHERE so.OrderID = OrderID))
            UNION ALL
            SELECT o.BranchID, t.RowID, o.MRowID, t.StoreID, t.ItemID, t.ColorID, t.SizeID, t.QtyUM1, t.iRow
              FROM SM_tblOrder o JOIN SM_tblOrderItem t ON t.MRowID = o.MRowID
             WHERE IFNULL(EntryID, '') = '' AND o.OrderID = OrderID) d
      JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     ORDER BY d.iRow, d.RdRowID;
END //

-- An item found by its barcode or code, to weigh on the document EntryID.
CREATE PROCEDURE SS_spItemScale_Get(IN TransIV VARCHAR(10), IN ObjectID1 VARCHAR(50), IN ObjectID2 VARCHAR(50), IN EntryID VARCHAR(20),
    IN Barcode VARCHAR(50))
BEGIN
    SELECT '' AS BranchID, IFNULL(TransIV, '') AS TransID, IFNULL(EntryID, '') AS RdRowID, CONCAT(i.ItemID, '||') AS ViewI3ID,
           IFNULL((SELECT MIN(s.StoreID) FROM CL_tblStoreList s), '') AS StoreID,
           i.ItemID, i.ItemName1, i.UMID1, i.UMID2, i.UMID3, i.IsAbc, i.iDecUM1, i.iDecUM2, i.iDecUM3, i.Factor1, i.Factor3,
           0 AS Factor2M, 0 AS Factor3M, CAST(0 AS DECIMAL(18,4)) AS QtyUM1, CAST(0 AS DECIMAL(18,4)) AS QtyUM2, CAST(0 AS DECIMAL(18,4)) AS QtyUM3
      FROM CL_tblItemList i
     WHERE IFNULL(Barcode, '') = '' OR i.Barcode = Barcode OR i.ItemID = Barcode;
END //

CREATE PROCEDURE SS_spItemScale_Save(IN SessionID VARCHAR(50), IN TransID VARCHAR(10), IN ObjectID VARCHAR(50), IN RdRowID VARCHAR(20),
    IN StoreID VARCHAR(50), IN LocalID VARCHAR(50), IN ViewI3ID VARCHAR(50), IN AbcID VARCHAR(50), IN KgPack1 DECIMAL(18,4),
    IN KgPack2 DECIMAL(18,4), IN KgNet DECIMAL(18,4), IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4),
    IN IsPaused BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO SS_tmpItemScale (SessionID, TransID, ObjectID, RdRowID, StoreID, LocalID, ViewI3ID, AbcID, KgPack1, KgPack2, KgNet,
                                 QtyUM1, QtyUM2, QtyUM3, IsPaused, CreatorID)
    VALUES (IFNULL(SessionID, ''), IFNULL(TransID, ''), IFNULL(ObjectID, ''), IFNULL(RdRowID, ''), IFNULL(StoreID, ''), IFNULL(LocalID, ''),
            IFNULL(ViewI3ID, ''), IFNULL(AbcID, ''), IFNULL(KgPack1, 0), IFNULL(KgPack2, 0), IFNULL(KgNet, 0), IFNULL(QtyUM1, 0),
            IFNULL(QtyUM2, 0), IFNULL(QtyUM3, 0), IFNULL(IsPaused, 0), IFNULL(CreatorID, ''));
END //

-- The weighings of a session, newest first; the item is the first part of ViewI3ID (item|color|size).
CREATE PROCEDURE SS_spItemScale_Tmp(IN SessionID VARCHAR(50))
BEGIN
    SELECT t.*, t.KgNet + t.KgPack1 + t.KgPack2 AS KgGross, SUBSTRING_INDEX(t.ViewI3ID, '|', 1) AS ItemID, IFNULL(i.ItemName1, '') AS ItemName1
      FROM SS_tmpItemScale t LEFT JOIN CL_tblItemList i ON i.ItemID = SUBSTRING_INDEX(t.ViewI3ID, '|', 1) WHERE t.SessionID = IFNULL(SessionID, '') ORDER BY t.RowNo DESC;
END //

-- A roll weighed on its weaving line: saved again it replaces the row; the line of the weaving report (YP_tblDailyWork) takes
-- its workers, end-of-shift quantities, wage quantities and roll count; a line not saved yet is written as the report shows it
-- (machine, item, units, order line).
CREATE PROCEDURE SS_spWeaveSave_Save(IN RowID VARCHAR(40), IN MRowID VARCHAR(20), IN MachineID VARCHAR(50), IN Emp1RowID VARCHAR(20),
    IN Emp2RowID VARCHAR(20), IN Emp3RowID VARCHAR(20), IN Emp4RowID VARCHAR(20), IN ViewI3ID VARCHAR(50), IN ShiftSub VARCHAR(10),
    IN KgPack1 DECIMAL(18,4), IN KgPack2 DECIMAL(18,4), IN KgNet DECIMAL(18,4), IN QtyUM1EB DECIMAL(18,4), IN QtyUM2EB DECIMAL(18,4),
    IN QtyUM3EB DECIMAL(18,4), IN SalaQty1 DECIMAL(18,4), IN SalaQty2 DECIMAL(18,4), IN RollCount INT, IN IsPaused BOOLEAN,
    IN CreatorID VARCHAR(20), IN UMID1 VARCHAR(20), IN UMID2 VARCHAR(20), IN MOfRowID VARCHAR(20))
BEGIN
    INSERT IGNORE INTO YP_tblDailyWork (RowID, MRowID, ShiftSub, MachineID, ViewI3ID, UMID1, UMID2, MOfRowID)
    VALUES (IFNULL(RowID, ''), IFNULL(MRowID, ''), IFNULL(ShiftSub, ''), IFNULL(MachineID, ''), IFNULL(ViewI3ID, ''), IFNULL(UMID1, ''),
            IFNULL(UMID2, ''), IFNULL(MOfRowID, ''));
    REPLACE INTO SS_tblWeaveSave (RowID, MRowID, MachineID, Emp1RowID, Emp2RowID, Emp3RowID, Emp4RowID, ViewI3ID, ShiftSub, KgPack1, KgPack2,
                                  KgNet, QtyUM1EB, QtyUM2EB, QtyUM3EB, SalaQty1, SalaQty2, RollCount, IsPaused, CreatorID)
    VALUES (IFNULL(RowID, ''), IFNULL(MRowID, ''), IFNULL(MachineID, ''), IFNULL(Emp1RowID, ''), IFNULL(Emp2RowID, ''), IFNULL(Emp3RowID, ''),
            IFNULL(Emp4RowID, ''), IFNULL(ViewI3ID, ''), IFNULL(ShiftSub, ''), IFNULL(KgPack1, 0), IFNULL(KgPack2, 0), IFNULL(KgNet, 0),
            IFNULL(QtyUM1EB, 0), IFNULL(QtyUM2EB, 0), IFNULL(QtyUM3EB, 0), IFNULL(SalaQty1, 0), IFNULL(SalaQty2, 0), IFNULL(RollCount, 0),
            IFNULL(IsPaused, 0), IFNULL(CreatorID, ''));
    UPDATE YP_tblDailyWork w
       SET w.EmpRow1ID = IFNULL(Emp1RowID, ''), w.EmpRow2ID = IFNULL(Emp2RowID, ''), w.EmpRow3ID = IFNULL(Emp3RowID, ''),
           w.EmpRow4ID = IFNULL(Emp4RowID, ''), w.QtyUM1EB = IFNULL(QtyUM1EB, 0), w.QtyUM2EB = IFNULL(QtyUM2EB, 0),
           w.SalaQty1 = IFNULL(SalaQty1, 0), w.SalaQty2 = IFNULL(SalaQty2, 0), w.RollCount = IFNULL(RollCount, 0)
     WHERE w.RowID = RowID;
END //

-- The day's labels of a shift, one row a machine, order and item, with their totals.
CREATE PROCEDURE SS_spDailyList_Load(IN DepartID VARCHAR(50), IN WorkDate DATE, IN ShiftSub VARCHAR(10))
BEGIN
    -- The department's daily report lines of the day (and shift): each machine's production order line, with the production
    -- and sales order numbers that the label-issuing screen loads its lines by.
    SELECT w.MachineID, IFNULL(m.OrderID, '') AS MOID, IFNULL(so.OrderID, '') AS SOID,
           IFNULL(f.FItemID, SUBSTRING_INDEX(w.ViewI3ID, '|', 1)) AS FItemID, IFNULL(i.ItemName1, '') AS ItemName1,
           w.RollCount, w.QtyUM1IV AS QtyUM1, w.QtyUM2IV AS QtyUM2, w.QtyUM3IV AS QtyUM3
      FROM YP_tblDailyList d JOIN YP_tblDailyWork w ON w.MRowID = d.MRowID
      LEFT JOIN MM_tblOrderF f ON f.RowID = w.MOfRowID
      LEFT JOIN MM_tblOrder m ON m.MRowID = f.MRowID
      LEFT JOIN SM_tblOrder so ON so.MRowID = f.SOMRowID
      LEFT JOIN CL_tblItemList i ON i.ItemID = IFNULL(f.FItemID, SUBSTRING_INDEX(w.ViewI3ID, '|', 1))
     WHERE d.DepartID = DepartID AND d.WorkDate = WorkDate AND (IFNULL(ShiftSub, '') = '' OR w.ShiftSub = ShiftSub)
     ORDER BY w.MachineID, w.RowID;
END //

-- The labels of the Excel sheet that AP_ImportExcel saved as z<OutputName>_SS_tmpIdentity.
CREATE PROCEDURE SS_spIdentityList_Imp(IN OutputName VARCHAR(100))
BEGIN
    SET @SS_sql = CONCAT('SELECT s.* FROM `', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_SS_tmpIdentity'), '`', '``'), '` s');
    PREPARE SS_stmt FROM @SS_sql;
    EXECUTE SS_stmt;
    DEALLOCATE PREPARE SS_stmt;
END //

-- The container of each label listed in the Excel sheet z<OutputName>_SS_tmpIdentityLot (IdentityID, ContNo).
CREATE PROCEDURE SS_spIdentityList_Lot(IN OutputName VARCHAR(100), IN LoginID VARCHAR(20))
BEGIN
    SET @SS_sql = CONCAT('UPDATE SS_tblIdentityList l JOIN `', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_SS_tmpIdentityLot'), '`', '``'),
                         '` s ON s.IdentityID = l.IdentityID SET l.ContNo = s.ContNo, l.EditorID = ?, l.EditedDate = NOW()');
    SET @SS_login = IFNULL(LoginID, '');
    PREPARE SS_stmt FROM @SS_sql;
    EXECUTE SS_stmt USING @SS_login;
    DEALLOCATE PREPARE SS_stmt;
END //

DELIMITER ;

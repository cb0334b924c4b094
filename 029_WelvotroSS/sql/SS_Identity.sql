-- Identity labels (SS_clsIdentityList, SS_clsScalePackage/Ended, SS_clsIdentityRec, SS_clsPackingList): weighed labels, scan sessions, pallets.

CREATE TABLE SS_tblIdentityList (
    IdentityID   VARCHAR(20)   NOT NULL PRIMARY KEY,
    BranchID     VARCHAR(10)   NOT NULL DEFAULT '',
    TransID      VARCHAR(10)   NOT NULL DEFAULT '',
    ObjectID     VARCHAR(50)   NOT NULL DEFAULT '',
    SORowID      VARCHAR(20)   NOT NULL DEFAULT '',
    RdRowID      VARCHAR(20)   NOT NULL DEFAULT '',
    MachineID    VARCHAR(50)   NOT NULL DEFAULT '',
    MachineID2   VARCHAR(50)   NOT NULL DEFAULT '',
    Emp1RowID    VARCHAR(20)   NOT NULL DEFAULT '',
    Emp2RowID    VARCHAR(20)   NOT NULL DEFAULT '',
    Emp3RowID    VARCHAR(20)   NOT NULL DEFAULT '',
    Emp4RowID    VARCHAR(20)   NOT NULL DEFAULT '',
    WorkDate     DATE          NULL,
    ShiftSub     VARCHAR(10)   NOT NULL DEFAULT '',
    StoreID      VARCHAR(50)   NOT NULL DEFAULT '',
    LocalID      VARCHAR(50)   NOT NULL DEFAULT '',
    ViewI3ID     VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID       VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID        VARCHAR(50)   NOT NULL DEFAULT '',
    Quantitative DECIMAL(18,4) NOT NULL DEFAULT 0,
    KgPack1      DECIMAL(18,4) NOT NULL DEFAULT 0,
    KgPack2      DECIMAL(18,4) NOT NULL DEFAULT 0,
    KgNet        DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1       DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2       DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3       DECIMAL(18,4) NOT NULL DEFAULT 0,
    Mistakes     INT           NOT NULL DEFAULT 0,
    PalletKg     INT           NOT NULL DEFAULT 0,
    PackNo       INT           NOT NULL DEFAULT 0,
    ContNo       VARCHAR(50)   NOT NULL DEFAULT '',
    ParentID     VARCHAR(20)   NOT NULL DEFAULT '',
    CreatorID    VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate  DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    EditorID     VARCHAR(20)   NOT NULL DEFAULT '',
    EditedDate   DATETIME      NULL
);

CREATE TABLE SS_tmpIdentity (
    SessionID   VARCHAR(50)   NOT NULL,
    IdentityID  VARCHAR(20)   NOT NULL,
    TransID     VARCHAR(10)   NOT NULL DEFAULT '',
    RdRowID     VARCHAR(20)   NOT NULL DEFAULT '',
    StoreID     VARCHAR(50)   NOT NULL DEFAULT '',
    LocalID     VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID       VARCHAR(50)   NOT NULL DEFAULT '',
    IvmAcctID   VARCHAR(50)   NOT NULL DEFAULT '',
    SOmRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    KgPack1     DECIMAL(18,4) NOT NULL DEFAULT 0,
    KgPack2     DECIMAL(18,4) NOT NULL DEFAULT 0,
    KgNet       DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1      DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2      DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3      DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsPaused    BOOLEAN       NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    PRIMARY KEY (SessionID, IdentityID)
);

CREATE VIEW SS_vwIdentityList AS
SELECT l.IdentityID, l.IdentityID AS MRowID, l.BranchID, l.TransID, l.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1, l.SORowID, l.RdRowID,
       l.MachineID, l.MachineID2, l.Emp1RowID, l.Emp2RowID, l.Emp3RowID, l.Emp4RowID, IFNULL(e1.EmpID, '') AS Emp1ID,
       IFNULL(e2.EmpID, '') AS Emp2ID, IFNULL(e3.EmpID, '') AS Emp3ID, IFNULL(e4.EmpID, '') AS Emp4ID, l.WorkDate, l.ShiftSub, l.StoreID,
       IFNULL(s.StoreName1, '') AS StoreName1, IFNULL(s.iStore, 0) AS iStore, IFNULL(s.IsLocal, 0) AS IsLocal, l.LocalID, l.ViewI3ID,
       l.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(i.UMID1, '') AS UMID1, IFNULL(i.UMID2, '') AS UMID2, IFNULL(i.UMID3, '') AS UMID3,
       IFNULL(i.IvmAcctID, '') AS IvmAcctID, IFNULL(i.IsAbc, 0) AS IsAbc, l.AbcID, l.Quantitative,
       l.KgNet + l.KgPack1 + l.KgPack2 AS KgGross, l.KgPack1, l.KgPack2, l.KgNet, l.QtyUM1, l.QtyUM2, l.QtyUM3,
       l.Mistakes, l.PalletKg, l.PackNo, l.ContNo, l.ParentID, l.CreatorID, l.CreatedDate, l.EditorID, l.EditedDate
  FROM SS_tblIdentityList l
  LEFT JOIN CL_tblItemList i ON i.ItemID = l.ItemID
  LEFT JOIN CL_tblStoreList s ON s.StoreID = l.StoreID
  LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.ObjectID
  LEFT JOIN HR_tblEmpList e1 ON e1.EmpRowID = l.Emp1RowID
  LEFT JOIN HR_tblEmpList e2 ON e2.EmpRowID = l.Emp2RowID
  LEFT JOIN HR_tblEmpList e3 ON e3.EmpRowID = l.Emp3RowID
  LEFT JOIN HR_tblEmpList e4 ON e4.EmpRowID = l.Emp4RowID;

DELIMITER //

CREATE PROCEDURE SS_spIdentityList_Find(IN `Where` TEXT)
BEGIN
    -- With the sales order of the label (SORowID), which IM79's double-click reads as OrderID.
    SET @SS_sql = CONCAT('SELECT * FROM (SELECT v.*, IFNULL(o.OrderID, '''') AS OrderID FROM SS_vwIdentityList v ',
                         'LEFT JOIN SM_tblOrder o ON o.MRowID = v.SORowID) L ', IFNULL(`Where`, ''), ' ORDER BY L.IdentityID DESC');
    PREPARE SS_stmt FROM @SS_sql;
    EXECUTE SS_stmt;
    DEALLOCATE PREPARE SS_stmt;
END //

-- The label (IdentityID '' if there is none).
CREATE PROCEDURE SS_spIdentityList_Info(IN IdentityID VARCHAR(20))
BEGIN
    SELECT v.* FROM SS_vwIdentityList v WHERE v.IdentityID = IdentityID;
END //

-- A weighed label: an empty IdentityID takes the next number of the day (yymmdd + 5 digits); the number comes back. With no
-- ItemID, the item is the first part of ViewI3ID (item|color|size).
CREATE PROCEDURE SS_spIdentityList_Add(IN TransID VARCHAR(10), IN BranchID VARCHAR(10), IN ObjectID VARCHAR(50), IN MachineID VARCHAR(50),
    IN MachineID2 VARCHAR(50), IN Emp1RowID VARCHAR(20), IN Emp2RowID VARCHAR(20), IN Emp3RowID VARCHAR(20), IN Emp4RowID VARCHAR(20),
    IN StoreID VARCHAR(50), IN LocalID VARCHAR(50), IN ViewI3ID VARCHAR(50), IN ItemID VARCHAR(50), IN AbcID VARCHAR(50),
    IN Quantitative DECIMAL(18,4), IN KgPack1 DECIMAL(18,4), IN KgPack2 DECIMAL(18,4), IN KgNet DECIMAL(18,4), IN QtyUM1 DECIMAL(18,4),
    IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4), IN Mistakes INT, IN PalletKg INT, IN ContNo VARCHAR(50), IN SORowID VARCHAR(20),
    IN RdRowID VARCHAR(20), IN WorkDate DATE, IN ShiftSub VARCHAR(10), IN IdentityID VARCHAR(20), IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vDay VARCHAR(6) DEFAULT DATE_FORMAT(NOW(), '%y%m%d');
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(IdentityID, '');
    IF vID = '' THEN
        SELECT CONCAT(vDay, LPAD(IFNULL(MAX(CAST(SUBSTRING(l.IdentityID, 7) AS UNSIGNED)), 0) + 1, 5, '0')) INTO vID
          FROM SS_tblIdentityList l WHERE l.IdentityID LIKE CONCAT(vDay, '%') AND LENGTH(l.IdentityID) = 11;
    END IF;
    INSERT IGNORE INTO SS_tblIdentityList (IdentityID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    UPDATE SS_tblIdentityList l
       SET l.TransID = IFNULL(TransID, ''), l.BranchID = IFNULL(BranchID, ''), l.ObjectID = IFNULL(ObjectID, ''),
           l.MachineID = IFNULL(MachineID, ''), l.MachineID2 = IFNULL(MachineID2, ''), l.Emp1RowID = IFNULL(Emp1RowID, ''),
           l.Emp2RowID = IFNULL(Emp2RowID, ''), l.Emp3RowID = IFNULL(Emp3RowID, ''), l.Emp4RowID = IFNULL(Emp4RowID, ''),
           l.StoreID = IFNULL(StoreID, ''), l.LocalID = IFNULL(LocalID, ''), l.ViewI3ID = IFNULL(ViewI3ID, ''),
           l.ItemID = IFNULL(NULLIF(ItemID, ''), SUBSTRING_INDEX(IFNULL(ViewI3ID, ''), '|', 1)),
           l.AbcID = IFNULL(AbcID, ''), l.Quantitative = IFNULL(Quantitative, 0), l.KgPack1 = IFNULL(KgPack1, 0), l.KgPack2 = IFNULL(KgPack2, 0),
           l.KgNet = IFNULL(KgNet, 0), l.QtyUM1 = IFNULL(QtyUM1, 0), l.QtyUM2 = IFNULL(QtyUM2, 0), l.QtyUM3 = IFNULL(QtyUM3, 0),
           l.Mistakes = IFNULL(Mistakes, 0), l.PalletKg = IFNULL(PalletKg, 0), l.ContNo = IFNULL(ContNo, ''), l.SORowID = IFNULL(SORowID, ''),
           l.RdRowID = IFNULL(RdRowID, ''), l.WorkDate = WorkDate, l.ShiftSub = IFNULL(ShiftSub, '')
     WHERE l.IdentityID = vID;
    SELECT vID AS IdentityID;
END //

CREATE PROCEDURE SS_spIdentityList_Edit(IN IdentityID VARCHAR(20), IN MachineID VARCHAR(50), IN MachineID2 VARCHAR(50), IN Emp1RowID VARCHAR(20),
    IN Emp2RowID VARCHAR(20), IN Emp3RowID VARCHAR(20), IN Emp4RowID VARCHAR(20), IN WorkDate DATE, IN ShiftSub VARCHAR(10),
    IN StoreID VARCHAR(50), IN LocalID VARCHAR(50), IN AbcID VARCHAR(50), IN Mistakes INT, IN PalletKg INT, IN ContNo VARCHAR(50),
    IN PackNo INT, IN CreatorID VARCHAR(20))
BEGIN
    UPDATE SS_tblIdentityList l
       SET l.MachineID = IFNULL(MachineID, ''), l.MachineID2 = IFNULL(MachineID2, ''), l.Emp1RowID = IFNULL(Emp1RowID, ''),
           l.Emp2RowID = IFNULL(Emp2RowID, ''), l.Emp3RowID = IFNULL(Emp3RowID, ''), l.Emp4RowID = IFNULL(Emp4RowID, ''),
           l.WorkDate = WorkDate, l.ShiftSub = IFNULL(ShiftSub, ''), l.StoreID = IFNULL(StoreID, ''), l.LocalID = IFNULL(LocalID, ''),
           l.AbcID = IFNULL(AbcID, ''), l.Mistakes = IFNULL(Mistakes, 0), l.PalletKg = IFNULL(PalletKg, 0), l.ContNo = IFNULL(ContNo, ''),
           l.PackNo = IFNULL(PackNo, 0), l.EditorID = IFNULL(CreatorID, ''), l.EditedDate = NOW()
     WHERE l.IdentityID = IdentityID;
END //

CREATE PROCEDURE SS_spIdentityList_Del(IN IdentityID VARCHAR(20), IN UserID VARCHAR(20))
BEGIN
    DELETE t FROM SS_tmpIdentity t WHERE t.IdentityID = IdentityID;
    UPDATE SS_tblIdentityList l SET l.ParentID = '' WHERE l.ParentID = IdentityID;
    DELETE l FROM SS_tblIdentityList l WHERE l.IdentityID = IdentityID;
END //

-- A label scanned into a session (weighing, receiving): saved again it replaces its row.
CREATE PROCEDURE SS_spIdentityTmp_Save(IN SessionID VARCHAR(50), IN TransID VARCHAR(10), IN RdRowID VARCHAR(20), IN IdentityID VARCHAR(20),
    IN StoreID VARCHAR(50), IN LocalID VARCHAR(50), IN AbcID VARCHAR(50), IN IvmAcctID VARCHAR(50), IN SOmRowID VARCHAR(20),
    IN KgPack1 DECIMAL(18,4), IN KgPack2 DECIMAL(18,4), IN KgNet DECIMAL(18,4), IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4),
    IN QtyUM3 DECIMAL(18,4), IN IsPaused BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    REPLACE INTO SS_tmpIdentity (SessionID, IdentityID, TransID, RdRowID, StoreID, LocalID, AbcID, IvmAcctID, SOmRowID, KgPack1, KgPack2, KgNet,
                                 QtyUM1, QtyUM2, QtyUM3, IsPaused, CreatorID)
    VALUES (IFNULL(SessionID, ''), IFNULL(IdentityID, ''), IFNULL(TransID, ''), IFNULL(RdRowID, ''), IFNULL(StoreID, ''), IFNULL(LocalID, ''),
            IFNULL(AbcID, ''), IFNULL(IvmAcctID, ''), IFNULL(SOmRowID, ''), IFNULL(KgPack1, 0), IFNULL(KgPack2, 0), IFNULL(KgNet, 0),
            IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(QtyUM3, 0), IFNULL(IsPaused, 0), IFNULL(CreatorID, ''));
END //

CREATE PROCEDURE SS_spIdentityTmp_Get(IN SessionID VARCHAR(50))
BEGIN
    SELECT t.SessionID, t.IdentityID, t.TransID, t.RdRowID, t.StoreID, t.LocalID, t.AbcID, t.IvmAcctID, t.SOmRowID,
           IFNULL(l.ItemID, '') AS ItemID, IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(i.UMID1, '') AS UMID1,
           t.KgNet + t.KgPack1 + t.KgPack2 AS KgGross, t.KgPack1, t.KgPack2, t.KgNet, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.IsPaused,
           t.CreatorID, t.CreatedDate
      FROM SS_tmpIdentity t
      LEFT JOIN SS_tblIdentityList l ON l.IdentityID = t.IdentityID
      LEFT JOIN CL_tblItemList i ON i.ItemID = l.ItemID
     WHERE t.SessionID = SessionID
     ORDER BY t.CreatedDate DESC;
END //

-- The label to receive into StoreID: its weights, place and stock account.
CREATE PROCEDURE SS_spIdentityRec_Scan(IN IdentityID VARCHAR(20), IN StoreID VARCHAR(50))
BEGIN
    SELECT v.IdentityID, v.ItemID, v.ItemName1, StoreID AS StoreID, v.StoreID AS StoreIDFrom, v.LocalID, v.AbcID, v.IvmAcctID,
           v.SORowID AS SOmRowID, v.UMID1, v.UMID2, v.UMID3, v.KgGross, v.KgPack1, v.KgPack2, v.KgNet, v.QtyUM1, v.QtyUM2, v.QtyUM3
      FROM SS_vwIdentityList v WHERE v.IdentityID = IdentityID;
END //

-- A label's place and quantities (IM_frmAlter, IM_frmInside, IM_frmMoveIT/IX, SS_frmIdentityRget).
CREATE PROCEDURE SS_spIdentityBal_Get(IN ItemID VARCHAR(50), IN IdentityID VARCHAR(20))
BEGIN
    SELECT v.IdentityID, v.ItemID, v.ItemName1, v.IvmAcctID, v.StoreID, v.LocalID, v.AbcID, v.KgNet, v.QtyUM1, v.QtyUM2, v.QtyUM3
      FROM SS_vwIdentityList v WHERE v.IdentityID = IdentityID AND (IFNULL(ItemID, '') = '' OR v.ItemID = ItemID);
END //

CREATE PROCEDURE SS_spIdentityBal_Local(IN IdentityID VARCHAR(20))
BEGIN
    SELECT v.IdentityID, v.StoreID, v.StoreName1, v.LocalID, IFNULL(c.LocalName1, '') AS LocalName1, v.KgNet, v.QtyUM1, v.QtyUM2, v.QtyUM3
      FROM SS_vwIdentityList v LEFT JOIN CL_tblLocalList c ON c.LocalID = v.LocalID WHERE v.IdentityID = IdentityID;
END //

-- The item's labels (ColorID and SizeID: labels carry none, so they pick nothing out).
CREATE PROCEDURE SS_spIdentityBal_Find(IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN `Where` TEXT)
BEGIN
    -- With the label's sales order (SORowID) as the lines' serial buttons copy it: SOmRowID and its number SOID.
    SET @SS_sql = CONCAT('SELECT * FROM (SELECT v.*, v.SORowID AS SOmRowID, IFNULL(o.OrderID, '''') AS SOID FROM SS_vwIdentityList v ',
                         'LEFT JOIN SM_tblOrder o ON o.MRowID = v.SORowID) L WHERE L.ItemID = ? ',
                         IFNULL(REGEXP_REPLACE(`Where`, '^[[:space:]]*WHERE', ' AND '), ''), ' ORDER BY L.IdentityID');
    SET @SS_item = IFNULL(ItemID, '');
    PREPARE SS_stmt FROM @SS_sql;
    EXECUTE SS_stmt USING @SS_item;
    DEALLOCATE PREPARE SS_stmt;
END //

-- The store's labels summed by item and place.
CREATE PROCEDURE SS_spItemBal_Local(IN StoreID VARCHAR(50))
BEGIN
    SELECT v.StoreID, v.LocalID, v.ItemID, MAX(v.ItemName1) AS ItemName1, MAX(v.UMID1) AS UMID1, COUNT(*) AS Labels,
           SUM(v.KgNet) AS KgNet, SUM(v.QtyUM1) AS QtyUM1, SUM(v.QtyUM2) AS QtyUM2, SUM(v.QtyUM3) AS QtyUM3
      FROM SS_vwIdentityList v WHERE v.StoreID = StoreID
     GROUP BY v.StoreID, v.LocalID, v.ItemID ORDER BY v.LocalID, v.ItemID;
END //

-- Package kinds to count on the scale (SS_clsPackList); PackQty and TotalKG start at 0.
CREATE PROCEDURE SS_spPackage_Get()
BEGIN
    SELECT p.PackID, p.PackName1, p.TagsName, p.WeightKG, p.MaxQty, p.IsExclude, CAST(0 AS DECIMAL(18,4)) AS PackQty,
           CAST(0 AS DECIMAL(18,4)) AS TotalKG
      FROM CL_tblPMpack p WHERE p.IsLocked = 0 ORDER BY p.TagsName, p.PackID;
END //

-- The pallet label IdentityID with its container (SS_frmPackingList).
CREATE PROCEDURE SS_spPackingList_Info(IN IdentityID VARCHAR(20))
BEGIN
    SELECT v.IdentityID, v.ContNo, v.ViewI3ID, v.SORowID, v.PalletKg, v.ItemID, v.ItemName1, v.StoreID, v.LocalID, v.PackNo, v.KgNet,
           IFNULL((SELECT e.DocumentID FROM GA_tblEntry e WHERE e.MRowID = v.SORowID), v.SORowID) AS EntrySO
      FROM SS_vwIdentityList v WHERE v.IdentityID = IdentityID;
END //

CREATE PROCEDURE SS_spPackingList_Child(IN IdentityID VARCHAR(20))
BEGIN
    SELECT v.IdentityID, v.ParentID, v.PackNo, v.ItemID, v.ItemName1, v.KgNet, v.QtyUM1, v.QtyUM2, v.QtyUM3
      FROM SS_vwIdentityList v WHERE v.ParentID = IdentityID ORDER BY v.PackNo, v.IdentityID;
END //

-- Package PackID onto pallet ParentID: the label must exist, be no pallet itself, and sit on no other pallet.
CREATE PROCEDURE SS_spPackingList_Get(IN ParentID VARCHAR(20), IN ContNo VARCHAR(50), IN ViewI3ID VARCHAR(50), IN SORowID VARCHAR(20),
    IN PackID VARCHAR(20))
BEGIN
    DECLARE vOk BOOLEAN DEFAULT 0;
    DECLARE vNo INT;
    SELECT COUNT(*) > 0 INTO vOk FROM SS_tblIdentityList l
     WHERE l.IdentityID = PackID AND l.IdentityID <> ParentID AND l.ParentID IN ('', ParentID)
       AND NOT EXISTS (SELECT 1 FROM SS_tblIdentityList c WHERE c.ParentID = l.IdentityID);
    IF vOk THEN
        SELECT IFNULL(MAX(c.PackNo), 0) + 1 INTO vNo FROM SS_tblIdentityList c WHERE c.ParentID = ParentID;
        UPDATE SS_tblIdentityList l
           SET l.PackNo = IF(l.ParentID = ParentID AND l.PackNo > 0, l.PackNo, vNo), l.ParentID = ParentID, l.ContNo = IFNULL(ContNo, '')
         WHERE l.IdentityID = PackID;
    END IF;
    SELECT vOk AS IsReturn;
END //

-- One row of the pallet's packages (TableSave): each saved row stays on the pallet, with its container.
CREATE PROCEDURE SS_spPackingList_Save(IN ParentID VARCHAR(20), IN ContNo VARCHAR(50), IN PalletKg INT, IN IdentityID VARCHAR(20))
BEGIN
    UPDATE SS_tblIdentityList l SET l.ContNo = IFNULL(ContNo, ''), l.PalletKg = IFNULL(PalletKg, 0) WHERE l.IdentityID = ParentID;
    UPDATE SS_tblIdentityList l SET l.ParentID = ParentID, l.ContNo = IFNULL(ContNo, '') WHERE l.IdentityID = IdentityID;
END //

CREATE PROCEDURE SS_spPackingList_Del(IN ParentID VARCHAR(20))
BEGIN
    UPDATE SS_tblIdentityList l SET l.ParentID = '', l.PackNo = 0 WHERE l.ParentID = ParentID;
END //

-- The label, into z<OutputName>_SS_prtIdentityList (iReturn copies) for the printed label: IdentityID names one label, or the
-- session under which a list's ticked labels are staged (CZ_tblSelectedList, IM79's Print).
CREATE PROCEDURE SS_prtIdentityList(IN IdentityID VARCHAR(20), IN iReturn INT, IN OutputName VARCHAR(100))
BEGIN
    SET @SS_tmp = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', ''), '_SS_prtIdentityList`');
    SET @SS_sql = CONCAT('DROP TABLE IF EXISTS ', @SS_tmp);
    PREPARE SS_stmt FROM @SS_sql; EXECUTE SS_stmt; DEALLOCATE PREPARE SS_stmt;
    SET @SS_sql = CONCAT('CREATE TABLE ', @SS_tmp, ' AS SELECT n.iCopy, v.* FROM SS_vwIdentityList v ',
                         'JOIN (WITH RECURSIVE c(iCopy) AS (SELECT 1 UNION ALL SELECT c.iCopy + 1 FROM c WHERE c.iCopy < ?) SELECT c.iCopy FROM c) n ',
                         'WHERE v.IdentityID = ? OR v.IdentityID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?)');
    SET @SS_n = GREATEST(IFNULL(iReturn, 1), 1), @SS_id = IFNULL(IdentityID, '');
    PREPARE SS_stmt FROM @SS_sql; EXECUTE SS_stmt USING @SS_n, @SS_id, @SS_id; DEALLOCATE PREPARE SS_stmt;
END //

DELIMITER ;

-- Saving products received (MF, and OM's OF/OT through MM_clsProduct): the header in GA_tblEntry with its production data in
-- MM_tblProduct; the product, scrap and service lines (MM_tblProductF) and the materials used (MM_tblProductM), staged under the save's
-- SessionID and put in place of the document's old ones by MM_spProduct_Save.

CREATE TABLE MM_tblProductM (
    RowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    MOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    MItemID   VARCHAR(50)   NOT NULL DEFAULT '',
    MColorID  VARCHAR(50)   NOT NULL DEFAULT '',
    MSizeID   VARCHAR(50)   NOT NULL DEFAULT '',
    AbcID     VARCHAR(50)   NOT NULL DEFAULT '',
    LotID     VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2    DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3    DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt   DECIMAL(18,4) NOT NULL DEFAULT 0,
    StoreID   VARCHAR(50)   NOT NULL DEFAULT '',
    LocalID   VARCHAR(50)   NOT NULL DEFAULT '',
    IvmAcctID VARCHAR(50)   NOT NULL DEFAULT '',
    OffAcctID VARCHAR(50)   NOT NULL DEFAULT '',
    ProjID    VARCHAR(50)   NOT NULL DEFAULT '',
    JobID     VARCHAR(50)   NOT NULL DEFAULT '',
    CostID    VARCHAR(50)   NOT NULL DEFAULT '',
    IsWrap    BOOLEAN       NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    ViewF3ID  VARCHAR(160)  NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    KEY (MRowID),
    KEY (MOMRowID)
);

CREATE TABLE MM_tmpProductM LIKE MM_tblProductM;
ALTER TABLE MM_tmpProductM ADD SessionID VARCHAR(20) NOT NULL FIRST, DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

DELIMITER //

-- Adds (a new key when MRowID is empty; an empty number with IsAutoID gets the next one on FixedID) or changes a receipt and puts
-- the delivery/invoice data and the lines staged under SessionID in place of its old ones. Returns MRowID, DocumentID, IsReturn.
CREATE PROCEDURE MM_spProduct_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN iData TINYINT, IN iApp TINYINT,
    IN DebtDate DATE, IN DebtAcctID VARCHAR(50), IN PaymentID VARCHAR(50), IN VatAcctID VARCHAR(50), IN ExpAcctID VARCHAR(50),
    IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN IEModeID VARCHAR(20), IN StageID VARCHAR(50),
    IN MachineID VARCHAR(50), IN ShiftID VARCHAR(50), IN RunHour DECIMAL(18,4), IN StopHour DECIMAL(18,4), IN IsWrap BOOLEAN, IN IsOT BOOLEAN,
    IN IsNoneVat BOOLEAN, IN IsNoneCost BOOLEAN, IN iSource TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20),
    IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(50) DEFAULT IFNULL(DocumentID, '');
    DECLARE vFix VARCHAR(50) DEFAULT IFNULL(FixedID, '');
    DECLARE vLen TINYINT DEFAULT IF(IFNULL(LenNo, 0) = 0, 4, LenNo);
    DECLARE vNo INT DEFAULT 0;
    IF vDoc = '' AND IFNULL(IsAutoID, 0) THEN
        SELECT IFNULL(MAX(CAST(IF(IsFront, LEFT(e.DocumentID, vLen), RIGHT(e.DocumentID, vLen)) AS UNSIGNED)), 0) + 1 INTO vNo
          FROM GA_tblEntry e
         WHERE e.TransID = TransID AND CHAR_LENGTH(e.DocumentID) = CHAR_LENGTH(vFix) + vLen
           AND IF(IsFront, RIGHT(e.DocumentID, CHAR_LENGTH(vFix)), LEFT(e.DocumentID, CHAR_LENGTH(vFix))) = vFix;
        SET vDoc = IF(IsFront, CONCAT(LPAD(vNo, vLen, '0'), vFix), CONCAT(vFix, LPAD(vNo, vLen, '0')));
    END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO GA_tblEntry (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
        INSERT INTO MM_tblProduct (MRowID) VALUES (vID);
    END IF;
    UPDATE GA_tblEntry e
       SET e.DocumentID = vDoc, e.DocumentDate = DocumentDate, e.Memo1 = IFNULL(Memo1, ''), e.Memo2 = IFNULL(Memo2, ''),
           e.ObjectID = IFNULL(ObjectID, ''), e.BranchID = IFNULL(BranchID, ''), e.TransID = IFNULL(TransID, 'MF'), e.iData = IFNULL(iData, 1),
           e.ProjID = IFNULL(ProjID, ''), e.iApp = IFNULL(iApp, 3)
     WHERE e.MRowID = vID;
    UPDATE MM_tblProduct p
       SET p.DebtDate = DebtDate, p.DebtAcctID = IFNULL(DebtAcctID, ''), p.PaymentID = IFNULL(PaymentID, ''), p.VatAcctID = IFNULL(VatAcctID, ''),
           p.ExpAcctID = IFNULL(ExpAcctID, ''), p.JobID = IFNULL(JobID, ''), p.CostID = IFNULL(CostID, ''), p.IEModeID = IFNULL(IEModeID, ''),
           p.StageID = IFNULL(StageID, ''), p.MachineID = IFNULL(MachineID, ''), p.ShiftID = IFNULL(ShiftID, ''), p.RunHour = IFNULL(RunHour, 0),
           p.StopHour = IFNULL(StopHour, 0), p.IsWrap = IFNULL(IsWrap, 0), p.IsOT = IFNULL(IsOT, 0), p.IsNoneVat = IFNULL(IsNoneVat, 0),
           p.IsNoneCost = IFNULL(IsNoneCost, 0), p.iSource = IFNULL(iSource, 0)
     WHERE p.MRowID = vID;
    IF EXISTS (SELECT 1 FROM GA_tblEntryDev v WHERE v.SessionID = SessionID) THEN
        DELETE v FROM GA_tblEntryDev v WHERE v.MRowID = vID AND v.SessionID = '';
        UPDATE GA_tblEntryDev v SET v.MRowID = vID, v.SessionID = '' WHERE v.SessionID = SessionID;
    END IF;
    IF EXISTS (SELECT 1 FROM MM_tmpProductF t WHERE t.SessionID = SessionID) THEN
        DELETE f FROM MM_tblProductF f WHERE f.MRowID = vID;
        INSERT INTO MM_tblProductF (RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, IRSRowID, SODRowID, FItemID, FColorID, FSizeID, AbcID, LotID,
               QtyUM1, QtyUM2, QtyUM3, CostUM1, CostUM2, CostAmt, StoreID, LocalID, IvmAcctID, OffAcctID, ProjID, JobID, CostID, UMID, QtyUM,
               CostOM, AmtBefVat, VatID, AmtOfVat, IsScrap, Remark1, Remark2, ViewF3ID, iRow)
        SELECT t.RowID, vID, t.SOMRowID, t.MPMRowID, t.MOMRowID, t.IRSRowID, t.SODRowID, t.FItemID, t.FColorID, t.FSizeID, t.AbcID, t.LotID,
               t.QtyUM1, t.QtyUM2, t.QtyUM3, t.CostUM1, t.CostUM2, t.CostAmt, t.StoreID, t.LocalID, t.IvmAcctID, t.OffAcctID, t.ProjID, t.JobID,
               t.CostID, t.UMID, t.QtyUM, t.CostOM, t.AmtBefVat, t.VatID, t.AmtOfVat, t.IsScrap, t.Remark1, t.Remark2, t.ViewF3ID, t.iRow
          FROM MM_tmpProductF t WHERE t.SessionID = SessionID;
        DELETE t FROM MM_tmpProductF t WHERE t.SessionID = SessionID;
    END IF;
    DELETE m FROM MM_tblProductM m WHERE m.MRowID = vID;
    INSERT INTO MM_tblProductM (RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, SODRowID, MItemID, MColorID, MSizeID, AbcID, LotID, QtyUM1,
           QtyUM2, QtyUM3, CostUM1, CostUM2, CostAmt, StoreID, LocalID, IvmAcctID, OffAcctID, ProjID, JobID, CostID, IsWrap, Remark1, Remark2,
           ViewF3ID, iRow)
    SELECT t.RowID, vID, t.SOMRowID, t.MPMRowID, t.MOMRowID, t.SODRowID, t.MItemID, t.MColorID, t.MSizeID, t.AbcID, t.LotID, t.QtyUM1,
           t.QtyUM2, t.QtyUM3, t.CostUM1, t.CostUM2, t.CostAmt, t.StoreID, t.LocalID, t.IvmAcctID, t.OffAcctID, t.ProjID, t.JobID, t.CostID,
           t.IsWrap, t.Remark1, t.Remark2, t.ViewF3ID, t.iRow
      FROM MM_tmpProductM t WHERE t.SessionID = SessionID;
    DELETE t FROM MM_tmpProductM t WHERE t.SessionID = SessionID;
    -- The stock lines, under the lines' keys: the products and scrap received (a return's go back out; services hold no stock) at
    -- their value, the materials' and the outsourcer's fee, on their order as they come in; of the materials, only those of a receipt
    -- from production on no order leave their store: the others record the use of what ME or OE issued to the order.
    DELETE k FROM IM_tblEntryItem k WHERE k.MRowID = vID;
    INSERT INTO IM_tblEntryItem (RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, IRSRowID, SODRowID, ItemID, ColorID, SizeID, AbcID, LotID,
           QtyUM1, QtyUM2, QtyUM3, CostAmt, StoreID, LocalID, IvmAcctID, OffAcctID, ProjID, JobID, CostID, Remark1, Remark2, ViewF3ID,
           IsInput, iRow)
    SELECT f.RowID, vID, f.SOMRowID, f.MPMRowID, IF(TransID = 'OT', '', f.MOMRowID), f.IRSRowID, f.SODRowID, f.FItemID, f.FColorID,
           f.FSizeID, f.AbcID, f.LotID, f.QtyUM1, f.QtyUM2, f.QtyUM3, f.CostAmt + f.AmtBefVat, f.StoreID, f.LocalID, f.IvmAcctID,
           f.OffAcctID, f.ProjID, f.JobID, f.CostID, f.Remark1, f.Remark2, f.ViewF3ID, IFNULL(TransID, 'MF') <> 'OT', f.iRow
      FROM MM_tblProductF f JOIN CL_tblItemList c ON c.ItemID = f.FItemID AND c.iItem <> 0
     WHERE f.MRowID = vID
    UNION ALL
    SELECT m.RowID, vID, m.SOMRowID, m.MPMRowID, '', '', m.SODRowID, m.MItemID, m.MColorID, m.MSizeID, m.AbcID, m.LotID, m.QtyUM1, m.QtyUM2,
           m.QtyUM3, m.CostAmt, m.StoreID, m.LocalID, m.IvmAcctID, m.OffAcctID, m.ProjID, m.JobID, m.CostID, m.Remark1, m.Remark2,
           m.ViewF3ID, FALSE, m.iRow
      FROM MM_tblProductM m
     WHERE m.MRowID = vID AND m.MOMRowID = '' AND IFNULL(TransID, 'MF') = 'MF';
    SELECT vID AS MRowID, vDoc AS DocumentID, 1 AS IsReturn;
END //

CREATE PROCEDURE MM_spProduct_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE k FROM IM_tblEntryItem k WHERE k.MRowID = MRowID;
    DELETE f FROM MM_tblProductF f WHERE f.MRowID = MRowID;
    DELETE m FROM MM_tblProductM m WHERE m.MRowID = MRowID;
    DELETE p FROM MM_tblProduct p WHERE p.MRowID = MRowID;
    CALL GA_spEntry_Del(MRowID);
END //

-- The product, scrap and service lines of receipt MRowID (IsTemp: those staged under the session given as MRowID), with the item's
-- units (iDecUM and Factor too, which the quantity calculation reads) and the order's number; IsScrap (a Boolean) and iItem (a byte)
-- as their tables hold them, since the screen's line split reads them by type (a UNION would widen them). RItemID is the item of the
-- sales order line (else the line's own), which OF's double-click compares; the lines keep no label (IdentityID) and no scale flag
-- (IsScale), since their save passes neither; iLocked 2 on an OF line that an invoice (OI) took.
CREATE PROCEDURE MM_spProductF_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpLoadF;
    CREATE TEMPORARY TABLE MM_tmpLoadF LIKE MM_tmpProductF;
    INSERT INTO MM_tmpLoadF SELECT '', f.* FROM MM_tblProductF f WHERE NOT IFNULL(IsTemp, 0) AND f.MRowID = MRowID;
    INSERT INTO MM_tmpLoadF SELECT t.* FROM MM_tmpProductF t WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID;
    SELECT q.RowID, q.MRowID, q.SOMRowID, q.MPMRowID, q.MOMRowID, q.IRSRowID, q.SODRowID, q.FItemID, q.FColorID, q.FSizeID, q.AbcID,
           q.LotID, q.QtyUM1, q.QtyUM2, q.QtyUM3, q.CostUM1, q.CostUM2, q.CostAmt, q.StoreID, q.LocalID, q.IvmAcctID, q.OffAcctID,
           q.ProjID, q.JobID, q.CostID, q.UMID, q.QtyUM, q.CostOM, q.AmtBefVat, q.VatID, q.AmtOfVat, q.AmtBefVat + q.AmtOfVat AS AmtAftVat, q.IsScrap, q.Remark1, q.Remark2,
           q.ViewF3ID, q.iRow, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3,
           IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.iDecUM3, 0) AS iDecUM3, IFNULL(c.Factor1, 1) AS Factor1,
           IFNULL(c.Factor3, 0) AS Factor3, IFNULL(c.iDecUM, 0) AS iDecUM, IFNULL(c.Factor, 0) AS Factor, IFNULL(c.IsColor, 0) AS IsColor,
           IFNULL(c.IsSize, 0) AS IsSize, c.iItem, IFNULL(o.OrderID, '') AS MOID,
           IFNULL(l.LotNo, '') AS LotNo, IF(EXISTS (SELECT 1 FROM OM_tblInvoiceItem v WHERE v.OFMRowID = q.MRowID AND q.MRowID <> ''
           AND v.FItemID = q.FItemID AND v.FColorID = q.FColorID AND v.FSizeID = q.FSizeID), 2, 0) AS iLocked, '' AS CellHint,
           IFNULL(d.ItemID, q.FItemID) AS RItemID, '' AS IdentityID, 0 AS IsScale
      FROM MM_tmpLoadF q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.FItemID LEFT JOIN MM_tblOrder o ON o.MRowID = q.MOMRowID
      LEFT JOIN CL_tblItemLot l ON l.LotID = q.LotID LEFT JOIN SM_tblOrderItem d ON d.RowID = q.SODRowID
     ORDER BY q.iRow;
END //

CREATE PROCEDURE MM_spProductF_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN SOMRowID VARCHAR(20), IN MPMRowID VARCHAR(20),
    IN MOMRowID VARCHAR(20), IN IRSRowID VARCHAR(20), IN SODRowID VARCHAR(20), IN FItemID VARCHAR(50), IN FColorID VARCHAR(50),
    IN FSizeID VARCHAR(50), IN AbcID VARCHAR(50), IN LotID VARCHAR(50), IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4),
    IN CostUM1 DECIMAL(18,4), IN CostUM2 DECIMAL(18,4), IN CostAmt DECIMAL(18,4), IN StoreID VARCHAR(50), IN LocalID VARCHAR(50),
    IN IvmAcctID VARCHAR(50), IN OffAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN UMID VARCHAR(50),
    IN QtyUM DECIMAL(18,4), IN CostOM DECIMAL(18,4), IN AmtBefVat DECIMAL(18,4), IN VatID VARCHAR(50), IN AmtOfVat DECIMAL(18,4),
    IN IsScrap BOOLEAN, IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN ViewF3ID VARCHAR(160), IN iRow INT)
BEGIN
    IF IFNULL(FItemID, '') <> '' THEN
        REPLACE INTO MM_tmpProductF (SessionID, RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, IRSRowID, SODRowID, FItemID, FColorID, FSizeID,
               AbcID, LotID, QtyUM1, QtyUM2, QtyUM3, CostUM1, CostUM2, CostAmt, StoreID, LocalID, IvmAcctID, OffAcctID, ProjID, JobID, CostID,
               UMID, QtyUM, CostOM, AmtBefVat, VatID, AmtOfVat, IsScrap, Remark1, Remark2, ViewF3ID, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), '', IFNULL(SOMRowID, ''), IFNULL(MPMRowID, ''),
               IFNULL(MOMRowID, ''), IFNULL(IRSRowID, ''), IFNULL(SODRowID, ''), FItemID, IFNULL(FColorID, ''), IFNULL(FSizeID, ''),
               IFNULL(AbcID, ''), IFNULL(LotID, ''), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(QtyUM3, 0), IFNULL(CostUM1, 0),
               IFNULL(CostUM2, 0), IFNULL(CostAmt, 0), IFNULL(StoreID, ''), IFNULL(LocalID, ''), IFNULL(IvmAcctID, ''), IFNULL(OffAcctID, ''),
               IFNULL(ProjID, ''), IFNULL(JobID, ''), IFNULL(CostID, ''), IFNULL(UMID, ''), IFNULL(QtyUM, 0), IFNULL(CostOM, 0),
               IFNULL(AmtBefVat, 0), IFNULL(VatID, ''), IFNULL(AmtOfVat, 0), IFNULL(IsScrap, 0), IFNULL(Remark1, ''), IFNULL(Remark2, ''),
               IFNULL(ViewF3ID, ''), IFNULL(iRow, 0));
    END IF;
END //

CREATE PROCEDURE MM_spProductM_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT q.*, IFNULL(c.ItemName1, '') AS ItemName1, IFNULL(c.UMID1, '') AS UMID1, IFNULL(c.UMID2, '') AS UMID2, IFNULL(c.UMID3, '') AS UMID3,
           IFNULL(c.iDecUM1, 0) AS iDecUM1, IFNULL(c.iDecUM2, 0) AS iDecUM2, IFNULL(c.iDecUM3, 0) AS iDecUM3, IFNULL(c.Factor1, 1) AS Factor1,
           IFNULL(c.Factor3, 0) AS Factor3, IFNULL(c.IsColor, 0) AS IsColor, IFNULL(c.IsSize, 0) AS IsSize, IFNULL(o.OrderID, '') AS MOID, IFNULL(l.LotNo, '') AS LotNo,
           SUBSTRING_INDEX(q.ViewF3ID, '|', 1) AS FItemID, 0 AS iLocked, '' AS CellHint
      FROM (SELECT m.RowID, m.MRowID, m.SOMRowID, m.MPMRowID, m.MOMRowID, m.SODRowID, m.MItemID, m.MColorID, m.MSizeID, m.AbcID, m.LotID,
                   m.QtyUM1, m.QtyUM2, m.QtyUM3, m.CostUM1, m.CostUM2, m.CostAmt, m.StoreID, m.LocalID, m.IvmAcctID, m.OffAcctID, m.ProjID,
                   m.JobID, m.CostID, m.IsWrap, m.Remark1, m.Remark2, m.ViewF3ID, m.iRow
              FROM MM_tblProductM m WHERE NOT IFNULL(IsTemp, 0) AND m.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.MRowID, t.SOMRowID, t.MPMRowID, t.MOMRowID, t.SODRowID, t.MItemID, t.MColorID, t.MSizeID, t.AbcID, t.LotID,
                   t.QtyUM1, t.QtyUM2, t.QtyUM3, t.CostUM1, t.CostUM2, t.CostAmt, t.StoreID, t.LocalID, t.IvmAcctID, t.OffAcctID, t.ProjID,
                   t.JobID, t.CostID, t.IsWrap, t.Remark1, t.Remark2, t.ViewF3ID, t.iRow
              FROM MM_tmpProductM t WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.MItemID LEFT JOIN MM_tblOrder o ON o.MRowID = q.MOMRowID
      LEFT JOIN CL_tblItemLot l ON l.LotID = q.LotID
     ORDER BY q.iRow;
END //

CREATE PROCEDURE MM_spProductM_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN SOMRowID VARCHAR(20), IN MPMRowID VARCHAR(20),
    IN MOMRowID VARCHAR(20), IN SODRowID VARCHAR(20), IN MItemID VARCHAR(50), IN MColorID VARCHAR(50), IN MSizeID VARCHAR(50),
    IN AbcID VARCHAR(50), IN LotID VARCHAR(50), IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4),
    IN CostUM1 DECIMAL(18,4), IN CostUM2 DECIMAL(18,4), IN CostAmt DECIMAL(18,4), IN StoreID VARCHAR(50), IN LocalID VARCHAR(50),
    IN IvmAcctID VARCHAR(50), IN OffAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN IsWrap BOOLEAN,
    IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN ViewF3ID VARCHAR(160), IN iRow INT)
BEGIN
    IF IFNULL(MItemID, '') <> '' THEN
        REPLACE INTO MM_tmpProductM (SessionID, RowID, MRowID, SOMRowID, MPMRowID, MOMRowID, SODRowID, MItemID, MColorID, MSizeID, AbcID, LotID,
               QtyUM1, QtyUM2, QtyUM3, CostUM1, CostUM2, CostAmt, StoreID, LocalID, IvmAcctID, OffAcctID, ProjID, JobID, CostID, IsWrap, Remark1,
               Remark2, ViewF3ID, iRow)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), '', IFNULL(SOMRowID, ''), IFNULL(MPMRowID, ''),
               IFNULL(MOMRowID, ''), IFNULL(SODRowID, ''), MItemID, IFNULL(MColorID, ''), IFNULL(MSizeID, ''), IFNULL(AbcID, ''), IFNULL(LotID, ''),
               IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(QtyUM3, 0), IFNULL(CostUM1, 0), IFNULL(CostUM2, 0), IFNULL(CostAmt, 0),
               IFNULL(StoreID, ''), IFNULL(LocalID, ''), IFNULL(IvmAcctID, ''), IFNULL(OffAcctID, ''), IFNULL(ProjID, ''), IFNULL(JobID, ''),
               IFNULL(CostID, ''), IFNULL(IsWrap, 0), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(ViewF3ID, ''), IFNULL(iRow, 0));
    END IF;
END //

-- The staged products (SessionID) received over what their order (MOMRowID) still has to receive, allowing the item group's margin
-- (MM_tblMargin.OverMF, OverOF for OF): the order's quantity less the other receipts' (not MRowID).
CREATE PROCEDURE MM_spProductF_Over(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    SELECT q.MOID, q.FItemID AS ItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.FColorID AS ColorID, q.FSizeID AS SizeID,
           IFNULL(c.UMID1, '') AS UMID1, q.QtyMO AS QtyUM1MO, q.QtyMF AS QtyUM1MF, q.QtyUM1
      FROM (SELECT o.OrderID AS MOID, t.FItemID, t.FColorID, t.FSizeID, SUM(t.QtyUM1) AS QtyUM1,
                   (SELECT IFNULL(SUM(f.QtyUM1), 0) FROM MM_tblOrderF f WHERE f.MRowID = t.MOMRowID AND f.FItemID = t.FItemID
                       AND f.FColorID = t.FColorID AND f.FSizeID = t.FSizeID AND f.IsScrap = 0) AS QtyMO,
                   (SELECT IFNULL(SUM(p.QtyUM1), 0) FROM MM_tblProductF p WHERE p.MOMRowID = t.MOMRowID AND p.FItemID = t.FItemID
                       AND p.FColorID = t.FColorID AND p.FSizeID = t.FSizeID AND p.IsScrap = 0 AND p.MRowID <> IFNULL(MRowID, '')) AS QtyMF
              FROM MM_tmpProductF t JOIN MM_tblOrder o ON o.MRowID = t.MOMRowID
             WHERE t.SessionID = SessionID AND t.IsScrap = 0
             GROUP BY o.OrderID, t.MOMRowID, t.FItemID, t.FColorID, t.FSizeID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.FItemID LEFT JOIN MM_tblMargin g ON g.ItemGrpID = c.ItemGrpID
     WHERE q.QtyUM1 + q.QtyMF > q.QtyMO * (1 + IFNULL(IF(TransID IN ('OF', 'OT'), g.OverOF, g.OverMF), 0) / 100);
END //

-- The staged materials used (SessionID) over what their order (MOMRowID) holds of them (issued and moved in, less moved out, less
-- what the order's other receipts used).
CREATE PROCEDURE MM_spProductM_OverB(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT q.MOID, q.MItemID AS ItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.MColorID AS ColorID, q.MSizeID AS SizeID,
           IFNULL(c.UMID1, '') AS UMID1, q.QtyHeld AS QtyUM1BA, q.QtyUM1
      FROM (SELECT o.OrderID AS MOID, t.MItemID, t.MColorID, t.MSizeID, SUM(t.QtyUM1) AS QtyUM1,
                   (SELECT IFNULL(SUM(b.QtyUM1), 0) FROM MM_vwMoveBal b WHERE b.MOMRowID = t.MOMRowID AND b.ItemID = t.MItemID
                       AND b.ColorID = t.MColorID AND b.SizeID = t.MSizeID)
                 - (SELECT IFNULL(SUM(m.QtyUM1), 0) FROM MM_tblProductM m WHERE m.MOMRowID = t.MOMRowID AND m.MItemID = t.MItemID
                       AND m.MColorID = t.MColorID AND m.MSizeID = t.MSizeID AND m.MRowID <> IFNULL(MRowID, '')) AS QtyHeld
              FROM MM_tmpProductM t JOIN MM_tblOrder o ON o.MRowID = t.MOMRowID
             WHERE t.SessionID = SessionID
             GROUP BY o.OrderID, t.MOMRowID, t.MItemID, t.MColorID, t.MSizeID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.MItemID
     WHERE q.QtyUM1 > q.QtyHeld;
END //

-- The staged materials used (SessionID) over their order's material lines (MM_tblOrderM), allowing the item group's margin
-- (OverME2, OverOE2 for OF).
CREATE PROCEDURE MM_spProductM_OverR(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN MRowID VARCHAR(20))
BEGIN
    SELECT q.MOID, q.MItemID AS ItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.MColorID AS ColorID, q.MSizeID AS SizeID,
           IFNULL(c.UMID1, '') AS UMID1, q.QtyNorm AS QtyUM1MO, q.QtyUsed AS QtyUM1MU, q.QtyUM1
      FROM (SELECT o.OrderID AS MOID, t.MItemID, t.MColorID, t.MSizeID, SUM(t.QtyUM1) AS QtyUM1,
                   (SELECT IFNULL(SUM(m.QtyUM1), 0) FROM MM_tblOrderM m WHERE m.MRowID = t.MOMRowID AND m.MItemID = t.MItemID
                       AND m.MColorID = t.MColorID AND m.MSizeID = t.MSizeID) AS QtyNorm,
                   (SELECT IFNULL(SUM(m.QtyUM1), 0) FROM MM_tblProductM m WHERE m.MOMRowID = t.MOMRowID AND m.MItemID = t.MItemID
                       AND m.MColorID = t.MColorID AND m.MSizeID = t.MSizeID AND m.MRowID <> IFNULL(MRowID, '')) AS QtyUsed
              FROM MM_tmpProductM t JOIN MM_tblOrder o ON o.MRowID = t.MOMRowID
             WHERE t.SessionID = SessionID
             GROUP BY o.OrderID, t.MOMRowID, t.MItemID, t.MColorID, t.MSizeID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.MItemID LEFT JOIN MM_tblMargin g ON g.ItemGrpID = c.ItemGrpID
     WHERE q.QtyNorm > 0
       AND q.QtyUM1 + q.QtyUsed > q.QtyNorm * (1 + IFNULL(IF(TransID IN ('OF', 'OT'), g.OverOE2, g.OverME2), 0) / 100);
END //

DELIMITER ;

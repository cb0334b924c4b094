-- Products received (MM_clsProduct: MF, and OM's outsourcing receipts OF and returns OT): the header is a GA_tblEntry voucher with
-- its production data here; the lines (products, scrap and services) on the columns MM_spProductF_Save takes. An outsourcing
-- invoice (OM_tblInvoiceItem) bills the lines.

CREATE TABLE MM_tblProduct (
    MRowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    DebtDate   DATE          NULL,
    DebtAcctID VARCHAR(50)   NOT NULL DEFAULT '',
    PaymentID  VARCHAR(50)   NOT NULL DEFAULT '',
    VatAcctID  VARCHAR(50)   NOT NULL DEFAULT '',
    ExpAcctID  VARCHAR(50)   NOT NULL DEFAULT '',
    JobID      VARCHAR(50)   NOT NULL DEFAULT '',
    CostID     VARCHAR(50)   NOT NULL DEFAULT '',
    IEModeID   VARCHAR(20)   NOT NULL DEFAULT '',
    StageID    VARCHAR(50)   NOT NULL DEFAULT '',
    MachineID  VARCHAR(50)   NOT NULL DEFAULT '',
    ShiftID    VARCHAR(50)   NOT NULL DEFAULT '',
    RunHour    DECIMAL(18,4) NOT NULL DEFAULT 0,
    StopHour   DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsWrap     BOOLEAN       NOT NULL DEFAULT 0,
    IsOT       BOOLEAN       NOT NULL DEFAULT 0,
    IsNoneVat  BOOLEAN       NOT NULL DEFAULT 0,
    IsNoneCost BOOLEAN       NOT NULL DEFAULT 0,
    iSource    TINYINT       NOT NULL DEFAULT 0
);

CREATE TABLE MM_tblProductF (
    RowID     VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID    VARCHAR(20)   NOT NULL DEFAULT '',
    SOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    MPMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    MOMRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    IRSRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    SODRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    FItemID   VARCHAR(50)   NOT NULL DEFAULT '',
    FColorID  VARCHAR(50)   NOT NULL DEFAULT '',
    FSizeID   VARCHAR(50)   NOT NULL DEFAULT '',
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
    UMID      VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM     DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostOM    DECIMAL(18,4) NOT NULL DEFAULT 0,
    AmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    VatID     VARCHAR(50)   NOT NULL DEFAULT '',
    AmtOfVat  DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsScrap   BOOLEAN       NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    ViewF3ID  VARCHAR(160)  NOT NULL DEFAULT '',
    iRow      INT           NOT NULL DEFAULT 0,
    KEY (MRowID),
    KEY (MOMRowID)
);

-- Lines sent by a save, under its SessionID, until the header save takes them.
CREATE TABLE MM_tmpProductF LIKE MM_tblProductF;
ALTER TABLE MM_tmpProductF ADD SessionID VARCHAR(20) NOT NULL FIRST, DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

DELIMITER //

-- The receipts of the menu (OV: the outsourcing receipts and returns an invoice may bill); the Where uses G (the voucher with its
-- object's name, period and invoice data), P (its production data; iHadOV 0 none, 1 some, 2 all of its product lines billed) and A
-- (the right of UserID for the menu TransID in the voucher's branch).
CREATE PROCEDURE MM_spProduct_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @MM_sql = CONCAT('SELECT G.*, P.DebtDate, P.DebtAcctID, P.PaymentID, P.VatAcctID, P.ExpAcctID, P.JobID, P.CostID, P.IEModeID, ',
        'P.StageID, P.MachineID, P.ShiftID, P.RunHour, P.StopHour, P.IsWrap, P.IsOT, P.IsNoneVat, P.IsNoneCost, P.iSource, P.iHadOV ',
        'FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, DATE_FORMAT(e.DocumentDate, ''%Y/%m'') AS PeriodID, e.EntryTime, e.Memo1, ',
        'e.Memo2, e.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, e.BranchID, e.TransID, e.iData, e.ProjID, e.iApp, e.iClosed, ',
        'IFNULL(d.InvForm, '''') AS InvForm, IFNULL(d.InvSeri, '''') AS InvSeri, IFNULL(d.InvNo, '''') AS InvNo, d.InvDate, ',
        'IFNULL(d.InvName, '''') AS InvName, IFNULL(d.InvAddr, '''') AS InvAddr, IFNULL(d.InvCode, '''') AS InvCode, ',
        'IFNULL(d.InvBuyer, '''') AS InvBuyer, IFNULL(d.InvMode, '''') AS InvMode, IFNULL(d.InvRemark, '''') AS InvRemark, ',
        'IFNULL(d.DevTruckID, '''') AS DevTruckID, IFNULL(d.DevShipper, '''') AS DevShipper, IFNULL(d.DevReceiver, '''') AS DevReceiver, ',
        'IFNULL(d.DevDriver, '''') AS DevDriver, IFNULL(d.DevAddr, '''') AS DevAddr, IFNULL(d.DevTel, '''') AS DevTel, ',
        'IFNULL(d.DevWeigh, '''') AS DevWeigh, IFNULL(d.DevMobile, '''') AS DevMobile, 0 AS Inherited, '''' AS SysID, e.CreatorID, e.CreatedDate ',
        'FROM GA_tblEntry e LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID ',
        'LEFT JOIN GA_tblEntryDev d ON d.MRowID = e.MRowID AND d.SessionID = '''' ',
        'WHERE IF(? = ''OV'', e.TransID IN (''OF'', ''OT''), e.TransID = ?)) G ',
        'JOIN (SELECT p.*, (SELECT IF(COUNT(i.RowID) = 0, 0, IF(COUNT(i.RowID) < COUNT(f.RowID), 1, 2)) FROM MM_tblProductF f ',
        'LEFT JOIN OM_tblInvoiceItem i ON i.RowID = f.RowID WHERE f.MRowID = p.MRowID AND f.IsScrap = 0) AS iHadOV FROM MM_tblProduct p) P ',
        'ON P.MRowID = G.MRowID ',
        'LEFT JOIN (SELECT a.BranchID AS aBranchID, a.iSPC FROM AD_tblMenuAllow a WHERE a.UserID = ? AND a.MenuID = ?) A ON A.aBranchID = G.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY G.DocumentDate, G.DocumentID');
    PREPARE MM_stmt FROM @MM_sql;
    EXECUTE MM_stmt USING TransID, TransID, UserID, TransID;
    DEALLOCATE PREPARE MM_stmt;
END //

-- A receipt by its number (or key): its debt and tax data.
CREATE PROCEDURE MM_spProduct_Get(IN MFID VARCHAR(50))
BEGIN
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.ObjectID, e.BranchID, e.TransID, p.DebtDate, p.DebtAcctID, p.PaymentID, p.VatAcctID,
           p.ExpAcctID, p.StageID
      FROM GA_tblEntry e JOIN MM_tblProduct p ON p.MRowID = e.MRowID
     WHERE e.DocumentID = MFID OR e.MRowID = MFID
     ORDER BY e.DocumentID = MFID DESC LIMIT 1;
END //

DELIMITER ;

-- Delivery notes (SI) and sales returns (ST): the document itself is a GA_tblEntry row (with GA_tblEntryDev for delivery and
-- invoice); SM_tblDelivery holds its sales side (debt customer and account, payment, staff, deliverer, VAT account), one row
-- a document; SM_tblDeliveryItem its lines' goods and amounts, SM_tblDeliverySub the same lines' links to the sales order
-- (SOMRowID/SODRowID) and remarks, keyed by the line's RowID. SF_Selling reads them to post a note to the order API.

CREATE TABLE SM_tblDelivery (
    MRowID     VARCHAR(20)  NOT NULL PRIMARY KEY,
    DebtDate   DATETIME     NULL,
    DebtObjID  VARCHAR(50)  NOT NULL DEFAULT '',
    DebtAcctID VARCHAR(50)  NOT NULL DEFAULT '',
    PaymentID  VARCHAR(50)  NOT NULL DEFAULT '',
    StaffID    VARCHAR(50)  NOT NULL DEFAULT '',
    DeliverID  VARCHAR(50)  NOT NULL DEFAULT '',
    VatAcctID  VARCHAR(50)  NOT NULL DEFAULT '',
    CostAcctID VARCHAR(50)  NOT NULL DEFAULT '',
    ProjID     VARCHAR(50)  NOT NULL DEFAULT '',
    JobID      VARCHAR(50)  NOT NULL DEFAULT '',
    CostID     VARCHAR(50)  NOT NULL DEFAULT '',
    IsST       BOOLEAN      NOT NULL DEFAULT 0,
    IsNoneVat  BOOLEAN      NOT NULL DEFAULT 0,
    IsVatCost  BOOLEAN      NOT NULL DEFAULT 0,
    DebtID     VARCHAR(20)  NOT NULL DEFAULT ''
);

CREATE TABLE SM_tblDeliveryItem (
    RowID      VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID     VARCHAR(20)   NOT NULL,
    ItemID     VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID    VARCHAR(25)   NOT NULL DEFAULT 'ZZZ',
    SizeID     VARCHAR(25)   NOT NULL DEFAULT 'ZZZ',
    AbcID      VARCHAR(25)   NOT NULL DEFAULT 'ZZZ',
    LotID      VARCHAR(25)   NOT NULL DEFAULT '',
    UMID       VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM      DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1     DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2     DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3     DECIMAL(18,4) NOT NULL DEFAULT 0,
    UnitUM     DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmt    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmt    DECIMAL(18,4) NOT NULL DEFAULT 0,
    VatID      VARCHAR(10)   NOT NULL DEFAULT '',
    OrglAmtVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    StoreID    VARCHAR(50)   NOT NULL DEFAULT '',
    LocalID    VARCHAR(50)   NOT NULL DEFAULT '',
    iRow       INT           NOT NULL DEFAULT 0,
    PercentDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM1       DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM2       DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt       DECIMAL(18,4) NOT NULL DEFAULT 0,
    IvmAcctID     VARCHAR(50)   NOT NULL DEFAULT '',
    OffAcctID     VARCHAR(50)   NOT NULL DEFAULT '',
    SaleAcctID    VARCHAR(50)   NOT NULL DEFAULT '',
    DisAcctID     VARCHAR(50)   NOT NULL DEFAULT '',
    ProjID        VARCHAR(50)   NOT NULL DEFAULT '',
    SignalID      VARCHAR(10)   NOT NULL DEFAULT '',
    IdentityID    VARCHAR(50)   NOT NULL DEFAULT '',
    RdRowID       VARCHAR(20)   NOT NULL DEFAULT '',
    IsScale       BOOLEAN       NOT NULL DEFAULT 0,
    IsFixed       BOOLEAN       NOT NULL DEFAULT 0,
    IsGift        BOOLEAN       NOT NULL DEFAULT 0,
    KEY (MRowID)
);

CREATE TABLE SM_tblDeliverySub (
    RowID    VARCHAR(20)  NOT NULL PRIMARY KEY,
    MRowID   VARCHAR(20)  NOT NULL,
    SOMRowID VARCHAR(20)  NOT NULL DEFAULT '',
    SODRowID VARCHAR(20)  NOT NULL DEFAULT '',
    IRSRowID VARCHAR(20)  NOT NULL DEFAULT '',
    SIMRowID VARCHAR(20)  NOT NULL DEFAULT '',
    Remark1  VARCHAR(250) NOT NULL DEFAULT '',
    Remark2  VARCHAR(250) NOT NULL DEFAULT '',
    Label    VARCHAR(20)  NOT NULL DEFAULT '',
    KEY (MRowID)
);

DELIMITER //

-- The notes, returns and invoices (SI, ST, SV) that Where picks (alias G; TransID is the asking screen's: a screen's Where keeps to
-- its own kind, a picker's to the documents it takes, e.g. a return's to the notes), with the fields their headers bind (the debt,
-- invoice and customs dates the document's when none is kept, as the screens set them; iInvoiced once an invoice SV takes a line;
-- iHadSV, the box "billed" and the lists' default find "iHadSV <= 1": 0 no line billed by an SV, 1 some lines, 2 every line;
-- OrglAmt and BaseAmt: the sums of the document's own lines, a note's or an invoice's).
-- The lines' accounts and the debt's second account are not kept apart yet: they come as the note's.
CREATE PROCEDURE SM_spDelivery_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @SM_sql = CONCAT('SELECT G.* FROM (SELECT e.MRowID, e.DocumentID, e.DocumentDate, DATE_FORMAT(e.DocumentDate, ''%Y/%m'') AS PeriodID, ',
        'e.EntryTime, e.Memo1, e.Memo2, e.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, e.BranchID, e.TransID, e.iData, ',
        'e.OrglID, e.OrglRate, e.iApp, e.iClosed, e.CreatorID, 0 AS iColor, '''' AS RefID, ',
        '(SELECT CASE COUNT(DISTINCT i.RowID) WHEN 0 THEN 0 WHEN COUNT(DISTINCT d.RowID) THEN 2 ELSE 1 END FROM SM_tblDeliveryItem d ',
        'LEFT JOIN SM_tblInvoiceItem i ON i.RowID = d.RowID AND i.MRowID <> '''' WHERE d.MRowID = e.MRowID) AS iHadSV, ',
        'IF(EXISTS (SELECT 1 FROM SM_tblInvoiceItem i JOIN SM_tblDeliveryItem d ON d.RowID = i.RowID WHERE d.MRowID = e.MRowID AND i.MRowID <> ''''), 1, 0) AS iInvoiced, ',
        'IFNULL(s.DebtDate, e.DocumentDate) AS DebtDate, IFNULL(s.DebtObjID, '''') AS DebtObjID, IFNULL(s.DebtAcctID, '''') AS DebtAcctID, ',
        'IFNULL(s.DebtAcctID, '''') AS DebtAcctID2, IFNULL(s.DebtID, '''') AS DebtID, IFNULL(s.PaymentID, '''') AS PaymentID, ',
        'IFNULL(s.StaffID, '''') AS StaffID, IFNULL(s.DeliverID, '''') AS DeliverID, IFNULL(s.VatAcctID, '''') AS VatAcctID, ',
        'IFNULL(s.CostAcctID, '''') AS CostAcctID, IFNULL(s.ProjID, '''') AS ProjID, IFNULL(s.JobID, '''') AS JobID, ',
        'IFNULL(s.CostID, '''') AS CostID, IFNULL(s.IsST, 0) AS IsST, IFNULL(s.IsNoneVat, 0) AS IsNoneVat, IFNULL(s.IsVatCost, 0) AS IsVatCost, ',
        'IFNULL(v.DevTruckID, '''') AS DevTruckID, IFNULL(v.DevAddrID, '''') AS DevAddrID, IFNULL(v.DevShipper, '''') AS DevShipper, ',
        'IFNULL(v.DevReceiver, '''') AS DevReceiver, IFNULL(v.DevDriver, '''') AS DevDriver, IFNULL(v.DevTruck, '''') AS DevTruck, ',
        'IFNULL(v.DevAddr, '''') AS DevAddr, IFNULL(v.DevTel, '''') AS DevTel, IFNULL(v.DevWeigh, '''') AS DevWeigh, ',
        'IFNULL(v.DevRemark, '''') AS DevRemark, IFNULL(v.Invoice, '''') AS Invoice, IFNULL(v.InvForm, '''') AS InvForm, ',
        'IFNULL(v.InvSeri, '''') AS InvSeri, IFNULL(v.InvNo, '''') AS InvNo, IFNULL(v.InvDate, e.DocumentDate) AS InvDate, IFNULL(v.InvName, '''') AS InvName, ',
        'IFNULL(v.InvAddr, '''') AS InvAddr, IFNULL(v.InvCode, '''') AS InvCode, IFNULL(v.InvIDNo, '''') AS InvIDNo, ',
        'IFNULL(v.InvBuyer, '''') AS InvBuyer, IFNULL(v.InvMode, '''') AS InvMode, IFNULL(v.InvRemark, '''') AS InvRemark, ',
        'IFNULL(v.CusNo, '''') AS CusNo, IFNULL(v.CusDate, e.DocumentDate) AS CusDate, IFNULL(v.CusNationID, '''') AS CusNationID, IFNULL(v.CusText, '''') AS CusText, ',
        'IFNULL(v.CusItem, '''') AS CusItem, IFNULL(v.CusTruck, '''') AS CusTruck, ',
        '(SELECT IFNULL(SUM(d.OrglAmt), 0) FROM SM_tblDeliveryItem d WHERE d.MRowID = e.MRowID) + (SELECT IFNULL(SUM(i.OrglAmt), 0) FROM SM_tblInvoiceItem i WHERE i.MRowID = e.MRowID) AS OrglAmt, ',
        '(SELECT IFNULL(SUM(d.BaseAmt), 0) FROM SM_tblDeliveryItem d WHERE d.MRowID = e.MRowID) + (SELECT IFNULL(SUM(i.BaseAmt), 0) FROM SM_tblInvoiceItem i WHERE i.MRowID = e.MRowID) AS BaseAmt ',
        'FROM GA_tblEntry e JOIN SM_tblDelivery s ON s.MRowID = e.MRowID LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = '''' ',
        'LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID) G ',
        IFNULL(`Where`, ''), ' ORDER BY G.DocumentDate, G.DocumentID');
    PREPARE SM_stmt FROM @SM_sql;
    EXECUTE SM_stmt;
    DEALLOCATE PREPARE SM_stmt;
END //

-- The note's lines with their order links and remarks and the item's name and units (IsTemp: those staged under the session
-- given as MRowID in SM_tblDeliveryTmp). The flags come as numbers: the union makes them TINYINT(4), which a new line would leave null.
-- iLocked 2 on a line that an invoice SV took: the screen keeps its item and unit and refuses its delete.
CREATE PROCEDURE SM_spDeliveryItem_Load(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.MRowID, d.SOMRowID, d.SODRowID, d.IRSRowID, d.SIMRowID, d.ItemID,
           IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(i.ItemName1, '') AS CellHint, IFNULL(i.iItem, 0) AS iItem,
           d.ColorID, d.SizeID, d.AbcID, d.LotID, '' AS LotNo, d.IdentityID, d.UMID, IFNULL(i.UMID1, '') AS UMID1,
           IFNULL(i.UMID2, '') AS UMID2, IFNULL(i.UMID3, '') AS UMID3, IFNULL(i.Factor, 1) AS Factor,
           IFNULL(i.Factor1, 1) AS Factor1, IFNULL(i.Factor3, 1) AS Factor3,
           IFNULL(i.iDecUM, 0) AS iDecUM, IFNULL(i.iDecUM1, 0) AS iDecUM1, IFNULL(i.iDecUM2, 0) AS iDecUM2, IFNULL(i.iDecUM3, 0) AS iDecUM3, d.QtyUM, d.QtyUM1, d.QtyUM2, d.QtyUM3, d.UnitUM,
           d.OrglAmt, d.BaseAmt, d.PercentDis, d.OrglAmtDis, d.BaseAmtDis, d.OrglAmtBefVat, d.BaseAmtBefVat, d.VatID, d.OrglAmtVat,
           d.BaseAmtVat, d.OrglAmtBefVat + d.OrglAmtVat AS OrglAmtAftVat, d.BaseAmtBefVat + d.BaseAmtVat AS BaseAmtAftVat, d.StoreID,
           d.LocalID, d.IvmAcctID, d.OffAcctID, d.SaleAcctID, d.DisAcctID, d.ProjID, d.SignalID, '' AS FrameID,
           IF(EXISTS (SELECT 1 FROM SM_tblInvoiceItem v WHERE v.RowID = d.RowID AND v.MRowID <> ''), 2, 0) AS iLocked,
           IFNULL(s.OrderID, '') AS SOID, CAST(d.IsScale AS SIGNED) AS IsScale, CAST(d.IsFixed AS SIGNED) AS IsFixed, CAST(d.IsGift AS SIGNED) AS IsGift, d.RdRowID,
           d.CostUM1, d.CostUM2, d.CostAmt, d.Remark1, d.Remark2, d.Label, d.iRow
      FROM (SELECT t.RowID, t.MRowID, t.SOMRowID, t.SODRowID, t.IRSRowID, t.SIMRowID, t.ItemID, t.ColorID, t.SizeID, t.AbcID, t.LotID,
                   t.IdentityID, t.UMID, t.QtyUM, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.UnitUM, t.OrglAmt, t.BaseAmt, t.PercentDis, t.OrglAmtDis,
                   t.BaseAmtDis, t.OrglAmtBefVat, t.BaseAmtBefVat, t.VatID, t.OrglAmtVat, t.BaseAmtVat, t.StoreID, t.LocalID, t.IvmAcctID,
                   t.OffAcctID, t.SaleAcctID, t.DisAcctID, t.ProjID, t.SignalID, t.IsScale, t.IsFixed, t.IsGift, t.RdRowID, t.CostUM1,
                   t.CostUM2, t.CostAmt, t.Remark1, t.Remark2, t.Label, t.iRow
              FROM SM_tblDeliveryTmp t WHERE IsTemp AND t.SessionID = MRowID
            UNION ALL
            SELECT o.RowID, o.MRowID, IFNULL(b.SOMRowID, ''), IFNULL(b.SODRowID, ''), IFNULL(b.IRSRowID, ''), IFNULL(b.SIMRowID, ''), o.ItemID,
                   o.ColorID, o.SizeID, o.AbcID, o.LotID, o.IdentityID, o.UMID, o.QtyUM, o.QtyUM1, o.QtyUM2, o.QtyUM3, o.UnitUM, o.OrglAmt,
                   o.BaseAmt, o.PercentDis, o.OrglAmtDis, o.BaseAmtDis, o.OrglAmtBefVat, o.BaseAmtBefVat, o.VatID, o.OrglAmtVat, o.BaseAmtVat,
                   o.StoreID, o.LocalID, o.IvmAcctID, o.OffAcctID, o.SaleAcctID, o.DisAcctID, o.ProjID, o.SignalID, o.IsScale, o.IsFixed,
                   o.IsGift, o.RdRowID, o.CostUM1, o.CostUM2, o.CostAmt, IFNULL(b.Remark1, ''), IFNULL(b.Remark2, ''), IFNULL(b.Label, ''), o.iRow
              FROM SM_tblDeliveryItem o LEFT JOIN SM_tblDeliverySub b ON b.RowID = o.RowID
             WHERE NOT IsTemp AND o.MRowID = MRowID) d
      LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID LEFT JOIN SM_tblOrder s ON s.MRowID = d.SOMRowID
     ORDER BY d.iRow;
END //

-- The lines of document DataID (a note picked in the inherit dialog) as new lines of the note being entered: new row IDs, no note,
-- order or return links, the item's name and units as SM_spDeliveryItem_Load gives them.
CREATE PROCEDURE SM_spDeliveryItem_IHR(IN DataID VARCHAR(20), IN EntryID VARCHAR(20), IN TransID2 VARCHAR(10))
BEGIN
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20) AS RowID, '' AS MRowID, '' AS SOMRowID, '' AS SODRowID, '' AS IRSRowID, '' AS SIMRowID,
           o.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(i.ItemName1, '') AS CellHint, IFNULL(i.iItem, 0) AS iItem,
           o.ColorID, o.SizeID, o.AbcID, o.LotID, '' AS LotNo, o.IdentityID, o.UMID, IFNULL(i.UMID1, '') AS UMID1,
           IFNULL(i.UMID2, '') AS UMID2, IFNULL(i.UMID3, '') AS UMID3, IFNULL(i.Factor, 1) AS Factor, IFNULL(i.Factor1, 1) AS Factor1,
           IFNULL(i.Factor3, 1) AS Factor3, IFNULL(i.iDecUM, 0) AS iDecUM, IFNULL(i.iDecUM1, 0) AS iDecUM1, IFNULL(i.iDecUM2, 0) AS iDecUM2,
           IFNULL(i.iDecUM3, 0) AS iDecUM3, o.QtyUM, o.QtyUM1, o.QtyUM2, o.QtyUM3, o.UnitUM, o.OrglAmt, o.BaseAmt, o.PercentDis,
           o.OrglAmtDis, o.BaseAmtDis, o.OrglAmtBefVat, o.BaseAmtBefVat, o.VatID, o.OrglAmtVat, o.BaseAmtVat,
           o.OrglAmtBefVat + o.OrglAmtVat AS OrglAmtAftVat, o.BaseAmtBefVat + o.BaseAmtVat AS BaseAmtAftVat, o.StoreID, o.LocalID,
           o.IvmAcctID, o.OffAcctID, o.SaleAcctID, o.DisAcctID, o.ProjID, o.SignalID, '' AS FrameID, 0 AS iLocked,
           CAST(o.IsScale AS SIGNED) AS IsScale, CAST(o.IsFixed AS SIGNED) AS IsFixed, CAST(o.IsGift AS SIGNED) AS IsGift, '' AS RdRowID,
           o.CostUM1, o.CostUM2, o.CostAmt, IFNULL(b.Remark1, '') AS Remark1, IFNULL(b.Remark2, '') AS Remark2, IFNULL(b.Label, '') AS Label, o.iRow
      FROM SM_tblDeliveryItem o LEFT JOIN SM_tblDeliverySub b ON b.RowID = o.RowID LEFT JOIN CL_tblItemList i ON i.ItemID = o.ItemID
     WHERE o.MRowID = DataID
     ORDER BY o.iRow;
END //

-- The note's commissions with the receiver's name and the item's units, which the commission buttons (SM_ComGet) fill (IsTmp is 0
-- from the screens: the saved ones).
CREATE PROCEDURE SM_spDeliveryCom_Load(IN MRowID VARCHAR(20), IN IsTmp TINYINT)
BEGIN
    SELECT c.RowID, c.MRowID, c.ReceiverID, IFNULL(o.ObjectName1, '') AS ReceiverName, c.ItemID, c.QtyUM1, c.QtyUM2,
           c.UnitCom1, c.UnitCom2, c.PerCom, c.BaseAmt, c.ComAmt, IFNULL(i.UMID1, '') AS UMID1, IFNULL(i.UMID2, '') AS UMID2
      FROM SM_tblDeliveryCom c LEFT JOIN CL_tblObjectList o ON o.ObjectID = c.ReceiverID LEFT JOIN CL_tblItemList i ON i.ItemID = c.ItemID
     WHERE c.MRowID = MRowID;
END //

-- Marks as denied selling (CL_tblObjectList.IsDenySelling, which SM_Mod.IsDenySelling reads) the customer ObjectID, or every one
-- when it is blank, that the DM setup's rules catch: a receivable debt still owed more than iDenySM1 days past its due date
-- (-1: rule not used), or, with iDenySM2 set, a receivable balance over its debt limit (DM_tblObjectLimit.DebtLimitAR, 0: none).
CREATE PROCEDURE SM_spDelivery_Deny(IN ObjectID VARCHAR(50))
BEGIN
    DECLARE vDays INT DEFAULT IFNULL((SELECT MAX(s.iDenySM1) FROM DM_tblSetup s), -1);
    DECLARE vLimit INT DEFAULT IFNULL((SELECT MAX(s.iDenySM2) FROM DM_tblSetup s), 0);
    UPDATE CL_tblObjectList o
      JOIN (SELECT b.DebtObjID, SUM(b.Bal) AS Bal, MAX(b.Bal > 0 AND b.AgedDay > vDays) AS IsOver
              FROM (SELECT t.DebtID, t.DebtObjID, DATEDIFF(CURDATE(), IFNULL(t.DueDate, t.DebtDate)) AS AgedDay, SUM(d.Debit - d.Credit) AS Bal
                      FROM DM_tblDebtList t JOIN GA_tblEntryDetail d ON d.DebtID = t.DebtID AND d.SessionID = '' AND d.MRowID <> ''
                     WHERE LEFT(t.DebtAcctID, 1) <= '2' AND (IFNULL(ObjectID, '') = '' OR t.DebtObjID = ObjectID)
                     GROUP BY t.DebtID, t.DebtObjID, t.DueDate, t.DebtDate) b
             GROUP BY b.DebtObjID) r ON r.DebtObjID = o.ObjectID
      LEFT JOIN DM_tblObjectLimit l ON l.ObjectID = o.ObjectID
       SET o.IsDenySelling = 1
     WHERE (vDays >= 0 AND r.IsOver = 1) OR (vLimit <> 0 AND IFNULL(l.DebtLimitAR, 0) > 0 AND r.Bal > l.DebtLimitAR);
END //

DELIMITER ;

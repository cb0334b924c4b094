-- Fixed-asset vouchers: purchase (FN), return (FT), adjustment (FA), opening balance (FB), depreciation (FP), liquidation (FS)
-- and prepaid-cost allocation (FE, FC). The header is a general-journal entry (GA_tblEntry) with FA's own fields in FA_tblEntry;
-- the asset lines are FA_tblEntryDetail (staged under SessionID while a save runs), the journal lines that a save writes from them
-- GA_tblEntryDetail (FA_pEntry_Post).

CREATE TABLE FA_tblEntry (
    MRowID       VARCHAR(20)   NOT NULL PRIMARY KEY,
    DebtDate     DATE          NULL,
    DebtObjID    VARCHAR(50)   NOT NULL DEFAULT '',
    DebtAcctID   VARCHAR(50)   NOT NULL DEFAULT '',
    PaymentID    VARCHAR(50)   NOT NULL DEFAULT '',
    StaffID      VARCHAR(50)   NOT NULL DEFAULT '',
    VatAcctID    VARCHAR(50)   NOT NULL DEFAULT '',
    TaxImpAcctID VARCHAR(50)   NOT NULL DEFAULT '',
    VatImpAcctID VARCHAR(50)   NOT NULL DEFAULT '',
    EcsAcctID    VARCHAR(50)   NOT NULL DEFAULT '',
    JobID        VARCHAR(50)   NOT NULL DEFAULT '',
    CostID       VARCHAR(50)   NOT NULL DEFAULT '',
    IsImport     BOOLEAN       NOT NULL DEFAULT 0,
    IsPT         BOOLEAN       NOT NULL DEFAULT 0,
    IsTransfer   BOOLEAN       NOT NULL DEFAULT 0,
    IsST         BOOLEAN       NOT NULL DEFAULT 0
);

CREATE TABLE FA_tblEntryDetail (
    RowID         VARCHAR(20)   NOT NULL,
    MRowID        VARCHAR(20)   NOT NULL DEFAULT '',
    SessionID     VARCHAR(20)   NOT NULL DEFAULT '',
    CardID        VARCHAR(20)   NOT NULL DEFAULT '',
    InvQty        DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUnit      DECIMAL(18,4) NOT NULL DEFAULT 0,
    SellUnit      DECIMAL(18,4) NOT NULL DEFAULT 0,
    FaAmt         DECIMAL(18,4) NOT NULL DEFAULT 0,
    FaLife        INT           NOT NULL DEFAULT 0,
    DepAmt        DECIMAL(18,4) NOT NULL DEFAULT 0,
    DepLife       INT           NOT NULL DEFAULT 0,
    DepCost       DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmt       DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmt       DECIMAL(18,4) NOT NULL DEFAULT 0,
    PercentDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtTax    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtTax    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtEcs    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtEcs    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    VatID         VARCHAR(20)   NOT NULL DEFAULT '',
    OrglAmtVat    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtVat    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OffFaAcctID   VARCHAR(50)   NOT NULL DEFAULT '',
    OffDepAcctID  VARCHAR(50)   NOT NULL DEFAULT '',
    OffAcctID     VARCHAR(50)   NOT NULL DEFAULT '',
    SaleAcctID    VARCHAR(50)   NOT NULL DEFAULT '',
    ProjID        VARCHAR(50)   NOT NULL DEFAULT '',
    JobID         VARCHAR(50)   NOT NULL DEFAULT '',
    CostID        VARCHAR(50)   NOT NULL DEFAULT '',
    Remark1       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2       VARCHAR(250)  NOT NULL DEFAULT '',
    iRow          INT           NOT NULL DEFAULT 0,
    PRIMARY KEY (RowID, SessionID),
    KEY (MRowID),
    KEY (CardID)
);

DELIMITER //

-- The voucher headers of TransID as the FA screens read them (G in their Where; A, the user's right on the menu for the
-- voucher's branch, for a non-administrator's).
CREATE PROCEDURE FA_pEntry_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @FA_sql = CONCAT('SELECT G.* FROM (',
        'SELECT e.MRowID, e.DocumentID, e.DocumentDate, DATE_FORMAT(e.DocumentDate, ''%Y/%m'') AS PeriodID, f.DebtDate, e.Memo1, e.Memo2, e.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, ',
        'IFNULL(f.DebtObjID, '''') AS DebtObjID, IFNULL(f.StaffID, '''') AS StaffID, IFNULL(f.PaymentID, '''') AS PaymentID, ',
        'IFNULL(f.DebtAcctID, '''') AS DebtAcctID, IFNULL(f.VatAcctID, '''') AS VatAcctID, IFNULL(f.TaxImpAcctID, '''') AS TaxImpAcctID, ',
        'IFNULL(f.VatImpAcctID, '''') AS VatImpAcctID, IFNULL(f.EcsAcctID, '''') AS EcsAcctID, e.ProjID, IFNULL(f.JobID, '''') AS JobID, ',
        'IFNULL(f.CostID, '''') AS CostID, e.BranchID, e.TransID, e.OrglRate, e.OrglID, ',
        'IFNULL(v.InvForm, '''') AS InvForm, IFNULL(v.InvSeri, '''') AS InvSeri, IFNULL(v.InvNo, '''') AS InvNo, v.InvDate, IFNULL(v.InvName, '''') AS InvName, ',
        'IFNULL(v.InvAddr, '''') AS InvAddr, IFNULL(v.InvCode, '''') AS InvCode, IFNULL(v.InvBuyer, '''') AS InvBuyer, IFNULL(v.InvMode, '''') AS InvMode, ',
        'IFNULL(v.InvRemark, '''') AS InvRemark, IFNULL(v.CusNo, '''') AS CusNo, v.CusDate, IFNULL(v.CusNationID, '''') AS CusNationID, ',
        'IFNULL(v.CusText, '''') AS CusText, IFNULL(v.CusItem, '''') AS CusItem, IFNULL(v.CusTruck, '''') AS CusTruck, ',
        'IFNULL(v.DevTruckID, '''') AS DevTruckID, IFNULL(v.DevShipper, '''') AS DevShipper, IFNULL(v.DevReceiver, '''') AS DevReceiver, ',
        'IFNULL(v.DevDriver, '''') AS DevDriver, IFNULL(v.DevAddr, '''') AS DevAddr, IFNULL(v.DevTel, '''') AS DevTel, IFNULL(v.DevMobile, '''') AS DevMobile, ',
        'e.iData, IFNULL(f.IsImport, 0) AS IsImport, IFNULL(f.IsPT, 0) AS IsPT, IFNULL(f.IsTransfer, 0) AS IsTransfer, IFNULL(f.IsST, 0) AS IsST, ',
        'e.iApp, 0 AS Inherited, e.iClosed, e.SysID, e.CreatorID, e.CreatedDate, ',
        '(SELECT IFNULL(SUM(d.BaseAmtBefVat + d.BaseAmtVat), 0) FROM FA_tblEntryDetail d WHERE d.MRowID = e.MRowID AND d.SessionID = '''') AS BaseAmtAftVat ',
        'FROM GA_tblEntry e ',
        'LEFT JOIN FA_tblEntry f ON f.MRowID = e.MRowID ',
        'LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = '''' ',
        'LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID ',
        'WHERE e.TransID = ?) G ',
        'LEFT JOIN (SELECT a.BranchID AS aBranchID, a.iSPC FROM AD_tblMenuAllow a WHERE a.UserID = ? AND a.MenuID = ?) A ON A.aBranchID = G.BranchID ',
        IFNULL(`Where`, ''), ' ORDER BY G.DocumentDate, G.DocumentID');
    PREPARE FA_stmt FROM @FA_sql;
    EXECUTE FA_stmt USING TransID, UserID, TransID;
    DEALLOCATE PREPARE FA_stmt;
END //

-- Saves a header (a new one gets its key; an empty number gets TransID + the next four digits) and puts the lines
-- staged under SessionID in place of the voucher's old ones.
CREATE PROCEDURE FA_pEntry_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN OrglID VARCHAR(10),
    IN OrglRate DECIMAL(18,4), IN iData TINYINT, IN iApp TINYINT, IN DebtDate DATE, IN DebtObjID VARCHAR(50), IN DebtAcctID VARCHAR(50),
    IN PaymentID VARCHAR(50), IN StaffID VARCHAR(50), IN VatAcctID VARCHAR(50), IN TaxImpAcctID VARCHAR(50), IN VatImpAcctID VARCHAR(50),
    IN EcsAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN IsImport BOOLEAN, IN IsPT BOOLEAN,
    IN IsTransfer BOOLEAN, IN IsST BOOLEAN, IN SysID VARCHAR(20), IN CreatorID VARCHAR(20), IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(50) DEFAULT IFNULL(DocumentID, '');
    DECLARE vNo INT DEFAULT 0;
    IF vDoc = '' THEN
        SELECT IFNULL(MAX(CAST(SUBSTRING(e.DocumentID, CHAR_LENGTH(TransID) + 1) AS UNSIGNED)), 0) + 1 INTO vNo
          FROM GA_tblEntry e WHERE e.TransID = TransID AND e.DocumentID LIKE CONCAT(TransID, '%');
        SET vDoc = CONCAT(TransID, LPAD(vNo, 4, '0'));
    END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = vID) THEN
        IF vID = '' THEN SET vID = FA_fnNewID(); END IF;
        INSERT INTO GA_tblEntry (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE GA_tblEntry e
       SET e.DocumentID = vDoc, e.DocumentDate = DocumentDate, e.Memo1 = IFNULL(Memo1, ''), e.Memo2 = IFNULL(Memo2, ''),
           e.ObjectID = IFNULL(ObjectID, ''), e.BranchID = IFNULL(BranchID, ''), e.TransID = IFNULL(TransID, ''),
           e.OrglID = IFNULL(OrglID, 'VND'), e.OrglRate = IFNULL(OrglRate, 1), e.ProjID = IFNULL(ProjID, ''),
           e.iData = IFNULL(iData, 1), e.iApp = IFNULL(iApp, 3), e.SysID = IFNULL(SysID, '')
     WHERE e.MRowID = vID;
    DELETE f FROM FA_tblEntry f WHERE f.MRowID = vID;
    INSERT INTO FA_tblEntry (MRowID, DebtDate, DebtObjID, DebtAcctID, PaymentID, StaffID, VatAcctID, TaxImpAcctID, VatImpAcctID,
        EcsAcctID, JobID, CostID, IsImport, IsPT, IsTransfer, IsST)
    VALUES (vID, DebtDate, IFNULL(DebtObjID, ''), IFNULL(DebtAcctID, ''), IFNULL(PaymentID, ''), IFNULL(StaffID, ''), IFNULL(VatAcctID, ''),
        IFNULL(TaxImpAcctID, ''), IFNULL(VatImpAcctID, ''), IFNULL(EcsAcctID, ''), IFNULL(JobID, ''), IFNULL(CostID, ''),
        IFNULL(IsImport, 0), IFNULL(IsPT, 0), IFNULL(IsTransfer, 0), IFNULL(IsST, 0));
    IF EXISTS (SELECT 1 FROM FA_tblEntryDetail d WHERE d.SessionID = SessionID) THEN
        DELETE d FROM FA_tblEntryDetail d WHERE d.MRowID = vID AND d.SessionID = '';
        UPDATE FA_tblEntryDetail d SET d.MRowID = vID, d.SessionID = '' WHERE d.SessionID = SessionID;
    END IF;
    IF EXISTS (SELECT 1 FROM GA_tblEntryDev v WHERE v.SessionID = SessionID) THEN
        DELETE v FROM GA_tblEntryDev v WHERE v.MRowID = vID AND v.SessionID = '';
        UPDATE GA_tblEntryDev v SET v.MRowID = vID, v.SessionID = '' WHERE v.SessionID = SessionID;
    END IF;
    CALL FA_pEntry_Post(vID);
    SELECT vID AS MRowID, vDoc AS DocumentID, TRUE AS IsReturn;
END //

-- The voucher's journal lines (GA_tblEntryDetail, SessionID ''), which GA's reports and the voucher print (GJ1) read, written from
-- FA's lines and the accounts they carry in place of the ones before; each asset line is one offset, debit positive:
-- FN the asset's cost (FaAcctID) and its VAT against the vendor (DebtAcctID, on the voucher's own debt document as GA_spEntryPost_Debt
-- makes a posted voucher's, and so FT's and FS's), the import and excise taxes (TaxImpAcctID, EcsAcctID)
-- and, for an import, the VAT against VatImpAcctID; FT the same the other way round; FS the depreciation (DepAcctID) and what is
-- left (OffAcctID) against the cost, the customer against the sale (SaleAcctID) and its VAT; the depreciation run (FP, SysID Dep)
-- OffFaAcctID against OffDepAcctID; an adjustment or opening balance (FA, FB) the cost against OffFaAcctID and OffDepAcctID against
-- the depreciation; FE each cost's allocation account (AlloAcctID) against its prepaid account (PreAcctID).
CREATE PROCEDURE FA_pEntry_Post(IN MRowID VARCHAR(20))
BEGIN
    DELETE g FROM GA_tblEntryDetail g WHERE g.MRowID = MRowID AND g.SessionID = '';
    INSERT INTO GA_tblEntryDetail (RowID, MRowID, SessionID, AccountID, Debit, Credit, OrglAmt, DebtObjID, DebtID, OrglID, OrglRate, ProjID,
        JobID, CostID, Remark1, OffsetID, VatID, VatAcctID, BaseAmtBefVat, BaseAmtVat, iRow)
    WITH x AS (
        SELECT d.*, IFNULL(a.FaAcctID, '') AS FaAcctID, IFNULL(a.DepAcctID, '') AS DepAcctID, f.DebtObjID, f.DebtAcctID,
               f.VatAcctID, f.TaxImpAcctID, f.VatImpAcctID, f.EcsAcctID, f.IsImport, IF(e.TransID = 'FT', -1, 1) AS s,
               CASE WHEN e.TransID IN ('FN', 'FT') THEN 'N' WHEN e.TransID = 'FS' THEN 'S'
                    WHEN e.TransID = 'FP' OR e.SysID = 'Dep' THEN 'P' ELSE 'A' END AS Kind,
               IF(d.Remark1 <> '', d.Remark1, e.Memo1) AS Memo, ROW_NUMBER() OVER (ORDER BY d.iRow, d.RowID) AS o
          FROM GA_tblEntry e JOIN FA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
          LEFT JOIN FA_tblEntry f ON f.MRowID = e.MRowID LEFT JOIN FA_tblAssetList a ON a.CardID = d.CardID
         WHERE e.MRowID = MRowID),
    j (o, k, AccountID, Amt, OrglAmt, DebtObjID, ProjID, JobID, CostID, Remark1, VatID, VatAcctID, BefVat, Vat) AS (
        SELECT x.o, 1, x.FaAcctID, x.s * x.BaseAmtBefVat, x.s * x.OrglAmtBefVat, '', x.ProjID, x.JobID, x.CostID, x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'N'
        UNION ALL SELECT x.o, 2, x.VatAcctID, x.s * x.BaseAmtVat, x.s * x.OrglAmtVat, '', '', '', '', x.Memo, x.VatID, x.VatAcctID, x.BaseAmtBefVat, x.BaseAmtVat FROM x WHERE x.Kind = 'N'
        UNION ALL SELECT x.o, 3, x.DebtAcctID, -x.s * (x.BaseAmt - x.BaseAmtDis + IF(x.IsImport, 0, x.BaseAmtVat)),
                  -x.s * (x.OrglAmt - x.OrglAmtDis + IF(x.IsImport, 0, x.OrglAmtVat)), x.DebtObjID, '', '', '', x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'N'
        UNION ALL SELECT x.o, 4, x.TaxImpAcctID, -x.s * x.BaseAmtTax, -x.s * x.OrglAmtTax, '', '', '', '', x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'N'
        UNION ALL SELECT x.o, 5, x.EcsAcctID, -x.s * x.BaseAmtEcs, -x.s * x.OrglAmtEcs, '', '', '', '', x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'N'
        UNION ALL SELECT x.o, 6, x.VatImpAcctID, -x.s * x.BaseAmtVat, -x.s * x.OrglAmtVat, '', '', '', '', x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'N' AND x.IsImport
        UNION ALL SELECT x.o, 1, x.DepAcctID, x.DepAmt, x.DepAmt, '', '', '', '', x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'S'
        UNION ALL SELECT x.o, 2, x.OffAcctID, x.FaAmt - x.DepAmt, x.FaAmt - x.DepAmt, '', x.ProjID, x.JobID, x.CostID, x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'S'
        UNION ALL SELECT x.o, 3, x.FaAcctID, -x.FaAmt, -x.FaAmt, '', '', '', '', x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'S'
        UNION ALL SELECT x.o, 4, x.DebtAcctID, x.BaseAmtBefVat + x.BaseAmtVat, x.OrglAmtBefVat + x.OrglAmtVat, x.DebtObjID, '', '', '', x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'S'
        UNION ALL SELECT x.o, 5, x.SaleAcctID, -x.BaseAmtBefVat, -x.OrglAmtBefVat, '', x.ProjID, x.JobID, x.CostID, x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'S'
        UNION ALL SELECT x.o, 6, x.VatAcctID, -x.BaseAmtVat, -x.OrglAmtVat, '', '', '', '', x.Memo, x.VatID, x.VatAcctID, x.BaseAmtBefVat, x.BaseAmtVat FROM x WHERE x.Kind = 'S'
        UNION ALL SELECT x.o, 1, x.OffFaAcctID, x.DepAmt, x.DepAmt, '', x.ProjID, x.JobID, x.CostID, x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'P'
        UNION ALL SELECT x.o, 2, x.OffDepAcctID, -x.DepAmt, -x.DepAmt, '', '', '', '', x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'P'
        UNION ALL SELECT x.o, 1, x.FaAcctID, x.FaAmt, x.FaAmt, '', '', '', '', x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'A'
        UNION ALL SELECT x.o, 2, x.OffFaAcctID, -x.FaAmt, -x.FaAmt, '', x.ProjID, x.JobID, x.CostID, x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'A'
        UNION ALL SELECT x.o, 3, x.OffDepAcctID, x.DepAmt, x.DepAmt, '', x.ProjID, x.JobID, x.CostID, x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'A'
        UNION ALL SELECT x.o, 4, x.DepAcctID, -x.DepAmt, -x.DepAmt, '', '', '', '', x.Memo, '', '', 0, 0 FROM x WHERE x.Kind = 'A'
        UNION ALL SELECT DENSE_RANK() OVER (ORDER BY l.RowID), k.k, IF(k.k = 1, l.AlloAcctID, p.PreAcctID), IF(k.k = 1, l.AlloAmt, -l.AlloAmt),
                  IF(k.k = 1, l.AlloAmt, -l.AlloAmt), '', IF(k.k = 1, l.ProjID, ''), IF(k.k = 1, l.JobID, ''), IF(k.k = 1, l.CostID, ''),
                  IF(p.Remark1 <> '', p.Remark1, e.Memo1), '', '', 0, 0
          FROM GA_tblEntry e JOIN FA_tblPreCostAllo l ON l.MRowID = e.MRowID JOIN FA_tblPreCostList p ON p.RowID = l.PreRowID
          JOIN (SELECT 1 AS k UNION ALL SELECT 2) k WHERE e.MRowID = MRowID)
    SELECT FA_fnNewID(), e.MRowID, '', j.AccountID, GREATEST(j.Amt, 0), GREATEST(-j.Amt, 0), ABS(j.OrglAmt), j.DebtObjID,
           IF(j.DebtObjID <> '', e.MRowID, ''), e.OrglID, e.OrglRate,
           j.ProjID, j.JobID, j.CostID, j.Remark1, CAST(j.o AS CHAR), j.VatID, j.VatAcctID, j.BefVat, j.Vat, ROW_NUMBER() OVER (ORDER BY j.o, j.k)
      FROM j JOIN GA_tblEntry e ON e.MRowID = MRowID
     WHERE j.Amt <> 0 OR j.BefVat <> 0;
    DROP TEMPORARY TABLE IF EXISTS GA_ttVch;
    CREATE TEMPORARY TABLE GA_ttVch AS SELECT MRowID AS MRowID, TRUE AS IsMod;
    CALL GA_spEntryPost_Debt();
    DROP TEMPORARY TABLE GA_ttVch;
END //

CREATE PROCEDURE FA_pEntry_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE d FROM FA_tblEntryDetail d WHERE d.MRowID = MRowID AND d.SessionID = '';
    DELETE f FROM FA_tblEntry f WHERE f.MRowID = MRowID;
    CALL GA_spEntry_Del(MRowID);
END //

-- The lines of a voucher (or, IsTemp, those staged under the session given as MRowID) with every column the FA screens read.
CREATE PROCEDURE FA_pEntryDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.MRowID, d.CardID, IFNULL(a.AssetID, '') AS AssetID, IFNULL(a.AssetName1, '') AS AssetName, d.InvQty, d.CostUnit,
           d.SellUnit, d.FaAmt, d.FaLife, d.DepAmt, d.DepLife, d.DepCost, d.OrglAmt, d.BaseAmt, d.PercentDis, d.OrglAmtDis, d.BaseAmtDis,
           d.OrglAmtTax, d.BaseAmtTax, d.OrglAmtEcs, d.BaseAmtEcs, d.OrglAmtBefVat, d.BaseAmtBefVat, d.VatID, d.OrglAmtVat, d.BaseAmtVat,
           d.OrglAmtBefVat + d.OrglAmtVat AS OrglAmtAftVat, d.BaseAmtBefVat + d.BaseAmtVat AS BaseAmtAftVat,
           d.OffFaAcctID, d.OffDepAcctID, d.OffAcctID, d.SaleAcctID, d.ProjID, d.JobID, d.CostID, d.Remark1, d.Remark2, d.iRow,
           a.DepDate, IFNULL(a.FaAcctID, '') AS FaAcctID, IFNULL(a.DepAcctID, '') AS DepAcctID,
           IFNULL(f.IsProj, 0) AS IsProj1, IFNULL(f.IsJob, 0) AS IsJob1, IFNULL(f.IsCost, 0) AS IsCost1,
           IFNULL(p.IsProj, 0) AS IsProj2, IFNULL(p.IsJob, 0) AS IsJob2, IFNULL(p.IsCost, 0) AS IsCost2
      FROM FA_tblEntryDetail d LEFT JOIN FA_tblAssetList a ON a.CardID = d.CardID
      LEFT JOIN CL_tblAccountList f ON f.AccountID = d.OffFaAcctID LEFT JOIN CL_tblAccountList p ON p.AccountID = d.OffDepAcctID
     WHERE (IFNULL(IsTemp, 0) = 0 AND d.MRowID = IFNULL(MRowID, '') AND d.SessionID = '')
        OR (IFNULL(IsTemp, 0) = 1 AND d.SessionID = IFNULL(MRowID, ''))
     ORDER BY d.iRow;
END //

-- Stages one line under SessionID (a new line gets its key).
CREATE PROCEDURE FA_pEntryDetail_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN CardID VARCHAR(20), IN InvQty DECIMAL(18,4),
    IN CostUnit DECIMAL(18,4), IN SellUnit DECIMAL(18,4), IN FaAmt DECIMAL(18,4), IN FaLife INT, IN DepAmt DECIMAL(18,4), IN DepLife INT,
    IN DepCost DECIMAL(18,4), IN OrglAmt DECIMAL(18,4), IN BaseAmt DECIMAL(18,4), IN PercentDis DECIMAL(18,4), IN OrglAmtDis DECIMAL(18,4),
    IN BaseAmtDis DECIMAL(18,4), IN OrglAmtTax DECIMAL(18,4), IN BaseAmtTax DECIMAL(18,4), IN OrglAmtEcs DECIMAL(18,4),
    IN BaseAmtEcs DECIMAL(18,4), IN OrglAmtBefVat DECIMAL(18,4), IN BaseAmtBefVat DECIMAL(18,4), IN VatID VARCHAR(20),
    IN OrglAmtVat DECIMAL(18,4), IN BaseAmtVat DECIMAL(18,4), IN OffFaAcctID VARCHAR(50), IN OffDepAcctID VARCHAR(50),
    IN OffAcctID VARCHAR(50), IN SaleAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50),
    IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = FA_fnNewID(); END IF;
    DELETE d FROM FA_tblEntryDetail d WHERE d.RowID = vID AND d.SessionID = SessionID;
    -- The screens' open entry row (no asset picked yet) is not a line.
    IF IFNULL(CardID, '') <> '' THEN
    INSERT INTO FA_tblEntryDetail (RowID, SessionID, CardID, InvQty, CostUnit, SellUnit, FaAmt, FaLife, DepAmt, DepLife, DepCost, OrglAmt,
        BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis, OrglAmtTax, BaseAmtTax, OrglAmtEcs, BaseAmtEcs, OrglAmtBefVat, BaseAmtBefVat, VatID,
        OrglAmtVat, BaseAmtVat, OffFaAcctID, OffDepAcctID, OffAcctID, SaleAcctID, ProjID, JobID, CostID, Remark1, Remark2, iRow)
    VALUES (vID, SessionID, IFNULL(CardID, ''), IFNULL(InvQty, 0), IFNULL(CostUnit, 0), IFNULL(SellUnit, 0), IFNULL(FaAmt, 0),
        IFNULL(FaLife, 0), IFNULL(DepAmt, 0), IFNULL(DepLife, 0), IFNULL(DepCost, 0), IFNULL(OrglAmt, 0), IFNULL(BaseAmt, 0),
        IFNULL(PercentDis, 0), IFNULL(OrglAmtDis, 0), IFNULL(BaseAmtDis, 0), IFNULL(OrglAmtTax, 0), IFNULL(BaseAmtTax, 0),
        IFNULL(OrglAmtEcs, 0), IFNULL(BaseAmtEcs, 0), IFNULL(OrglAmtBefVat, 0), IFNULL(BaseAmtBefVat, 0), IFNULL(VatID, ''),
        IFNULL(OrglAmtVat, 0), IFNULL(BaseAmtVat, 0), IFNULL(OffFaAcctID, ''), IFNULL(OffDepAcctID, ''), IFNULL(OffAcctID, ''),
        IFNULL(SaleAcctID, ''), IFNULL(ProjID, ''), IFNULL(JobID, ''), IFNULL(CostID, ''), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(iRow, 0));
    END IF;
END //

-- The lines of an Excel sheet that AP_ImportExcel saved as z<OutputName>_<Table>, by asset code.
CREATE PROCEDURE FA_pEntryDetail_Imp(IN OutputName VARCHAR(100), IN TableName VARCHAR(50))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION CALL FA_pEntryDetail_Load('', 0);
    SET @FA_sql = CONCAT('SELECT '''' AS RowID, '''' AS MRowID, a.CardID, s.AssetID, a.AssetName1 AS AssetName, s.* FROM `',
        REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_', TableName), '`', '``'), '` s JOIN FA_tblAssetList a ON a.AssetID = s.AssetID');
    PREPARE FA_stmt FROM @FA_sql;
    EXECUTE FA_stmt;
    DEALLOCATE PREPARE FA_stmt;
END //

-- Purchase (FN) and return (FT).
CREATE PROCEDURE FA_spPurchase_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    CALL FA_pEntry_Find(UserID, TransID, `Where`);
END //

CREATE PROCEDURE FA_spPurchase_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN OrglID VARCHAR(10),
    IN OrglRate DECIMAL(18,4), IN iData TINYINT, IN iApp TINYINT, IN DebtDate DATE, IN DebtObjID VARCHAR(50), IN DebtAcctID VARCHAR(50),
    IN PaymentID VARCHAR(50), IN StaffID VARCHAR(50), IN VatAcctID VARCHAR(50), IN TaxImpAcctID VARCHAR(50), IN VatImpAcctID VARCHAR(50),
    IN EcsAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN IsImport BOOLEAN, IN IsPT BOOLEAN,
    IN SysID VARCHAR(20), IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    CALL FA_pEntry_Save(MRowID, DocumentID, DocumentDate, Memo1, Memo2, ObjectID, BranchID, TransID, OrglID, OrglRate, iData, iApp,
        DebtDate, DebtObjID, DebtAcctID, PaymentID, StaffID, VatAcctID, TaxImpAcctID, VatImpAcctID, EcsAcctID, ProjID, JobID, CostID,
        IsImport, IsPT, 0, 0, SysID, CreatorID, SessionID);
END //

CREATE PROCEDURE FA_spPurchase_Del(IN MRowID VARCHAR(20))
BEGIN
    CALL FA_pEntry_Del(MRowID);
END //

CREATE PROCEDURE FA_spPurchaseDetail_Load(IN MRowID VARCHAR(20))
BEGIN
    CALL FA_pEntryDetail_Load(MRowID, 0);
END //

-- A bought asset's cost is the line's amount before VAT.
CREATE PROCEDURE FA_spPurchaseDetail_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN CardID VARCHAR(20), IN FaLife INT,
    IN InvQty DECIMAL(18,4), IN CostUnit DECIMAL(18,4), IN OrglAmt DECIMAL(18,4), IN BaseAmt DECIMAL(18,4), IN PercentDis DECIMAL(18,4),
    IN OrglAmtDis DECIMAL(18,4), IN BaseAmtDis DECIMAL(18,4), IN OrglAmtTax DECIMAL(18,4), IN BaseAmtTax DECIMAL(18,4),
    IN OrglAmtEcs DECIMAL(18,4), IN BaseAmtEcs DECIMAL(18,4), IN OrglAmtBefVat DECIMAL(18,4), IN BaseAmtBefVat DECIMAL(18,4),
    IN VatID VARCHAR(20), IN OrglAmtVat DECIMAL(18,4), IN BaseAmtVat DECIMAL(18,4), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    CALL FA_pEntryDetail_Save(SessionID, RowID, CardID, InvQty, CostUnit, 0, BaseAmtBefVat, FaLife, 0, 0, 0, OrglAmt, BaseAmt, PercentDis,
        OrglAmtDis, BaseAmtDis, OrglAmtTax, BaseAmtTax, OrglAmtEcs, BaseAmtEcs, OrglAmtBefVat, BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat,
        '', '', '', '', '', '', '', Remark1, Remark2, iRow);
END //

CREATE PROCEDURE FA_spPurchaseDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL FA_pEntryDetail_Imp(OutputName, 'FA_tmpPurchaseDetail');
END //

-- Adjustment (FA), opening balance (FB) and depreciation (FP).
CREATE PROCEDURE FA_spAdjust_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    CALL FA_pEntry_Find(UserID, TransID, `Where`);
END //

CREATE PROCEDURE FA_spAdjust_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN iData TINYINT, IN iApp TINYINT,
    IN SysID VARCHAR(20), IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    CALL FA_pEntry_Save(MRowID, DocumentID, DocumentDate, Memo1, Memo2, ObjectID, BranchID, TransID, 'VND', 1, iData, iApp,
        NULL, '', '', '', '', '', '', '', '', '', '', '', 0, 0, 0, 0, SysID, CreatorID, SessionID);
END //

CREATE PROCEDURE FA_spAdjust_Del(IN MRowID VARCHAR(20))
BEGIN
    CALL FA_pEntry_Del(MRowID);
END //

CREATE PROCEDURE FA_spAdjustDetail_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    CALL FA_pEntryDetail_Load(MRowID, IsTemp);
END //

CREATE PROCEDURE FA_spAdjustDetail_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN CardID VARCHAR(20), IN InvQty DECIMAL(18,4),
    IN FaAmt DECIMAL(18,4), IN DepAmt DECIMAL(18,4), IN DepCost DECIMAL(18,4), IN FaLife INT, IN DepLife INT, IN OffFaAcctID VARCHAR(50),
    IN OffDepAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN Remark1 VARCHAR(250),
    IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    CALL FA_pEntryDetail_Save(SessionID, RowID, CardID, InvQty, 0, 0, FaAmt, FaLife, DepAmt, DepLife, DepCost, 0, 0, 0, 0, 0, 0, 0, 0, 0,
        0, 0, '', 0, 0, OffFaAcctID, OffDepAcctID, '', '', ProjID, JobID, CostID, Remark1, Remark2, iRow);
END //

CREATE PROCEDURE FA_spAdjustDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL FA_pEntryDetail_Imp(OutputName, 'FA_tmpAdjustDetail');
END //

-- Liquidation (FS): the asset leaves at its cost and accumulated depreciation to date.
CREATE PROCEDURE FA_spLiquidation_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    CALL FA_pEntry_Find(UserID, TransID, `Where`);
END //

CREATE PROCEDURE FA_spLiquidation_Save(IN MRowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN Memo1 VARCHAR(250),
    IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN OrglID VARCHAR(10),
    IN OrglRate DECIMAL(18,4), IN iData TINYINT, IN iApp TINYINT, IN DebtDate DATE, IN DebtObjID VARCHAR(50), IN DebtAcctID VARCHAR(50),
    IN PaymentID VARCHAR(50), IN StaffID VARCHAR(50), IN VatAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50),
    IN IsTransfer BOOLEAN, IN IsST BOOLEAN, IN SysID VARCHAR(20), IN CreatorID VARCHAR(20), IN iSave TINYINT, IN SessionID VARCHAR(20))
BEGIN
    CALL FA_pEntry_Save(MRowID, DocumentID, DocumentDate, Memo1, Memo2, ObjectID, BranchID, TransID, OrglID, OrglRate, iData, iApp,
        DebtDate, DebtObjID, DebtAcctID, PaymentID, StaffID, VatAcctID, '', '', '', ProjID, JobID, '', 0, 0, IsTransfer, IsST,
        SysID, CreatorID, SessionID);
END //

CREATE PROCEDURE FA_spLiquidation_Del(IN MRowID VARCHAR(20))
BEGIN
    CALL FA_pEntry_Del(MRowID);
END //

CREATE PROCEDURE FA_spLiquidationDetail_Load(IN MRowID VARCHAR(20))
BEGIN
    CALL FA_pEntryDetail_Load(MRowID, 0);
END //

CREATE PROCEDURE FA_spLiquidationDetail_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN CardID VARCHAR(20), IN InvQty DECIMAL(18,4),
    IN SellUnit DECIMAL(18,4), IN OrglAmt DECIMAL(18,4), IN BaseAmt DECIMAL(18,4), IN PercentDis DECIMAL(18,4), IN OrglAmtDis DECIMAL(18,4),
    IN BaseAmtDis DECIMAL(18,4), IN OrglAmtBefVat DECIMAL(18,4), IN BaseAmtBefVat DECIMAL(18,4), IN VatID VARCHAR(20),
    IN OrglAmtVat DECIMAL(18,4), IN BaseAmtVat DECIMAL(18,4), IN FaAmt DECIMAL(18,4), IN DepAmt DECIMAL(18,4), IN FaLife INT, IN DepLife INT,
    IN OffAcctID VARCHAR(50), IN SaleAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN iRow INT)
BEGIN
    CALL FA_pEntryDetail_Save(SessionID, RowID, CardID, InvQty, 0, SellUnit, FaAmt, FaLife, DepAmt, DepLife, 0, OrglAmt, BaseAmt,
        PercentDis, OrglAmtDis, BaseAmtDis, 0, 0, 0, 0, OrglAmtBefVat, BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat, '', '',
        OffAcctID, SaleAcctID, ProjID, '', '', Remark1, Remark2, iRow);
END //

CREATE PROCEDURE FA_spLiquidationDetail_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL FA_pEntryDetail_Imp(OutputName, 'FA_tmpLiquidationDetail');
END //

DELIMITER ;

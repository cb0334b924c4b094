-- E-invoices of GA vouchers (EV_clsInvoiceList, EV_clsInvoicePub) and the e-invoice reports (EV_rptInvoiceTrial/List/Del).

-- InvStatus 0 prepared, 1 issued, 2 cancelled; a cancelled voucher's next invoice (the replacement) is a new row.
CREATE TABLE EV_tblInvoice (
    EVMRowID    VARCHAR(20)  NOT NULL PRIMARY KEY,
    GAMRowID    VARCHAR(20)  NOT NULL,
    InvID       VARCHAR(10)  NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    InvForm     VARCHAR(20)  NOT NULL DEFAULT '',
    InvSeri     VARCHAR(20)  NOT NULL DEFAULT '',
    InvNo       INT          NOT NULL DEFAULT 0,
    InvDate     DATE         NULL,
    InvStatus   TINYINT UNSIGNED NOT NULL DEFAULT 0,
    VanGuiID    VARCHAR(100) NOT NULL DEFAULT '',
    DesNoted    VARCHAR(250) NOT NULL DEFAULT '',
    DesDate     DATE         NULL,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME(6)  NOT NULL DEFAULT CURRENT_TIMESTAMP(6),
    KEY (GAMRowID)
);

DELIMITER //

-- Copies the session table EV_tmpOut to z<OutputName>_<Name> and drops it.
CREATE PROCEDURE EV_spOutput(IN OutputName VARCHAR(100), IN Name VARCHAR(50))
BEGIN
    SET @EV_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_', Name), '`', '``'), '`');
    SET @EV_sql = CONCAT('DROP TABLE IF EXISTS ', @EV_tbl);
    PREPARE EV_stmt FROM @EV_sql; EXECUTE EV_stmt; DEALLOCATE PREPARE EV_stmt;
    SET @EV_sql = CONCAT('CREATE TABLE ', @EV_tbl, ' AS SELECT o.* FROM EV_tmpOut o');
    PREPARE EV_stmt FROM @EV_sql; EXECUTE EV_stmt; DEALLOCATE PREPARE EV_stmt;
    DROP TEMPORARY TABLE IF EXISTS EV_tmpOut;
END //

-- The voucher's latest e-invoice (no row: none yet).
CREATE PROCEDURE EV_spInvoice_Status(IN GAMRowID VARCHAR(20))
BEGIN
    SELECT i.EVMRowID, i.InvID, i.VanGuiID, i.InvForm, i.InvSeri, i.InvNo, i.InvDate, i.InvStatus
      FROM EV_tblInvoice i
     WHERE i.GAMRowID = GAMRowID
     ORDER BY i.CreatedDate DESC
     LIMIT 1;
END //

-- Header (Fkey = EVMRowID, seller, buyer, totals) and lines of the voucher's invoice into the session tables
-- EV_tmpM / EV_tmpD. A voucher with item lines (SM's notes SI/ST: SM_tblDeliveryItem; its invoices SV: SM_tblInvoiceItem over
-- the notes' lines) lists its items (name, unit, quantity, price, amount less discount) with their VAT, in its currency;
-- another lists its credit lines without VAT code, and its VAT is its lines with one.
CREATE PROCEDURE EV_spInvoice_Data(IN GAMRowID VARCHAR(20), IN EVMRowID VARCHAR(20))
BEGIN
    DECLARE vItems BOOLEAN DEFAULT 0;
    DECLARE vAmt, vVat DECIMAL(18,4) DEFAULT 0;
    DECLARE vVatID VARCHAR(20) DEFAULT '';
    SET vItems = EXISTS (SELECT 1 FROM SM_tblDeliveryItem n WHERE n.MRowID = GAMRowID AND n.ItemID <> '')
              OR EXISTS (SELECT 1 FROM SM_tblInvoiceItem s WHERE s.MRowID = GAMRowID AND s.SessionID = '');
    DROP TEMPORARY TABLE IF EXISTS EV_tmpD;
    CREATE TEMPORARY TABLE EV_tmpD AS
    SELECT d.iRow AS LineNo, d.Remark1 AS ItemName, d.Remark2 AS ItemName2, CAST('' AS CHAR(250)) AS UnitName,
           CAST(1 AS DECIMAL(18,4)) AS Quantity, d.Credit AS Price, d.Credit AS Amount, CAST(0 AS DECIMAL(18,4)) AS DisAmt,
           CAST('' AS CHAR(20)) AS VatID, CAST(0 AS DECIMAL(18,4)) AS VatRate, CAST(0 AS DECIMAL(18,4)) AS VatAmt, d.AccountID
      FROM GA_tblEntryDetail d
     WHERE NOT vItems AND d.MRowID = GAMRowID AND d.SessionID = '' AND d.Credit <> 0 AND d.VatID = ''
    UNION ALL
    SELECT n.iRow, IFNULL(i.ItemName1, n.ItemID), IFNULL(i.ItemName2, ''), IFNULL(NULLIF(u.UMName1, ''), n.UMID), n.QtyUM, n.UnitUM,
           n.OrglAmt, n.OrglAmtDis, n.VatID, IFNULL(v.VatPer, 0), n.OrglAmtVat, n.SaleAcctID
      FROM SM_tblDeliveryItem n
      LEFT JOIN CL_tblItemList i ON i.ItemID = n.ItemID LEFT JOIN CL_tblItemUM u ON u.UMID = n.UMID LEFT JOIN CL_tblVatList v ON v.VatID = n.VatID
     WHERE n.MRowID = GAMRowID AND n.ItemID <> ''
    UNION ALL
    SELECT n.iRow, IFNULL(i.ItemName1, n.ItemID), IFNULL(i.ItemName2, ''), IFNULL(NULLIF(u.UMName1, ''), n.UMID), n.QtyUM, s.UnitUM,
           s.OrglAmt, s.OrglAmtDis, s.VatID, IFNULL(v.VatPer, 0), s.OrglAmtVat, s.SaleAcctID
      FROM SM_tblInvoiceItem s JOIN SM_tblDeliveryItem n ON n.RowID = s.RowID
      LEFT JOIN CL_tblItemList i ON i.ItemID = n.ItemID LEFT JOIN CL_tblItemUM u ON u.UMID = n.UMID LEFT JOIN CL_tblVatList v ON v.VatID = s.VatID
     WHERE s.MRowID = GAMRowID AND s.SessionID = ''
     ORDER BY 1;
    SELECT IFNULL(SUM(t.Amount - t.DisAmt), 0), IFNULL(SUM(t.VatAmt), 0), IFNULL(MAX(t.VatID), '') INTO vAmt, vVat, vVatID FROM EV_tmpD t;
    IF NOT vItems THEN
        SELECT IFNULL(MAX(x.VatID), ''), IFNULL(SUM(x.Credit), 0) INTO vVatID, vVat
          FROM GA_tblEntryDetail x WHERE x.MRowID = GAMRowID AND x.SessionID = '' AND x.VatID <> '';
    END IF;
    DROP TEMPORARY TABLE IF EXISTS EV_tmpM;
    CREATE TEMPORARY TABLE EV_tmpM AS
    SELECT EVMRowID AS Fkey, e.MRowID AS GAMRowID, e.DocumentID, e.DocumentDate, e.BranchID, e.ObjectID,
           IFNULL(i.InvForm, '') AS InvForm, IFNULL(i.InvSeri, '') AS InvSeri, IFNULL(i.InvNo, 0) AS InvNo,
           IFNULL(i.InvDate, CURDATE()) AS InvDate, IFNULL(i.InvStatus, 0) AS InvStatus,
           IFNULL(b.BranchName1, '') AS SellerName, IFNULL(b.BranchAddr1, '') AS SellerAddr, IFNULL(b.TaxCode, '') AS SellerTaxCode,
           IFNULL(NULLIF(v.InvName, ''), IFNULL(o.ObjectName1, '')) AS BuyerName,
           IFNULL(NULLIF(v.InvAddr, ''), IFNULL(o.Address1, '')) AS BuyerAddr,
           IFNULL(NULLIF(v.InvCode, ''), IFNULL(o.TaxCode, '')) AS BuyerTaxCode,
           IFNULL(v.InvBuyer, '') AS Buyer, IFNULL(v.InvMode, '') AS PayMethod, IFNULL(o.Email, '') AS BuyerEmail,
           e.OrglID AS CurrencyID, e.OrglRate AS ExRate, e.Memo1,
           vAmt AS AmtBefVat, vVatID AS VatID, vVat AS VatAmt, vAmt + vVat AS Amount
      FROM GA_tblEntry e
      LEFT JOIN EV_tblInvoice i ON i.EVMRowID = EVMRowID
      LEFT JOIN AD_tblBranchList b ON b.BranchID = e.BranchID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
      LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = ''
     WHERE e.MRowID = GAMRowID;
END //

-- Makes (or reuses) the voucher's prepared invoice on distribution InvID and fills z<OutputName>_EV_tmpInvoiceM/D.
-- No row when the voucher is missing, its invoice is issued, or InvID is not an open distribution of its branch.
CREATE PROCEDURE EV_spInvoice_Prepare(IN GAMRowID VARCHAR(20), IN InvID VARCHAR(10), IN OutputName VARCHAR(100), IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT NULL;
    DECLARE vSt TINYINT DEFAULT NULL;
    DECLARE vBranch VARCHAR(10) DEFAULT NULL;
    SELECT e.BranchID INTO vBranch FROM GA_tblEntry e WHERE e.MRowID = GAMRowID;
    SELECT i.EVMRowID, i.InvStatus INTO vID, vSt FROM EV_tblInvoice i WHERE i.GAMRowID = GAMRowID ORDER BY i.CreatedDate DESC LIMIT 1;
    IF vBranch IS NOT NULL AND IFNULL(vSt, 0) <> 1
       AND EXISTS (SELECT 1 FROM EV_tblInvList l WHERE l.InvID = InvID AND l.IsLocked = 0 AND l.BranchID IN (vBranch, '')) THEN
        IF vID IS NULL OR vSt >= 2 THEN
            SET vID = LEFT(REPLACE(UUID(), '-', ''), 20);
            INSERT INTO EV_tblInvoice (EVMRowID, GAMRowID, BranchID, CreatorID) VALUES (vID, GAMRowID, vBranch, IFNULL(CreatorID, ''));
        END IF;
        UPDATE EV_tblInvoice i JOIN EV_tblInvList l ON l.InvID = InvID
           SET i.InvID = l.InvID, i.InvForm = l.InvForm, i.InvSeri = l.InvSeri
         WHERE i.EVMRowID = vID;
        CALL EV_spInvoice_Data(GAMRowID, vID);
        DROP TEMPORARY TABLE IF EXISTS EV_tmpOut;
        CREATE TEMPORARY TABLE EV_tmpOut AS SELECT m.* FROM EV_tmpM m;
        CALL EV_spOutput(OutputName, 'EV_tmpInvoiceM');
        CREATE TEMPORARY TABLE EV_tmpOut AS SELECT d.* FROM EV_tmpD d;
        CALL EV_spOutput(OutputName, 'EV_tmpInvoiceD');
        SELECT i.EVMRowID, i.InvID, i.VanGuiID, i.InvForm, i.InvSeri, i.InvNo, i.InvDate, i.InvStatus
          FROM EV_tblInvoice i WHERE i.EVMRowID = vID;
    END IF;
END //

-- Writes the issued invoice's number back to the voucher's invoice data.
CREATE PROCEDURE EV_spInvoice_Voucher(IN EVMRowID VARCHAR(20))
BEGIN
    UPDATE GA_tblEntryDev v JOIN EV_tblInvoice i ON i.GAMRowID = v.MRowID
       SET v.InvForm = i.InvForm, v.InvSeri = i.InvSeri, v.InvNo = CAST(i.InvNo AS CHAR), v.InvDate = i.InvDate
     WHERE i.EVMRowID = EVMRowID AND v.SessionID = '';
    UPDATE GA_tblEntryDetail d JOIN EV_tblInvoice i ON i.GAMRowID = d.MRowID
       SET d.InvForm = i.InvForm, d.InvSeri = i.InvSeri, d.InvNo = CAST(i.InvNo AS CHAR), d.InvDate = i.InvDate
     WHERE i.EVMRowID = EVMRowID AND d.SessionID = '' AND d.VatID <> '';
END //

-- The service issued the invoice: its key, form, series and number.
CREATE PROCEDURE EV_spInvoice_Pus(IN EVMRowID VARCHAR(20), IN VanGuiID VARCHAR(100), IN InvForm VARCHAR(20), IN InvSeri VARCHAR(20),
    IN InvNo INT, IN CreatorID VARCHAR(20))
BEGIN
    UPDATE EV_tblInvoice i
       SET i.VanGuiID = IFNULL(VanGuiID, ''), i.InvForm = IFNULL(InvForm, i.InvForm), i.InvSeri = IFNULL(InvSeri, i.InvSeri),
           i.InvNo = IFNULL(InvNo, 0), i.InvDate = CURDATE(), i.InvStatus = 1
     WHERE i.EVMRowID = EVMRowID;
    UPDATE EV_tblInvList l JOIN EV_tblInvoice i ON i.InvID = l.InvID
       SET l.LastNo = GREATEST(l.LastNo, i.InvNo)
     WHERE i.EVMRowID = EVMRowID AND l.InvForm = i.InvForm AND l.InvSeri = i.InvSeri;
    CALL EV_spInvoice_Voucher(EVMRowID);
END //

-- The program's own issuing: the next number of distribution InvID (locked or used up: no row).
CREATE PROCEDURE EV_spInvoice_Pub(IN EVMRowID VARCHAR(20), IN InvID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    DECLARE vNo INT DEFAULT NULL;
    START TRANSACTION;
    SELECT GREATEST(l.LastNo + 1, l.InvNo1) INTO vNo
      FROM EV_tblInvList l
     WHERE l.InvID = InvID AND l.IsLocked = 0 AND GREATEST(l.LastNo + 1, l.InvNo1) <= l.InvNo2
       AND EXISTS (SELECT 1 FROM EV_tblInvoice i WHERE i.EVMRowID = EVMRowID AND i.InvStatus = 0)
       FOR UPDATE;
    IF vNo IS NOT NULL THEN
        UPDATE EV_tblInvList l SET l.LastNo = vNo WHERE l.InvID = InvID;
        UPDATE EV_tblInvoice i JOIN EV_tblInvList l ON l.InvID = InvID
           SET i.InvID = l.InvID, i.InvForm = l.InvForm, i.InvSeri = l.InvSeri, i.InvNo = vNo, i.InvDate = CURDATE(),
               i.InvStatus = 1, i.VanGuiID = i.EVMRowID
         WHERE i.EVMRowID = EVMRowID;
        CALL EV_spInvoice_Voucher(EVMRowID);
    END IF;
    COMMIT;
    SELECT i.EVMRowID, i.InvID, i.VanGuiID, i.InvForm, i.InvSeri, i.InvNo, i.InvDate, i.InvStatus
      FROM EV_tblInvoice i WHERE i.EVMRowID = EVMRowID AND vNo IS NOT NULL;
END //

-- Cancels an issued invoice with its reason.
CREATE PROCEDURE EV_spInvoice_Des(IN EVMRowID VARCHAR(20), IN DesNoted VARCHAR(250), IN CreatorID VARCHAR(20))
BEGIN
    UPDATE EV_tblInvoice i
       SET i.InvStatus = 2, i.DesNoted = IFNULL(DesNoted, ''), i.DesDate = CURDATE()
     WHERE i.EVMRowID = EVMRowID AND i.InvStatus = 1;
END //

-- The service's form, series and number of the invoice.
CREATE PROCEDURE EV_spInvoice_Get(IN EVMRowID VARCHAR(20), IN InvForm VARCHAR(20), IN InvSeri VARCHAR(20), IN InvNo INT, IN CreatorID VARCHAR(20))
BEGIN
    UPDATE EV_tblInvoice i
       SET i.InvForm = IFNULL(InvForm, i.InvForm), i.InvSeri = IFNULL(InvSeri, i.InvSeri), i.InvNo = IFNULL(InvNo, i.InvNo),
           i.InvDate = IFNULL(i.InvDate, CURDATE())
     WHERE i.EVMRowID = EVMRowID;
    CALL EV_spInvoice_Voucher(EVMRowID);
END //

-- Print data of the voucher's invoice (InvType: 1 draft, 2 issued, 3 converted copy) into z<OutputName>_EV_prtInvoice1 (header)
-- and _EV_prtInvoice2 (lines). A draft on distribution InvID shows that distribution's form and series.
CREATE PROCEDURE EV_prtInvoice(IN GAMRowID VARCHAR(20), IN InvID VARCHAR(10), IN InvType TINYINT, IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT '';
    SELECT i.EVMRowID INTO vID FROM EV_tblInvoice i WHERE i.GAMRowID = GAMRowID ORDER BY i.CreatedDate DESC LIMIT 1;
    CALL EV_spInvoice_Data(GAMRowID, vID);
    IF InvType = 1 THEN
        UPDATE EV_tmpM m JOIN EV_tblInvList l ON l.InvID = InvID SET m.InvForm = l.InvForm, m.InvSeri = l.InvSeri;
    END IF;
    DROP TEMPORARY TABLE IF EXISTS EV_tmpOut;
    CREATE TEMPORARY TABLE EV_tmpOut AS SELECT m.*, InvType AS InvType, SessionID AS SessionID FROM EV_tmpM m;
    CALL EV_spOutput(OutputName, 'EV_prtInvoice1');
    CREATE TEMPORARY TABLE EV_tmpOut AS SELECT d.* FROM EV_tmpD d;
    CALL EV_spOutput(OutputName, 'EV_prtInvoice2');
END //

-- Use of each distribution: numbers open at the start (B), registered in the period (A), used (issued, deleted
-- with a replacement, cancelled without one) and open at the end (E). IsBranch groups by branch.
CREATE PROCEDURE EV_rptInvoiceTrial(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS EV_tmpU;
    CREATE TEMPORARY TABLE EV_tmpU AS
    SELECT l.InvID, IF(IsBranch, l.BranchID, '') AS BranchID, l.InvType, l.InvForm, l.InvSeri, l.InvNo1 AS No1, l.InvNo2 AS No2,
           l.BegDate,
           (SELECT IFNULL(MAX(i.InvNo), 0) FROM EV_tblInvoice i WHERE i.InvID = l.InvID AND i.InvStatus >= 1 AND i.InvDate < Date1) AS LastB,
           (SELECT IFNULL(MAX(i.InvNo), 0) FROM EV_tblInvoice i WHERE i.InvID = l.InvID AND i.InvStatus >= 1 AND i.InvDate <= Date2) AS LastE
      FROM EV_tblInvList l
     WHERE (l.BegDate IS NULL OR l.BegDate <= Date2) AND (l.BranchID = '' OR CZ_fnBranch(SessionID, 'ADB', l.BranchID));
    DROP TEMPORARY TABLE IF EXISTS EV_tmpOut;
    CREATE TEMPORARY TABLE EV_tmpOut AS
    SELECT u.BranchID, u.InvType, u.InvForm, u.InvSeri,
           IF(IFNULL(u.BegDate, Date1) < Date1 AND GREATEST(u.LastB + 1, u.No1) <= u.No2, u.No2 - GREATEST(u.LastB + 1, u.No1) + 1, 0)
             + IF(u.BegDate >= Date1, u.No2 - u.No1 + 1, 0) AS InvCount,
           IF(IFNULL(u.BegDate, Date1) < Date1 AND GREATEST(u.LastB + 1, u.No1) <= u.No2, GREATEST(u.LastB + 1, u.No1), 0) AS InvNo1B,
           IF(IFNULL(u.BegDate, Date1) < Date1 AND GREATEST(u.LastB + 1, u.No1) <= u.No2, u.No2, 0) AS InvNo2B,
           IF(u.BegDate >= Date1, u.No1, 0) AS InvNo1A, IF(u.BegDate >= Date1, u.No2, 0) AS InvNo2A,
           IFNULL(p.InvNo1, 0) AS InvNo1, IFNULL(p.InvNo2, 0) AS InvNo2, IFNULL(p.iCount, 0) AS iCount, IFNULL(p.iUsed, 0) AS iUsed,
           IFNULL(p.iDel, 0) AS iDel, IFNULL(p.InvDel, '') AS InvDel, IFNULL(p.iCancel, 0) AS iCancel, IFNULL(p.InvCancel, '') AS InvCancel,
           IF(GREATEST(u.LastE + 1, u.No1) <= u.No2, u.No2 - GREATEST(u.LastE + 1, u.No1) + 1, 0) AS InvCountE,
           IF(GREATEST(u.LastE + 1, u.No1) <= u.No2, GREATEST(u.LastE + 1, u.No1), 0) AS InvNo1E,
           IF(GREATEST(u.LastE + 1, u.No1) <= u.No2, u.No2, 0) AS InvNo2E
      FROM EV_tmpU u
      LEFT JOIN (SELECT i.InvID, MIN(i.InvNo) AS InvNo1, MAX(i.InvNo) AS InvNo2, COUNT(*) AS iCount, SUM(i.InvStatus = 1) AS iUsed,
                        SUM(i.InvStatus >= 2 AND i.IsRep) AS iDel,
                        GROUP_CONCAT(IF(i.InvStatus >= 2 AND i.IsRep, i.InvNo, NULL) ORDER BY i.InvNo) AS InvDel,
                        SUM(i.InvStatus >= 2 AND NOT i.IsRep) AS iCancel,
                        GROUP_CONCAT(IF(i.InvStatus >= 2 AND NOT i.IsRep, i.InvNo, NULL) ORDER BY i.InvNo) AS InvCancel
                   FROM (SELECT v.InvID, v.InvNo, v.InvStatus,
                                EXISTS (SELECT 1 FROM EV_tblInvoice n WHERE n.GAMRowID = v.GAMRowID AND n.InvStatus = 1
                                                                       AND n.CreatedDate > v.CreatedDate) AS IsRep
                           FROM EV_tblInvoice v
                          WHERE v.InvStatus >= 1 AND v.InvDate BETWEEN Date1 AND Date2) i
                  GROUP BY i.InvID) p ON p.InvID = u.InvID
     ORDER BY u.BranchID, u.InvForm, u.InvSeri;
    DROP TEMPORARY TABLE IF EXISTS EV_tmpU;
    CALL EV_spReport_Output(OutputName, 'InvoiceTrial', IsReturn);
END //

-- Writes EV_tmpOut as z<OutputName>_EV_tmp<Name>1 (print) and 2 (pivot); returns its rows for the grid.
CREATE PROCEDURE EV_spReport_Output(IN OutputName VARCHAR(100), IN Name VARCHAR(50), IN IsReturn BOOLEAN)
BEGIN
    DECLARE i INT DEFAULT 1;
    WHILE i <= 2 DO
        SET @EV_tbl = CONCAT('`z', REPLACE(CONCAT(IFNULL(OutputName, ''), '_EV_tmp', Name, i), '`', '``'), '`');
        SET @EV_sql = CONCAT('DROP TABLE IF EXISTS ', @EV_tbl);
        PREPARE EV_stmt FROM @EV_sql; EXECUTE EV_stmt; DEALLOCATE PREPARE EV_stmt;
        SET @EV_sql = CONCAT('CREATE TABLE ', @EV_tbl, ' AS SELECT o.* FROM EV_tmpOut o');
        PREPARE EV_stmt FROM @EV_sql; EXECUTE EV_stmt; DEALLOCATE PREPARE EV_stmt;
        SET i = i + 1;
    END WHILE;
    IF IsReturn THEN SELECT o.* FROM EV_tmpOut o; END IF;
    DROP TEMPORARY TABLE IF EXISTS EV_tmpOut;
END //

-- The invoices issued in the period (by InvDate), whatever their later status, with the voucher's amounts.
CREATE PROCEDURE EV_rptInvoiceList(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL EV_spReport_Rows(SessionID, Date1, Date2, IsBranch, 0);
    CALL EV_spReport_Output(OutputName, 'InvoiceList', IsReturn);
END //

-- The invoices cancelled in the period (by DesDate), with the reason.
CREATE PROCEDURE EV_rptInvoiceDel(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN,
    IN OutputName VARCHAR(100))
BEGIN
    CALL EV_spReport_Rows(SessionID, Date1, Date2, IsBranch, 1);
    CALL EV_spReport_Output(OutputName, 'InvoiceDel', IsReturn);
END //

-- EV_tmpOut: one row an invoice, issued (IsDel 0) or cancelled (IsDel 1) between Date1 and Date2, with the amounts the invoice
-- carries (EV_spInvoice_Data): a voucher with item lines its items' (their journal lines hold the cost too), another its credit lines.
CREATE PROCEDURE EV_spReport_Rows(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN IsBranch BOOLEAN, IN IsDel BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS EV_tmpOut;
    CREATE TEMPORARY TABLE EV_tmpOut AS
    SELECT IF(IsBranch, i.BranchID, '') AS BranchID, i.InvForm, i.InvSeri, i.InvNo, i.InvDate, i.InvStatus,
           CASE i.InvStatus WHEN 1 THEN 'Đã phát hành' ELSE 'Đã xóa bỏ' END AS StatusName,
           e.DocumentID, e.DocumentDate, e.TransID, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName, IFNULL(o.TaxCode, '') AS TaxCode,
           e.Memo1,
           IFNULL(t.Amt, (SELECT IFNULL(SUM(d.Credit), 0) FROM GA_tblEntryDetail d WHERE d.MRowID = e.MRowID AND d.SessionID = '' AND d.VatID = '')) AS AmtBefVat,
           IFNULL(t.Vat, (SELECT IFNULL(SUM(d.Credit), 0) FROM GA_tblEntryDetail d WHERE d.MRowID = e.MRowID AND d.SessionID = '' AND d.VatID <> '')) AS VatAmt,
           IFNULL(t.Amt + t.Vat, (SELECT IFNULL(SUM(d.Credit), 0) FROM GA_tblEntryDetail d WHERE d.MRowID = e.MRowID AND d.SessionID = '')) AS Amount,
           i.DesNoted, i.DesDate, i.VanGuiID, i.GAMRowID, i.EVMRowID
      FROM EV_tblInvoice i
      LEFT JOIN GA_tblEntry e ON e.MRowID = i.GAMRowID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
      LEFT JOIN (SELECT u.MRowID, SUM(u.Amt) AS Amt, SUM(u.Vat) AS Vat
                   FROM (SELECT n.MRowID, n.OrglAmt - n.OrglAmtDis AS Amt, n.OrglAmtVat AS Vat FROM SM_tblDeliveryItem n WHERE n.ItemID <> ''
                         UNION ALL
                         SELECT s.MRowID, s.OrglAmt - s.OrglAmtDis, s.OrglAmtVat FROM SM_tblInvoiceItem s WHERE s.SessionID = '') u
                  GROUP BY u.MRowID) t ON t.MRowID = i.GAMRowID
     WHERE IF(IsDel, i.InvStatus >= 2 AND i.DesDate BETWEEN Date1 AND Date2, i.InvStatus >= 1 AND i.InvDate BETWEEN Date1 AND Date2)
       AND (i.BranchID = '' OR CZ_fnBranch(SessionID, 'ADB', i.BranchID))
     ORDER BY IF(IsBranch, i.BranchID, ''), i.InvForm, i.InvSeri, i.InvNo;
END //

DELIMITER ;

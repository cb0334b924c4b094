-- Input invoice checks (GA_rptInvInVerified, GA40): the invoice lines on the input VAT accounts 133* between the dates, of one
-- seller's tax code (InvCode; '' or '%' all) and of at least InvAmt after VAT, of the branches picked (ADB); the seller in the fixed
-- band.

DELIMITER //

CREATE PROCEDURE GA_rptInvInVerified(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN InvCode VARCHAR(50), IN InvAmt DECIMAL(18,4),
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, d.InvCode, d.InvName, d.InvAddr, d.InvForm, d.InvSeri, d.InvNo, d.InvDate,
           IFNULL(v.InvBuyer, '') AS InvBuyer, d.InvRemark, d.BaseAmtBefVat, d.BaseAmtVat, d.BaseAmtBefVat + d.BaseAmtVat AS BaseAmtAftVat,
           d.VatID, IF(d.VatAcctID <> '', d.VatAcctID, d.AccountID) AS VatAcctID
      FROM GA_tblEntry e
      JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = '' AND d.InvNo <> ''
      LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = ''
     WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
       AND IF(d.VatAcctID <> '', d.VatAcctID, d.AccountID) LIKE '133%'
       AND (IFNULL(InvCode, '') IN ('', '%') OR d.InvCode = InvCode)
       AND d.BaseAmtBefVat + d.BaseAmtVat >= IFNULL(InvAmt, 0) AND GA_fnIn(SessionID, 'ADB', e.BranchID, '')
     ORDER BY d.InvCode, d.InvDate, d.InvNo;
    CALL GA_spReport_Output(OutputName, 'InvInVerified', IsReturn);
END //

DELIMITER ;

-- The VAT invoice lists (GA_rptInvIn GA31, GA_rptInvOut GA32, and their tax-form export): the invoice lines between the dates on
-- the VAT accounts that pass AccountID (GA_fnIn, list CLA5; '' or '%': the input 133* or output 3331* ones) of the branches picked
-- (ADB), with their VAT rate's group and rate.
DELIMITER //

CREATE PROCEDURE GA_spReport_InvList(IN SessionID VARCHAR(20), IN Name VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50),
    IN iData TINYINT, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DECLARE vAcct VARCHAR(50) DEFAULT IF(IFNULL(AccountID, '') IN ('', '%'), IF(Name = 'InvOut', '3331', '133'), AccountID);
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT IFNULL(t.GroupID, '') AS GroupID, e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, d.InvForm, d.InvSeri, d.InvNo, d.InvDate,
           d.InvName, d.InvCode, d.InvAddr, d.InvRemark, d.VatID, IFNULL(t.VatPer, 0) AS VatPer, d.BaseAmtBefVat, d.BaseAmtVat,
           d.BaseAmtBefVat + d.BaseAmtVat AS BaseAmtAftVat, IF(d.VatAcctID <> '', d.VatAcctID, d.AccountID) AS VatAcctID
      FROM GA_tblEntry e
      JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = '' AND d.InvNo <> ''
      LEFT JOIN CL_tblVatList t ON t.VatID = d.VatID
     WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
       AND GA_fnIn(SessionID, 'CLA5', IF(d.VatAcctID <> '', d.VatAcctID, d.AccountID), vAcct) AND GA_fnIn(SessionID, 'ADB', e.BranchID, '')
     ORDER BY GroupID, d.InvDate, d.InvNo;
    CALL GA_spReport_Output(OutputName, Name, IsReturn);
END //

CREATE PROCEDURE GA_rptInvIn(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN iData TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL GA_spReport_InvList(SessionID, 'InvIn', Date1, Date2, AccountID, iData, IsReturn, OutputName);
END //

CREATE PROCEDURE GA_rptInvOut(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN iData TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL GA_spReport_InvList(SessionID, 'InvOut', Date1, Date2, AccountID, iData, IsReturn, OutputName);
END //

DELIMITER ;

-- The invoice check (GA_rptInvCheck, GA39): the lines between the dates, of the branches picked (ADB), on the VAT accounts that pass
-- AccountID (GA_fnIn, list CLA; '' or '%': the input 133* and output 3331* ones) whose invoice lacks its number, date or tax code,
-- is dated after its document, or whose VAT differs by more than 1 from its amount at its rate or from the amount booked; CheckText
-- names each fault.
DELIMITER //

CREATE PROCEDURE GA_rptInvCheck(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN iData TINYINT,
    IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS GA_tmpOut;
    CREATE TEMPORARY TABLE GA_tmpOut AS
    SELECT q.* FROM (
        SELECT e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, d.AccountID, d.InvForm, d.InvSeri, d.InvNo, d.InvDate, d.InvName,
               d.InvCode, d.VatID, IFNULL(t.VatPer, 0) AS VatPer, d.BaseAmtBefVat, d.BaseAmtVat, d.Debit + d.Credit AS BaseAmt,
               CONCAT_WS('; ', IF(d.InvNo = '', N'Thiếu số hóa đơn', NULL), IF(d.InvDate IS NULL, N'Thiếu ngày hóa đơn', NULL),
                   IF(d.InvCode = '', N'Thiếu mã số thuế', NULL), IF(d.InvDate > e.DocumentDate, N'Ngày hóa đơn sau ngày chứng từ', NULL),
                   IF(ABS(d.BaseAmtBefVat * IFNULL(t.VatPer, 0) / 100 - d.BaseAmtVat) > 1, N'Tiền thuế khác thuế suất', NULL),
                   IF(ABS(d.Debit + d.Credit - d.BaseAmtVat) > 1, N'Tiền thuế khác số hạch toán', NULL)) AS CheckText
          FROM GA_tblEntry e
          JOIN GA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
          LEFT JOIN CL_tblVatList t ON t.VatID = d.VatID
         WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
           AND IF(IFNULL(AccountID, '') IN ('', '%'), d.AccountID LIKE '133%' OR d.AccountID LIKE '3331%',
                  GA_fnIn(SessionID, 'CLA', d.AccountID, AccountID)) AND GA_fnIn(SessionID, 'ADB', e.BranchID, '')) q
     WHERE q.CheckText <> ''
     ORDER BY q.DocumentDate, q.DocumentID;
    CALL GA_spReport_Output(OutputName, 'InvCheck', IsReturn);
END //

DELIMITER ;

-- Cash-flow statement lines (CFID) that entries and purchase types point at; GA_spFReportCF_Get lists them for CL_cmbFReportCF.
CREATE TABLE GA_tblFReportCF (
    CFID     VARCHAR(5) NOT NULL PRIMARY KEY,
    CFName1  VARCHAR(250) NOT NULL DEFAULT '',
    CFName2  VARCHAR(250) NOT NULL DEFAULT '',
    iRow     INT NOT NULL DEFAULT 0
);

INSERT INTO GA_tblFReportCF (CFID, CFName1, CFName2, iRow) VALUES
('01', N'Tiền thu từ bán hàng, cung cấp dịch vụ và doanh thu khác', 'Receipts from sales and services', 1),
('02', N'Tiền chi trả cho người cung cấp hàng hóa và dịch vụ', 'Payments to suppliers', 2),
('03', N'Tiền chi trả cho người lao động', 'Payments to employees', 3),
('04', N'Tiền lãi vay đã trả', 'Interest paid', 4),
('05', N'Thuế thu nhập doanh nghiệp đã nộp', 'Income tax paid', 5),
('06', N'Tiền thu khác từ hoạt động kinh doanh', 'Other operating receipts', 6),
('07', N'Tiền chi khác cho hoạt động kinh doanh', 'Other operating payments', 7),
('21', N'Tiền chi để mua sắm, xây dựng tài sản cố định', 'Purchase of fixed assets', 8),
('22', N'Tiền thu từ thanh lý, nhượng bán tài sản cố định', 'Proceeds from disposal of fixed assets', 9),
('23', N'Tiền chi cho vay, mua các công cụ nợ', 'Loans granted', 10),
('24', N'Tiền thu hồi cho vay, bán lại các công cụ nợ', 'Loans collected', 11),
('25', N'Tiền chi đầu tư góp vốn vào đơn vị khác', 'Investments in other entities', 12),
('26', N'Tiền thu hồi đầu tư góp vốn vào đơn vị khác', 'Proceeds from investments', 13),
('27', N'Tiền thu lãi cho vay, cổ tức và lợi nhuận được chia', 'Interest and dividends received', 14),
('31', N'Tiền thu từ phát hành cổ phiếu, nhận vốn góp', 'Proceeds from issuing shares', 15),
('32', N'Tiền trả lại vốn góp, mua lại cổ phiếu', 'Capital returned', 16),
('33', N'Tiền thu từ đi vay', 'Proceeds from borrowings', 17),
('34', N'Tiền trả nợ gốc vay', 'Repayment of borrowings', 18),
('35', N'Tiền trả nợ gốc thuê tài chính', 'Finance lease payments', 19),
('36', N'Cổ tức, lợi nhuận đã trả cho chủ sở hữu', 'Dividends paid', 20);

DELIMITER //

-- LangID 'EG' gives the English names.
CREATE PROCEDURE GA_spFReportCF_Get(IN LangID VARCHAR(10))
BEGIN
    SELECT f.CFID, IF(IFNULL(LangID, '') = 'EG', f.CFName2, f.CFName1) AS Remark
      FROM GA_tblFReportCF f ORDER BY f.iRow, f.CFID;
END //

-- The cash-flow line of a cash line (IsIn: cash received) of the entry MRowID, from the account of its largest offset line (the lines of
-- OffsetID that aren't cash), by the longest prefix in GA_tblFReportCFAcct; an offset no prefix fits gives the other operating
-- receipts (06) or payments (07), a cash-to-cash transfer none.
CREATE FUNCTION GA_fnFReportCF(MRowID VARCHAR(20), OffsetID VARCHAR(10), IsIn BOOLEAN) RETURNS VARCHAR(5)
READS SQL DATA
BEGIN
    DECLARE vAcct VARCHAR(50);
    DECLARE vCF VARCHAR(5);
    SET vAcct = (SELECT o.AccountID FROM GA_tblEntryDetail o
                  WHERE o.MRowID = MRowID AND o.SessionID = '' AND o.OffsetID = OffsetID AND o.AccountID NOT LIKE '11%'
                  ORDER BY o.Debit + o.Credit DESC, o.iRow LIMIT 1);
    IF vAcct IS NULL THEN RETURN ''; END IF;
    SET vCF = (SELECT m.CFID FROM GA_tblFReportCFAcct m
                WHERE vAcct LIKE CONCAT(m.AccountID, '%') AND m.IsIn = IsIn ORDER BY LENGTH(m.AccountID) DESC LIMIT 1);
    RETURN IFNULL(vCF, IF(IsIn, '06', '07'));
END //

DELIMITER ;

-- The cash-flow line that cash received (IsIn) or paid against an account (by its prefix) goes to, for GA43's computed source.
CREATE TABLE GA_tblFReportCFAcct (
    AccountID VARCHAR(50) NOT NULL,
    IsIn      BOOLEAN     NOT NULL,
    CFID      VARCHAR(5)  NOT NULL,
    PRIMARY KEY (AccountID, IsIn)
);

INSERT INTO GA_tblFReportCFAcct (AccountID, IsIn, CFID) VALUES
('511', 1, '01'), ('131', 1, '01'), ('3331', 1, '01'), ('331', 0, '02'), ('15', 0, '02'), ('133', 0, '02'), ('334', 0, '03'),
('635', 0, '04'), ('335', 0, '04'), ('3334', 0, '05'), ('211', 0, '21'), ('213', 0, '21'), ('217', 0, '21'), ('241', 0, '21'),
('711', 1, '22'), ('128', 0, '23'), ('128', 1, '24'), ('221', 0, '25'), ('222', 0, '25'), ('228', 0, '25'), ('221', 1, '26'),
('222', 1, '26'), ('228', 1, '26'), ('515', 1, '27'), ('411', 1, '31'), ('411', 0, '32'), ('341', 1, '33'), ('341', 0, '34'),
('3412', 0, '35'), ('421', 0, '36');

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

DELIMITER ;

-- The statement lines of the balance sheet (BS20), the income statement (PL20) and the cash flows (CF20) of Circular 200, with their
-- terms (see GA_FReport.sql); the cash-flow lines take the names of GA_tblFReportCF.
INSERT INTO GA_tblFReport (FormID, CodeID, Content1, IsGroup, iRow) VALUES
('BS20', '100', N'A - TÀI SẢN NGẮN HẠN', 1, 1),
('BS20', '110', N'I. Tiền và các khoản tương đương tiền', 0, 2),
('BS20', '120', N'II. Đầu tư tài chính ngắn hạn', 0, 3),
('BS20', '130', N'III. Các khoản phải thu ngắn hạn', 0, 4),
('BS20', '140', N'IV. Hàng tồn kho', 0, 5),
('BS20', '150', N'V. Tài sản ngắn hạn khác', 0, 6),
('BS20', '200', N'B - TÀI SẢN DÀI HẠN', 1, 7),
('BS20', '220', N'I. Tài sản cố định', 0, 8),
('BS20', '240', N'II. Tài sản dở dang dài hạn', 0, 9),
('BS20', '250', N'III. Đầu tư tài chính dài hạn', 0, 10),
('BS20', '260', N'IV. Tài sản dài hạn khác', 0, 11),
('BS20', '270', N'TỔNG CỘNG TÀI SẢN', 1, 12),
('BS20', '300', N'C - NỢ PHẢI TRẢ', 1, 13),
('BS20', '310', N'I. Nợ ngắn hạn', 0, 14),
('BS20', '330', N'II. Nợ dài hạn', 0, 15),
('BS20', '400', N'D - VỐN CHỦ SỞ HỮU', 1, 16),
('BS20', '410', N'I. Vốn chủ sở hữu', 0, 17),
('BS20', '440', N'TỔNG CỘNG NGUỒN VỐN', 1, 18);
INSERT INTO GA_tblFReportItem (FormID, CodeID, Kind, Ref, Sign) VALUES
('BS20', '100', 'F', '110', 1), ('BS20', '100', 'F', '120', 1), ('BS20', '100', 'F', '130', 1), ('BS20', '100', 'F', '140', 1), ('BS20', '100', 'F', '150', 1),
('BS20', '110', 'N', '111', 1), ('BS20', '110', 'N', '112', 1), ('BS20', '110', 'N', '113', 1), ('BS20', '120', 'N', '121', 1), ('BS20', '120', 'N', '128', 1),
('BS20', '120', 'N', '2291', 1), ('BS20', '130', 'D', '131', 1), ('BS20', '130', 'D', '331', 1), ('BS20', '130', 'N', '136', 1), ('BS20', '130', 'D', '138', 1),
('BS20', '130', 'N', '141', 1), ('BS20', '130', 'N', '2293', 1), ('BS20', '140', 'N', '15', 1), ('BS20', '140', 'N', '2294', 1), ('BS20', '150', 'N', '242', 1),
('BS20', '150', 'N', '133', 1), ('BS20', '150', 'D', '333', 1), ('BS20', '200', 'F', '220', 1), ('BS20', '200', 'F', '250', 1), ('BS20', '200', 'F', '240', 1),
('BS20', '200', 'F', '260', 1), ('BS20', '220', 'N', '211', 1), ('BS20', '220', 'N', '212', 1), ('BS20', '220', 'N', '213', 1), ('BS20', '220', 'N', '214', 1),
('BS20', '240', 'N', '241', 1), ('BS20', '250', 'N', '221', 1), ('BS20', '250', 'N', '222', 1), ('BS20', '250', 'N', '228', 1), ('BS20', '250', 'N', '2292', 1),
('BS20', '260', 'N', '243', 1), ('BS20', '260', 'N', '244', 1), ('BS20', '270', 'F', '100', 1), ('BS20', '270', 'F', '200', 1), ('BS20', '300', 'F', '310', 1),
('BS20', '300', 'F', '330', 1), ('BS20', '310', 'C', '331', 1), ('BS20', '310', 'C', '131', 1), ('BS20', '310', 'C', '333', 1), ('BS20', '310', 'K', '334', 1),
('BS20', '310', 'K', '335', 1), ('BS20', '310', 'K', '336', 1), ('BS20', '310', 'C', '338', 1), ('BS20', '310', 'K', '341', 1), ('BS20', '310', 'K', '352', 1),
('BS20', '310', 'K', '353', 1), ('BS20', '330', 'K', '343', 1), ('BS20', '330', 'K', '344', 1), ('BS20', '330', 'K', '347', 1), ('BS20', '400', 'F', '410', 1),
('BS20', '410', 'K', '411', 1), ('BS20', '410', 'K', '412', 1), ('BS20', '410', 'K', '413', 1), ('BS20', '410', 'K', '414', 1), ('BS20', '410', 'K', '418', 1),
('BS20', '410', 'K', '419', 1), ('BS20', '410', 'K', '421', 1), ('BS20', '410', 'K', '441', 1), ('BS20', '440', 'F', '300', 1), ('BS20', '440', 'F', '400', 1);
INSERT INTO GA_tblFReport (FormID, CodeID, Content1, IsGroup, iRow) VALUES
('PL20', '01', N'1. Doanh thu bán hàng và cung cấp dịch vụ', 0, 1),
('PL20', '02', N'2. Các khoản giảm trừ doanh thu', 0, 2),
('PL20', '10', N'3. Doanh thu thuần về bán hàng và cung cấp dịch vụ', 1, 3),
('PL20', '11', N'4. Giá vốn hàng bán', 0, 4),
('PL20', '20', N'5. Lợi nhuận gộp về bán hàng và cung cấp dịch vụ', 1, 5),
('PL20', '21', N'6. Doanh thu hoạt động tài chính', 0, 6),
('PL20', '22', N'7. Chi phí tài chính', 0, 7),
('PL20', '25', N'8. Chi phí bán hàng', 0, 8),
('PL20', '26', N'9. Chi phí quản lý doanh nghiệp', 0, 9),
('PL20', '30', N'10. Lợi nhuận thuần từ hoạt động kinh doanh', 1, 10),
('PL20', '31', N'11. Thu nhập khác', 0, 11),
('PL20', '32', N'12. Chi phí khác', 0, 12),
('PL20', '40', N'13. Lợi nhuận khác', 1, 13),
('PL20', '50', N'14. Tổng lợi nhuận kế toán trước thuế', 1, 14),
('PL20', '51', N'15. Chi phí thuế thu nhập doanh nghiệp', 0, 15),
('PL20', '60', N'16. Lợi nhuận sau thuế thu nhập doanh nghiệp', 1, 16);
INSERT INTO GA_tblFReportItem (FormID, CodeID, Kind, Ref, Sign) VALUES
('PL20', '01', 'M', '511', 1), ('PL20', '02', 'P', '521', 1), ('PL20', '10', 'F', '01', 1), ('PL20', '10', 'F', '02', -1), ('PL20', '11', 'P', '632', 1),
('PL20', '20', 'F', '10', 1), ('PL20', '20', 'F', '11', -1), ('PL20', '21', 'M', '515', 1), ('PL20', '22', 'P', '635', 1), ('PL20', '25', 'P', '641', 1),
('PL20', '26', 'P', '642', 1), ('PL20', '30', 'F', '20', 1), ('PL20', '30', 'F', '21', 1), ('PL20', '30', 'F', '22', -1), ('PL20', '30', 'F', '25', -1),
('PL20', '30', 'F', '26', -1), ('PL20', '31', 'M', '711', 1), ('PL20', '32', 'P', '811', 1), ('PL20', '40', 'F', '31', 1), ('PL20', '40', 'F', '32', -1),
('PL20', '50', 'F', '30', 1), ('PL20', '50', 'F', '40', 1), ('PL20', '51', 'P', '821', 1), ('PL20', '60', 'F', '50', 1), ('PL20', '60', 'F', '51', -1);
INSERT INTO GA_tblFReport (FormID, CodeID, Content1, IsGroup, iRow) VALUES
('CF20', '20', N'Lưu chuyển tiền thuần từ hoạt động kinh doanh', 1, 8),
('CF20', '30', N'Lưu chuyển tiền thuần từ hoạt động đầu tư', 1, 16),
('CF20', '40', N'Lưu chuyển tiền thuần từ hoạt động tài chính', 1, 23),
('CF20', '50', N'Lưu chuyển tiền thuần trong kỳ', 1, 24),
('CF20', '60', N'Tiền và tương đương tiền đầu kỳ', 1, 25),
('CF20', '70', N'Tiền và tương đương tiền cuối kỳ', 1, 26);
INSERT INTO GA_tblFReport (FormID, CodeID, Content1, Content2, IsGroup, iRow) SELECT 'CF20', f.CFID, f.CFName1, f.CFName2, 0, f.CFID FROM GA_tblFReportCF f;
UPDATE GA_tblFReport SET iRow = CASE CodeID WHEN '20' THEN 79 WHEN '30' THEN 279 WHEN '40' THEN 369 ELSE CodeID * 10 END WHERE FormID = 'CF20';
INSERT INTO GA_tblFReportItem (FormID, CodeID, Kind, Ref, Sign) VALUES
('CF20', '01', 'X', '01', 1), ('CF20', '02', 'X', '02', 1), ('CF20', '03', 'X', '03', 1), ('CF20', '04', 'X', '04', 1), ('CF20', '05', 'X', '05', 1),
('CF20', '06', 'X', '06', 1), ('CF20', '07', 'X', '07', 1), ('CF20', '20', 'F', '01', 1), ('CF20', '20', 'F', '02', 1), ('CF20', '20', 'F', '03', 1),
('CF20', '20', 'F', '04', 1), ('CF20', '20', 'F', '05', 1), ('CF20', '20', 'F', '06', 1), ('CF20', '20', 'F', '07', 1), ('CF20', '21', 'X', '21', 1),
('CF20', '22', 'X', '22', 1), ('CF20', '23', 'X', '23', 1), ('CF20', '24', 'X', '24', 1), ('CF20', '25', 'X', '25', 1), ('CF20', '26', 'X', '26', 1),
('CF20', '27', 'X', '27', 1), ('CF20', '30', 'F', '21', 1), ('CF20', '30', 'F', '22', 1), ('CF20', '30', 'F', '23', 1), ('CF20', '30', 'F', '24', 1),
('CF20', '30', 'F', '25', 1), ('CF20', '30', 'F', '26', 1), ('CF20', '30', 'F', '27', 1), ('CF20', '31', 'X', '31', 1), ('CF20', '32', 'X', '32', 1),
('CF20', '33', 'X', '33', 1), ('CF20', '34', 'X', '34', 1), ('CF20', '35', 'X', '35', 1), ('CF20', '36', 'X', '36', 1), ('CF20', '40', 'F', '31', 1),
('CF20', '40', 'F', '32', 1), ('CF20', '40', 'F', '33', 1), ('CF20', '40', 'F', '34', 1), ('CF20', '40', 'F', '35', 1), ('CF20', '40', 'F', '36', 1),
('CF20', '50', 'F', '20', 1), ('CF20', '50', 'F', '30', 1), ('CF20', '50', 'F', '40', 1), ('CF20', '60', 'O', '111', 1), ('CF20', '60', 'O', '112', 1),
('CF20', '60', 'O', '113', 1), ('CF20', '70', 'F', '50', 1), ('CF20', '70', 'F', '60', 1);
-- The cash flows by the indirect method (CF20I, GA43's method 2): the operating flows from the profit before tax (the terms of PL20's
-- line 50) with its non-cash items and the changes in working capital (net credit movements, the income tax payable 3334 left out),
-- then the interest, tax and other operating cash (01-07's lines 14-17) and the investing and financing lines as CF20's.
INSERT INTO GA_tblFReport (FormID, CodeID, Content1, Content2, IsGroup, iRow) VALUES
('CF20I', '01', N'1. Lợi nhuận trước thuế', 'Profit before tax', 0, 10),
('CF20I', '02', N'- Khấu hao TSCĐ và BĐSĐT', 'Depreciation', 0, 20),
('CF20I', '03', N'- Các khoản dự phòng', 'Provisions', 0, 30),
('CF20I', '04', N'- Lãi, lỗ chênh lệch tỷ giá hối đoái do đánh giá lại các khoản mục tiền tệ có gốc ngoại tệ', 'Exchange differences', 0, 40),
('CF20I', '05', N'- Lãi, lỗ từ hoạt động đầu tư', 'Gains from investing activities', 0, 50),
('CF20I', '06', N'- Chi phí lãi vay', 'Interest expense', 0, 60),
('CF20I', '08', N'3. Lợi nhuận từ hoạt động kinh doanh trước thay đổi vốn lưu động', 'Operating profit before changes in working capital', 1, 80),
('CF20I', '09', N'- Tăng, giảm các khoản phải thu', 'Change in receivables', 0, 90),
('CF20I', '10', N'- Tăng, giảm hàng tồn kho', 'Change in inventories', 0, 100),
('CF20I', '11', N'- Tăng, giảm các khoản phải trả (không kể lãi vay phải trả, thuế TNDN phải nộp)', 'Change in payables', 0, 110),
('CF20I', '12', N'- Tăng, giảm chi phí trả trước', 'Change in prepaid expenses', 0, 120),
('CF20I', '13', N'- Tăng, giảm chứng khoán kinh doanh', 'Change in trading securities', 0, 130),
('CF20I', '14', N'- Tiền lãi vay đã trả', 'Interest paid', 0, 140),
('CF20I', '15', N'- Thuế thu nhập doanh nghiệp đã nộp', 'Income tax paid', 0, 150),
('CF20I', '16', N'- Tiền thu khác từ hoạt động kinh doanh', 'Other operating receipts', 0, 160),
('CF20I', '17', N'- Tiền chi khác cho hoạt động kinh doanh', 'Other operating payments', 0, 170);
INSERT INTO GA_tblFReport (FormID, CodeID, Content1, Content2, IsGroup, iRow)
SELECT 'CF20I', f.CodeID, f.Content1, f.Content2, f.IsGroup, IF(f.CodeID = '20', 179, f.iRow) FROM GA_tblFReport f WHERE f.FormID = 'CF20' AND f.CodeID >= '20';
INSERT INTO GA_tblFReportItem (FormID, CodeID, Kind, Ref, Sign)
SELECT 'CF20I', t.CodeID, t.Kind, t.Ref, t.Sign FROM GA_tblFReportItem t WHERE t.FormID = 'CF20' AND t.CodeID > '20';
INSERT INTO GA_tblFReportItem (FormID, CodeID, Kind, Ref, Sign) VALUES
('CF20I', '01', 'M', '511', 1), ('CF20I', '01', 'P', '521', -1), ('CF20I', '01', 'P', '632', -1), ('CF20I', '01', 'M', '515', 1),
('CF20I', '01', 'P', '635', -1), ('CF20I', '01', 'P', '641', -1), ('CF20I', '01', 'P', '642', -1), ('CF20I', '01', 'M', '711', 1),
('CF20I', '01', 'P', '811', -1), ('CF20I', '02', 'M', '214', 1), ('CF20I', '03', 'M', '229', 1), ('CF20I', '03', 'M', '352', 1),
('CF20I', '04', 'P', '413', 1), ('CF20I', '05', 'P', '515', 1), ('CF20I', '06', 'P', '635', 1), ('CF20I', '08', 'F', '01', 1),
('CF20I', '08', 'F', '02', 1), ('CF20I', '08', 'F', '03', 1), ('CF20I', '08', 'F', '04', 1), ('CF20I', '08', 'F', '05', 1),
('CF20I', '08', 'F', '06', 1), ('CF20I', '09', 'M', '131', 1), ('CF20I', '09', 'M', '133', 1), ('CF20I', '09', 'M', '136', 1),
('CF20I', '09', 'M', '138', 1), ('CF20I', '09', 'M', '141', 1), ('CF20I', '10', 'M', '15', 1), ('CF20I', '11', 'M', '331', 1),
('CF20I', '11', 'M', '333', 1), ('CF20I', '11', 'M', '3334', -1), ('CF20I', '11', 'M', '334', 1), ('CF20I', '11', 'M', '335', 1),
('CF20I', '11', 'M', '336', 1), ('CF20I', '11', 'M', '338', 1), ('CF20I', '12', 'M', '242', 1), ('CF20I', '13', 'M', '121', 1),
('CF20I', '14', 'X', '04', 1), ('CF20I', '15', 'X', '05', 1), ('CF20I', '16', 'X', '06', 1), ('CF20I', '17', 'X', '07', 1),
('CF20I', '20', 'F', '08', 1), ('CF20I', '20', 'F', '09', 1), ('CF20I', '20', 'F', '10', 1), ('CF20I', '20', 'F', '11', 1),
('CF20I', '20', 'F', '12', 1), ('CF20I', '20', 'F', '13', 1), ('CF20I', '20', 'F', '14', 1), ('CF20I', '20', 'F', '15', 1),
('CF20I', '20', 'F', '16', 1), ('CF20I', '20', 'F', '17', 1);
-- Their banded layouts: the line in the fixed band, its two amounts beside it.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('GA41', N'Cân đối kế toán', 1, 0, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA41', 'CodeID', 'CodeID', N'Mã số', 60, 4, 0, '', 0, 0, 1, 1),
('GA41', 'Content1', 'Content1', N'Chỉ tiêu', 350, 4, 0, '', 1, 0, 1, 1),
('GA41', 'Content2', 'Content2', N'Chỉ tiêu (2)', 200, 4, 0, '', 2, 0, 0, 0),
('GA41', 'IsGroup', 'IsGroup', N'Nhóm', 50, 1, 0, '', 3, 0, 0, 0),
('GA41', 'Amount1', 'Amount1', N'Số đầu kỳ', 130, 2, 0, 'B', 4, 0, 0, 1),
('GA41', 'Amount2', 'Amount2', N'Số cuối kỳ', 130, 2, 0, 'B', 5, 0, 0, 1),
('GA41', 'iRow', 'iRow', N'STT', 40, 1, 0, '', 6, 0, 0, 0);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('GA42', N'Báo cáo KQHĐKD', 1, 0, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA42', 'CodeID', 'CodeID', N'Mã số', 60, 4, 0, '', 0, 0, 1, 1),
('GA42', 'Content1', 'Content1', N'Chỉ tiêu', 350, 4, 0, '', 1, 0, 1, 1),
('GA42', 'Content2', 'Content2', N'Chỉ tiêu (2)', 200, 4, 0, '', 2, 0, 0, 0),
('GA42', 'IsGroup', 'IsGroup', N'Nhóm', 50, 1, 0, '', 3, 0, 0, 0),
('GA42', 'Amount1', 'Amount1', N'Kỳ trước', 130, 2, 0, 'B', 4, 0, 0, 1),
('GA42', 'Amount2', 'Amount2', N'Kỳ này', 130, 2, 0, 'B', 5, 0, 0, 1),
('GA42', 'iRow', 'iRow', N'STT', 40, 1, 0, '', 6, 0, 0, 0);
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES ('GA43', N'Báo cáo Lưu chuyển tiền tệ', 1, 0, 0, 0, 0);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA43', 'CodeID', 'CodeID', N'Mã số', 60, 4, 0, '', 0, 0, 1, 1),
('GA43', 'Content1', 'Content1', N'Chỉ tiêu', 350, 4, 0, '', 1, 0, 1, 1),
('GA43', 'Content2', 'Content2', N'Chỉ tiêu (2)', 200, 4, 0, '', 2, 0, 0, 0),
('GA43', 'IsGroup', 'IsGroup', N'Nhóm', 50, 1, 0, '', 3, 0, 0, 0),
('GA43', 'Amount1', 'Amount1', N'Kỳ trước', 130, 2, 0, 'B', 4, 0, 0, 1),
('GA43', 'Amount2', 'Amount2', N'Kỳ này', 130, 2, 0, 'B', 5, 0, 0, 1),
('GA43', 'iRow', 'iRow', N'STT', 40, 1, 0, '', 6, 0, 0, 0);
-- The forms of Decision 15 (the statements' option 2): the balance sheet's lines as BS20's, investment property (217) on its own line
-- 240 and construction in progress (241) among the fixed assets; the income statement's as PL20's, selling and administrative
-- expenses on lines 24 and 25.
INSERT INTO GA_tblFReport (FormID, CodeID, Content1, Content2, IsGroup, iRow)
SELECT 'BS15', f.CodeID, CASE f.CodeID WHEN '240' THEN N'III. Bất động sản đầu tư' WHEN '250' THEN N'IV. Các khoản đầu tư tài chính dài hạn'
       WHEN '260' THEN N'V. Tài sản dài hạn khác' ELSE f.Content1 END, f.Content2, f.IsGroup, f.iRow
  FROM GA_tblFReport f WHERE f.FormID = 'BS20';
INSERT INTO GA_tblFReportItem (FormID, CodeID, Kind, Ref, Sign)
SELECT 'BS15', t.CodeID, t.Kind, t.Ref, t.Sign FROM GA_tblFReportItem t WHERE t.FormID = 'BS20' AND t.CodeID <> '240'
UNION ALL SELECT 'BS15', '220', 'N', '241', 1 UNION ALL SELECT 'BS15', '240', 'N', '217', 1;
INSERT INTO GA_tblFReport (FormID, CodeID, Content1, Content2, IsGroup, iRow)
SELECT 'PL15', CASE f.CodeID WHEN '25' THEN '24' WHEN '26' THEN '25' ELSE f.CodeID END, f.Content1, f.Content2, f.IsGroup, f.iRow
  FROM GA_tblFReport f WHERE f.FormID = 'PL20';
INSERT INTO GA_tblFReportItem (FormID, CodeID, Kind, Ref, Sign)
SELECT 'PL15', CASE t.CodeID WHEN '25' THEN '24' WHEN '26' THEN '25' ELSE t.CodeID END, t.Kind,
       IF(t.Kind = 'F', CASE t.Ref WHEN '25' THEN '24' WHEN '26' THEN '25' ELSE t.Ref END, t.Ref), t.Sign
  FROM GA_tblFReportItem t WHERE t.FormID = 'PL20';

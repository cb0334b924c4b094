-- The financial ratios (GA95: form IX1) and the break-down of the return on equity (GA96: form IX2), each the sum of its T terms
-- over the sum of its B terms, a term a statement line ('BS.270': the balance sheet's line 270; see GA_FReportA.sql).
INSERT INTO GA_tblFReport (FormID, CodeID, Content1, Content2, IsGroup, iRow) VALUES
('IX1', 'R01', N'Hệ số thanh toán hiện hành', 'Current ratio', 0, 1),
('IX1', 'R02', N'Hệ số thanh toán nhanh', 'Quick ratio', 0, 2),
('IX1', 'R03', N'Hệ số thanh toán tức thời', 'Cash ratio', 0, 3),
('IX1', 'R04', N'Hệ số nợ', 'Debt ratio', 0, 4),
('IX1', 'R05', N'Hệ số tự tài trợ', 'Equity ratio', 0, 5),
('IX1', 'R06', N'Tỷ suất lợi nhuận gộp', 'Gross margin', 0, 6),
('IX1', 'R07', N'Tỷ suất lợi nhuận ròng (ROS)', 'Net margin', 0, 7),
('IX1', 'R08', N'Tỷ suất sinh lời trên tài sản (ROA)', 'Return on assets', 0, 8),
('IX1', 'R09', N'Tỷ suất sinh lời trên vốn chủ sở hữu (ROE)', 'Return on equity', 0, 9),
('IX2', 'R01', N'Tỷ suất sinh lời trên vốn chủ sở hữu (ROE)', 'Return on equity', 1, 1),
('IX2', 'R02', N'Tỷ suất lợi nhuận ròng (ROS)', 'Net margin', 0, 2),
('IX2', 'R03', N'Vòng quay tổng tài sản', 'Asset turnover', 0, 3),
('IX2', 'R04', N'Đòn bẩy tài chính', 'Equity multiplier', 0, 4);
INSERT INTO GA_tblFReportItem (FormID, CodeID, Kind, Ref, Sign) VALUES
('IX1', 'R01', 'T', 'BS.100', 1), ('IX1', 'R01', 'B', 'BS.310', 1),
('IX1', 'R02', 'T', 'BS.110', 1), ('IX1', 'R02', 'T', 'BS.120', 1), ('IX1', 'R02', 'T', 'BS.130', 1), ('IX1', 'R02', 'B', 'BS.310', 1),
('IX1', 'R03', 'T', 'BS.110', 1), ('IX1', 'R03', 'B', 'BS.310', 1),
('IX1', 'R04', 'T', 'BS.300', 1), ('IX1', 'R04', 'B', 'BS.270', 1),
('IX1', 'R05', 'T', 'BS.400', 1), ('IX1', 'R05', 'B', 'BS.440', 1),
('IX1', 'R06', 'T', 'PL.20', 1), ('IX1', 'R06', 'B', 'PL.10', 1),
('IX1', 'R07', 'T', 'PL.60', 1), ('IX1', 'R07', 'B', 'PL.10', 1),
('IX1', 'R08', 'T', 'PL.60', 1), ('IX1', 'R08', 'B', 'BS.270', 1),
('IX1', 'R09', 'T', 'PL.60', 1), ('IX1', 'R09', 'B', 'BS.400', 1),
('IX2', 'R01', 'T', 'PL.60', 1), ('IX2', 'R01', 'B', 'BS.400', 1),
('IX2', 'R02', 'T', 'PL.60', 1), ('IX2', 'R02', 'B', 'PL.10', 1),
('IX2', 'R03', 'T', 'PL.10', 1), ('IX2', 'R03', 'B', 'BS.270', 1),
('IX2', 'R04', 'T', 'BS.270', 1), ('IX2', 'R04', 'B', 'BS.400', 1);

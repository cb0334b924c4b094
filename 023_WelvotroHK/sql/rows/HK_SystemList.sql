-- Start-up rows: the code lists of the level-4 indicator screen's combos (HK_frmIndex4: Trend, HKI4M, HKI4V, HKI4S), with the codes that its new row and buttons name.
INSERT INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES
('Trend', 'T', N'Tăng', 'Increase', 1),
('HKI4M', 'SUM', N'Cộng dồn', 'Sum', 1),
('HKI4V', 'N', N'Giá trị số', 'Number', 1), ('HKI4V', 'L', N'Danh sách giá trị', 'Value list', 2),
('HKI4S', 'R', N'Tỷ lệ đạt', 'Rate', 1), ('HKI4S', 'T', N'Thang điểm', 'Score scale', 2);

-- HK's report prints (ReportID = menu code), as OM's reports print theirs: each report's rows from the table that its procedure
-- writes, z<OutputName>_<procedure> (HK51, HK53 and HK58 are one screen over HK_rptAdvance, HK_rptBonus and HK_rptSalary).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRHK2101', 'HK21', N'Báo cáo kết quả đánh giá', 'HK21', N'BÁO CÁO KẾT QUẢ ĐÁNH GIÁ', 'HK21', 'HK', 'HK21.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="HK21">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BÁO CÁO KẾT QUẢ ĐÁNH GIÁ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="79.8" Height="18.9" Text="Bộ phận" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="79.8" Width="79.8" Height="18.9" Text="Tên bộ phận" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="159.6" Width="79.8" Height="18.9" Text="Mã NV" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="239.4" Width="79.8" Height="18.9" Text="Họ tên" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="319.2" Width="79.8" Height="18.9" Text="Điểm cá nhân" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="399.0" Width="79.8" Height="18.9" Text="Điểm nhóm" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="478.8" Width="79.8" Height="18.9" Text="Tổng điểm" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="558.6" Width="79.8" Height="18.9" Text="Xếp loại" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h9" Left="638.4" Width="79.8" Height="18.9" Text="Ghi chú" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="79.8" Height="18.9" Text="[DT1.DepartID]"/><TextObject Name="d2" Left="79.8" Width="79.8" Height="18.9" Text="[DT1.DepartName]"/><TextObject Name="d3" Left="159.6" Width="79.8" Height="18.9" Text="[DT1.EmpID]"/><TextObject Name="d4" Left="239.4" Width="79.8" Height="18.9" Text="[DT1.EmpName]"/><TextObject Name="d5" Left="319.2" Width="79.8" Height="18.9" Text="[DT1.ScoreG1]" HorzAlign="Right"/><TextObject Name="d6" Left="399.0" Width="79.8" Height="18.9" Text="[DT1.ScoreG2]" HorzAlign="Right"/><TextObject Name="d7" Left="478.8" Width="79.8" Height="18.9" Text="[DT1.Score]" HorzAlign="Right"/><TextObject Name="d8" Left="558.6" Width="79.8" Height="18.9" Text="[DT1.RankName]"/><TextObject Name="d9" Left="638.4" Width="79.8" Height="18.9" Text="[DT1.Remark]"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRHK5101', 'HK51', N'Báo cáo tạm ứng lương HTCV', 'HK51', N'BÁO CÁO TẠM ỨNG LƯƠNG HTCV', 'HK51', 'HK', 'HK51.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="HK51">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BÁO CÁO TẠM ỨNG LƯƠNG HTCV" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Bộ phận" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Từ kỳ" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Đến kỳ" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.3" Width="89.8" Height="18.9" Text="Mã NV" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.1" Width="89.8" Height="18.9" Text="Họ tên" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="448.9" Width="89.8" Height="18.9" Text="Thưởng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.7" Width="89.8" Height="18.9" Text="Tạm ứng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.4" Width="89.8" Height="18.9" Text="Ghi chú" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DepartID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.PeriodID1]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.PeriodID2]"/><TextObject Name="d4" Left="269.3" Width="89.8" Height="18.9" Text="[DT1.EmpID]"/><TextObject Name="d5" Left="359.1" Width="89.8" Height="18.9" Text="[DT1.EmpName]"/><TextObject Name="d6" Left="448.9" Width="89.8" Height="18.9" Text="[DT1.BonusAmt]" HorzAlign="Right"/><TextObject Name="d7" Left="538.7" Width="89.8" Height="18.9" Text="[DT1.AdvanceBonus]" HorzAlign="Right"/><TextObject Name="d8" Left="628.4" Width="89.8" Height="18.9" Text="[DT1.Remark]"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRHK5201', 'HK52', N'Thẻ đánh giá nhân viên', 'HK52', N'THẺ ĐÁNH GIÁ NHÂN VIÊN', 'HK52', 'HK', 'HK52.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="HK52">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="THẺ ĐÁNH GIÁ NHÂN VIÊN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="79.8" Height="18.9" Text="Mã NV" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="79.8" Width="79.8" Height="18.9" Text="Họ tên" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="159.6" Width="79.8" Height="18.9" Text="Bộ phận" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="239.4" Width="79.8" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="319.2" Width="79.8" Height="18.9" Text="Loại" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="399.0" Width="79.8" Height="18.9" Text="Điểm cá nhân" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="478.8" Width="79.8" Height="18.9" Text="Điểm nhóm" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="558.6" Width="79.8" Height="18.9" Text="Thưởng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h9" Left="638.4" Width="79.8" Height="18.9" Text="Ghi chú" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="79.8" Height="18.9" Text="[DT1.EmpID]"/><TextObject Name="d2" Left="79.8" Width="79.8" Height="18.9" Text="[DT1.EmpName]"/><TextObject Name="d3" Left="159.6" Width="79.8" Height="18.9" Text="[DT1.DepartID]"/><TextObject Name="d4" Left="239.4" Width="79.8" Height="18.9" Text="[DT1.PeriodID]"/><TextObject Name="d5" Left="319.2" Width="79.8" Height="18.9" Text="[DT1.TransID]"/><TextObject Name="d6" Left="399.0" Width="79.8" Height="18.9" Text="[DT1.ScoreG1]" HorzAlign="Right"/><TextObject Name="d7" Left="478.8" Width="79.8" Height="18.9" Text="[DT1.ScoreG2]" HorzAlign="Right"/><TextObject Name="d8" Left="558.6" Width="79.8" Height="18.9" Text="[DT1.BonusAmt]" HorzAlign="Right"/><TextObject Name="d9" Left="638.4" Width="79.8" Height="18.9" Text="[DT1.Remark]"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRHK5301', 'HK53', N'Báo cáo thưởng HTCV', 'HK53', N'BÁO CÁO THƯỞNG HTCV', 'HK53', 'HK', 'HK53.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="HK53">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BÁO CÁO THƯỞNG HTCV" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="71.8" Height="18.9" Text="Bộ phận" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="71.8" Width="71.8" Height="18.9" Text="Từ kỳ" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="143.6" Width="71.8" Height="18.9" Text="Đến kỳ" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="215.5" Width="71.8" Height="18.9" Text="Mã NV" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="287.3" Width="71.8" Height="18.9" Text="Họ tên" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="359.1" Width="71.8" Height="18.9" Text="Điểm thưởng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="430.9" Width="71.8" Height="18.9" Text="Thưởng thêm" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="502.7" Width="71.8" Height="18.9" Text="Thưởng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h9" Left="574.6" Width="71.8" Height="18.9" Text="Vào lương" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h10" Left="646.4" Width="71.8" Height="18.9" Text="Tạm ứng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="71.8" Height="18.9" Text="[DT1.DepartID]"/><TextObject Name="d2" Left="71.8" Width="71.8" Height="18.9" Text="[DT1.PeriodID1]"/><TextObject Name="d3" Left="143.6" Width="71.8" Height="18.9" Text="[DT1.PeriodID2]"/><TextObject Name="d4" Left="215.5" Width="71.8" Height="18.9" Text="[DT1.EmpID]"/><TextObject Name="d5" Left="287.3" Width="71.8" Height="18.9" Text="[DT1.EmpName]"/><TextObject Name="d6" Left="359.1" Width="71.8" Height="18.9" Text="[DT1.BonusScr]" HorzAlign="Right"/><TextObject Name="d7" Left="430.9" Width="71.8" Height="18.9" Text="[DT1.BonusInc]" HorzAlign="Right"/><TextObject Name="d8" Left="502.7" Width="71.8" Height="18.9" Text="[DT1.BonusAmt]" HorzAlign="Right"/><TextObject Name="d9" Left="574.6" Width="71.8" Height="18.9" Text="[DT1.SalaryBonus]" HorzAlign="Right"/><TextObject Name="d10" Left="646.4" Width="71.8" Height="18.9" Text="[DT1.AdvanceBonus]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRHK5801', 'HK58', N'Báo cáo lương HTCV', 'HK58', N'BÁO CÁO LƯƠNG HTCV', 'HK58', 'HK', 'HK58.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="HK58">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BÁO CÁO LƯƠNG HTCV" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="102.6" Height="18.9" Text="Bộ phận" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="102.6" Width="102.6" Height="18.9" Text="Tên bộ phận" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="205.2" Width="102.6" Height="18.9" Text="Mã NV" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="307.8" Width="102.6" Height="18.9" Text="Họ tên" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="410.4" Width="102.6" Height="18.9" Text="Thưởng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="513.0" Width="102.6" Height="18.9" Text="Vào lương" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="615.6" Width="102.6" Height="18.9" Text="Tạm ứng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.DepartID]"/><TextObject Name="d2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DepartName]"/><TextObject Name="d3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.EmpID]"/><TextObject Name="d4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.EmpName]"/><TextObject Name="d5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.BonusAmt]" HorzAlign="Right"/><TextObject Name="d6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.SalaryBonus]" HorzAlign="Right"/><TextObject Name="d7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.AdvanceBonus]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRHK2101', 'DT1', 'SELECT * FROM [z@OutputName_HK_rptRating] ORDER BY DepartID, EmpID', 1),
('FRHK5101', 'DT1', 'SELECT * FROM [z@OutputName_HK_rptAdvance] ORDER BY DepartID, EmpID', 1),
('FRHK5201', 'DT1', 'SELECT * FROM [z@OutputName_HK_rptCard] ORDER BY EmpID, PeriodID, TransID', 1),
('FRHK5301', 'DT1', 'SELECT * FROM [z@OutputName_HK_rptBonus] ORDER BY DepartID, EmpID', 1),
('FRHK5801', 'DT1', 'SELECT * FROM [z@OutputName_HK_rptSalary] ORDER BY DepartID, EmpID', 1);

-- The screens' prints (ReportID = menu code, MRowID 'FR<code>01'): the sheets over the tables their print procedures write
-- (HK_prtGoal, HK_prtResult, HK_prtRating, HK_prtBonus; the sheet's header fields above its lines), the indicators over
-- HK_prtIndex4's, and the catalogs whose Print runs no procedure (HKC, HKI1-HKI3, HKAZ, HKI4's value list HKI4X) over their
-- tables. Written through a helper that is dropped again: Head and Cols list 'Field:Caption' or 'Field:Caption:R' (right-aligned).
DELIMITER //
CREATE FUNCTION HK_fnPrintBand(Cols TEXT, Kind VARCHAR(20), Top DECIMAL(8, 2)) RETURNS TEXT DETERMINISTIC
BEGIN
    DECLARE i INT DEFAULT 1;
    DECLARE n INT DEFAULT 1 + LENGTH(Cols) - LENGTH(REPLACE(Cols, ',', ''));
    DECLARE w DECIMAL(6, 1) DEFAULT ROUND(718.2 / n, 1);
    DECLARE tok, fld, cap, al, heads, datas TEXT DEFAULT '';
    WHILE i <= n DO
        SET tok = TRIM(SUBSTRING_INDEX(SUBSTRING_INDEX(Cols, ',', i), ',', -1));
        SET fld = SUBSTRING_INDEX(tok, ':', 1);
        SET cap = SUBSTRING_INDEX(SUBSTRING_INDEX(tok, ':', 2), ':', -1);
        SET al = IF(LENGTH(tok) - LENGTH(REPLACE(tok, ':', '')) = 2, ' HorzAlign="Right"', '');
        SET heads = CONCAT(heads, '<TextObject Name="', LEFT(Kind, 1), 'h', i, '" Left="', (i - 1) * w, '" Width="', w, '" Height="18.9" Text="', cap,
                           IF(Kind = 'PageHeaderBand', CONCAT(': [DT1.', fld, ']"'), CONCAT('"', al, ' Font="Tahoma, 8pt, style=Bold"')), '/>');
        SET datas = CONCAT(datas, '<TextObject Name="d', i, '" Left="', (i - 1) * w, '" Width="', w, '" Height="18.9" Text="[DT1.', fld, ']"', al, '/>');
        SET i = i + 1;
    END WHILE;
    IF Kind = 'PageHeaderBand' THEN
        RETURN CONCAT('    <PageHeaderBand Name="PageHead1" Top="', Top, '" Width="718.2" Height="18.9">', heads, '</PageHeaderBand>\n');
    END IF;
    RETURN CONCAT('    <ColumnHeaderBand Name="Head1" Top="', Top, '" Width="718.2" Height="18.9">', heads, '</ColumnHeaderBand>\n',
        '    <DataBand Name="Data1" Top="', Top + 22.9, '" Width="718.2" Height="18.9" DataSource="DT1">', datas, '</DataBand>\n');
END //
CREATE PROCEDURE HK_spPrintRow(IN ReportID VARCHAR(20), IN Title VARCHAR(250), IN Head TEXT, IN SQLQuery TEXT, IN Cols TEXT)
BEGIN
    INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow)
    VALUES (CONCAT('FR', ReportID, '01'), ReportID, Title, ReportID, UPPER(Title), ReportID, 'HK', CONCAT(ReportID, '.frx'), CONCAT(
        '<?xml version="1.0" encoding="utf-8"?>\n<Report ReportInfo.Name="', ReportID, '">\n',
        '  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>\n  <ReportPage Name="Page1">\n',
        '    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="', UPPER(Title),
        '" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>\n',
        IF(Head = '', '', HK_fnPrintBand(Head, 'PageHeaderBand', 32.35)), HK_fnPrintBand(Cols, 'ColumnHeaderBand', IF(Head = '', 32.35, 55.25)),
        '  </ReportPage>\n</Report>'), 1);
    INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES (CONCAT('FR', ReportID, '01'), 'DT1', SQLQuery, 1);
END //
DELIMITER ;

SET @Goal = 'Index4ID:Mã chỉ số,Index4Name1:Chỉ số,UMName:ĐVT,ValueG4:Mục tiêu:R,ScoreG4:Trọng số:R,Remark:Ghi chú';
CALL HK_spPrintRow('HKG1', N'Đăng ký mục tiêu cá nhân', 'PeriodID:Kỳ,ClassName1:Nhóm,EmpCount:Số NV,Memo1:Diễn giải',
    'SELECT * FROM [z@OutputName_HK_prtGoal] ORDER BY PeriodID, MRowID, Index4ID', @Goal);
CALL HK_spPrintRow('HKG2', N'Đăng ký mục tiêu nhóm', 'PeriodID:Kỳ,ClassID:Nhóm,ClassName1:Tên nhóm,Memo1:Diễn giải',
    'SELECT * FROM [z@OutputName_HK_prtGoal] ORDER BY PeriodID, MRowID, Index4ID', @Goal);
SET @Result = 'Index4ID:Mã chỉ số,Index4Name1:Chỉ số,UMName:ĐVT,ValueG4:Mục tiêu:R,ScoreG4:Trọng số:R,ValueR4:Kết quả:R,ScoreR4:Điểm:R,Remark:Ghi chú';
CALL HK_spPrintRow('HKR1', N'Kết quả mục tiêu cá nhân', 'PeriodID:Kỳ,ObjID:Mã NV,ObjName:Họ tên,Memo1:Diễn giải',
    'SELECT * FROM [z@OutputName_HK_prtResult] ORDER BY PeriodID, MRowID, Index4ID', @Result);
CALL HK_spPrintRow('HKR2', N'Kết quả mục tiêu nhóm', 'PeriodID:Kỳ,ObjID:Mã đối tượng,ObjName:Tên đối tượng,Memo1:Diễn giải',
    'SELECT * FROM [z@OutputName_HK_prtResult] ORDER BY PeriodID, MRowID, Index4ID', @Result);
CALL HK_spPrintRow('HKP', N'Phiếu đánh giá nhân viên', 'DepartID:Bộ phận,DepartName:Tên bộ phận,PeriodID:Kỳ,Memo1:Diễn giải',
    'SELECT * FROM [z@OutputName_HK_prtRating] ORDER BY PeriodID, MRowID, EmpID',
    'EmpID:Mã NV,EmpName:Họ tên,ScoreG1:Điểm cá nhân:R,ScoreG2:Điểm nhóm:R,Remark:Ghi chú');
CALL HK_spPrintRow('HKB', N'Bảng thưởng HTCV', 'DepartID:Bộ phận,DepartName:Tên bộ phận,PeriodID1:Từ kỳ,PeriodID2:Đến kỳ,Memo1:Diễn giải',
    'SELECT * FROM [z@OutputName_HK_prtBonus] ORDER BY PeriodID1, MRowID, EmpID',
    'EmpID:Mã NV,EmpName:Họ tên,BonusScr:Điểm thưởng:R,BonusInc:Thưởng thêm:R,BonusAmt:Thưởng:R,SalaryBonus:Vào lương:R,AdvanceBonus:Tạm ứng:R,Remark:Ghi chú');
CALL HK_spPrintRow('HKI4', N'Chỉ tiêu đánh giá: Cấp 4', '', 'SELECT * FROM [z@OutputName_HK_prtIndex4] ORDER BY Index1ID, Index2ID, Index3ID, Index4ID',
    'Index1Name1:Cấp 1,Index2Name1:Cấp 2,Index3Name1:Cấp 3,Index4ID:Mã chỉ tiêu,Index4Name1:Tên chỉ tiêu,UMName:ĐVT,Periodic:Tần suất,Trend:Xu hướng,Remark:Ghi chú');
CALL HK_spPrintRow('HKC', N'Phân lớp đối tượng', '', 'SELECT c.ClassID, c.ClassName1, c.ClassName2 FROM HK_tblClassList c ORDER BY c.ClassID',
    'ClassID:Mã nhóm,ClassName1:Tên nhóm,ClassName2:Tên nhóm (2)');
CALL HK_spPrintRow('HKI1', N'Chỉ tiêu đánh giá: Cấp 1', '', 'SELECT i.Index1ID, i.Index1Name1, i.Index1Name2 FROM HK_tblIndex1 i ORDER BY i.Index1ID',
    'Index1ID:Mã chỉ tiêu,Index1Name1:Tên chỉ tiêu,Index1Name2:Tên chỉ tiêu (2)');
CALL HK_spPrintRow('HKI2', N'Chỉ tiêu đánh giá: Cấp 2', '',
    'SELECT i.Index2ID, i.Index2Name1, i.Index1ID, IFNULL(p.Index1Name1, '''') AS Index1Name1 FROM HK_tblIndex2 i LEFT JOIN HK_tblIndex1 p ON p.Index1ID = i.Index1ID ORDER BY i.Index2ID',
    'Index2ID:Mã chỉ tiêu,Index2Name1:Tên chỉ tiêu,Index1ID:Cấp 1,Index1Name1:Tên cấp 1');
CALL HK_spPrintRow('HKI3', N'Chỉ tiêu đánh giá: Cấp 3', '',
    'SELECT i.Index3ID, i.Index3Name1, i.Index2ID, IFNULL(p.Index2Name1, '''') AS Index2Name1 FROM HK_tblIndex3 i LEFT JOIN HK_tblIndex2 p ON p.Index2ID = i.Index2ID ORDER BY i.Index3ID',
    'Index3ID:Mã chỉ tiêu,Index3Name1:Tên chỉ tiêu,Index2ID:Cấp 2,Index2Name1:Tên cấp 2');
CALL HK_spPrintRow('HKI4X', N'Giá trị đánh giá', '',
    'SELECT v.Index4ID, IFNULL(i.Index4Name1, '''') AS Index4Name1, v.ValueID, v.ValueName1, v.ValueX FROM HK_tblIndex4Val v LEFT JOIN HK_tblIndex4 i ON i.Index4ID = v.Index4ID ORDER BY v.Index4ID, v.ValueID',
    'Index4ID:Mã chỉ tiêu,Index4Name1:Tên chỉ tiêu,ValueID:Mã mức,ValueName1:Tên mức,ValueX:Giá trị:R');
CALL HK_spPrintRow('HKAZ', N'Bảng xếp loại kết quả đánh giá', '',
    'SELECT k.ClassID, IFNULL(c.ClassName1, '''') AS ClassName1, k.RankID, k.RankName, k.Score1, k.BonusRate FROM HK_tblRankList k LEFT JOIN HK_tblClassList c ON c.ClassID = k.ClassID ORDER BY k.ClassID, k.Score1',
    'ClassID:Nhóm,ClassName1:Tên nhóm,RankID:Mã xếp loại,RankName:Xếp loại,Score1:Từ điểm:R,BonusRate:Tỷ lệ thưởng:R');

DROP PROCEDURE HK_spPrintRow;
DROP FUNCTION HK_fnPrintBand;

-- Print templates of the statements (GA41-GA43 by their option: ReportID code.option), their analyses and ratios (GA95-GA99 by the
-- kind of analysis: ReportID code and option) and the project result (GA91), over the tables their procedures fill.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRGA41_1', 'GA41.1', N'Bảng cân đối kế toán', 'Balance sheet', N'BẢNG CÂN ĐỐI KẾ TOÁN', 'BALANCE SHEET', 'GA', 'GA_rptFReportGA41.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA41">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG CÂN ĐỐI KẾ TOÁN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="179.6" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="179.6" Width="179.6" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="359.1" Width="179.6" Height="18.9" Text="Số đầu kỳ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="538.7" Width="179.6" Height="18.9" Text="Số cuối kỳ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="179.6" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData2" Left="179.6" Width="179.6" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData3" Left="359.1" Width="179.6" Height="18.9" Text="[DT1.Amount1]" HorzAlign="Right"/>
      <TextObject Name="txtData4" Left="538.7" Width="179.6" Height="18.9" Text="[DT1.Amount2]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA41_2', 'GA41.2', N'Bảng cân đối kế toán', 'Balance sheet', N'BẢNG CÂN ĐỐI KẾ TOÁN', 'BALANCE SHEET', 'GA', 'GA_rptFReportGA41.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA41">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG CÂN ĐỐI KẾ TOÁN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="179.6" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="179.6" Width="179.6" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="359.1" Width="179.6" Height="18.9" Text="Số đầu kỳ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="538.7" Width="179.6" Height="18.9" Text="Số cuối kỳ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="179.6" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData2" Left="179.6" Width="179.6" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData3" Left="359.1" Width="179.6" Height="18.9" Text="[DT1.Amount1]" HorzAlign="Right"/>
      <TextObject Name="txtData4" Left="538.7" Width="179.6" Height="18.9" Text="[DT1.Amount2]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA42_1', 'GA42.1', N'Báo cáo kết quả kinh doanh', 'Income statement', N'BÁO CÁO KẾT QUẢ KINH DOANH', 'INCOME STATEMENT', 'GA', 'GA_rptFReportGA42.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA42">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BÁO CÁO KẾT QUẢ KINH DOANH" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="179.6" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="179.6" Width="179.6" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="359.1" Width="179.6" Height="18.9" Text="Kỳ trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="538.7" Width="179.6" Height="18.9" Text="Kỳ này" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="179.6" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData2" Left="179.6" Width="179.6" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData3" Left="359.1" Width="179.6" Height="18.9" Text="[DT1.Amount1]" HorzAlign="Right"/>
      <TextObject Name="txtData4" Left="538.7" Width="179.6" Height="18.9" Text="[DT1.Amount2]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA42_2', 'GA42.2', N'Báo cáo kết quả kinh doanh', 'Income statement', N'BÁO CÁO KẾT QUẢ KINH DOANH', 'INCOME STATEMENT', 'GA', 'GA_rptFReportGA42.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA42">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BÁO CÁO KẾT QUẢ KINH DOANH" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="179.6" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="179.6" Width="179.6" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="359.1" Width="179.6" Height="18.9" Text="Kỳ trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="538.7" Width="179.6" Height="18.9" Text="Kỳ này" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="179.6" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData2" Left="179.6" Width="179.6" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData3" Left="359.1" Width="179.6" Height="18.9" Text="[DT1.Amount1]" HorzAlign="Right"/>
      <TextObject Name="txtData4" Left="538.7" Width="179.6" Height="18.9" Text="[DT1.Amount2]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA43_1', 'GA43.1', N'Báo cáo lưu chuyển tiền tệ', 'Cash flow statement', N'BÁO CÁO LƯU CHUYỂN TIỀN TỆ', 'CASH FLOW STATEMENT', 'GA', 'GA_rptFReportGA43.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA43">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BÁO CÁO LƯU CHUYỂN TIỀN TỆ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="179.6" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="179.6" Width="179.6" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="359.1" Width="179.6" Height="18.9" Text="Kỳ trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="538.7" Width="179.6" Height="18.9" Text="Kỳ này" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="179.6" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData2" Left="179.6" Width="179.6" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData3" Left="359.1" Width="179.6" Height="18.9" Text="[DT1.Amount1]" HorzAlign="Right"/>
      <TextObject Name="txtData4" Left="538.7" Width="179.6" Height="18.9" Text="[DT1.Amount2]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA43_2', 'GA43.2', N'Báo cáo lưu chuyển tiền tệ', 'Cash flow statement', N'BÁO CÁO LƯU CHUYỂN TIỀN TỆ', 'CASH FLOW STATEMENT', 'GA', 'GA_rptFReportGA43.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA43">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BÁO CÁO LƯU CHUYỂN TIỀN TỆ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="179.6" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="179.6" Width="179.6" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="359.1" Width="179.6" Height="18.9" Text="Kỳ trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="538.7" Width="179.6" Height="18.9" Text="Kỳ này" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="179.6" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData2" Left="179.6" Width="179.6" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData3" Left="359.1" Width="179.6" Height="18.9" Text="[DT1.Amount1]" HorzAlign="Right"/>
      <TextObject Name="txtData4" Left="538.7" Width="179.6" Height="18.9" Text="[DT1.Amount2]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA951', 'GA951', N'Chỉ số tài chính', 'Financial ratios', N'CHỈ SỐ TÀI CHÍNH', 'FINANCIAL RATIOS', 'GA', 'GA_rptFReportGA95.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA95">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="CHỈ SỐ TÀI CHÍNH" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Số kỳ này" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Số kỳ trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Chênh lệch" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.Amount]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.AmountPrev]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Diff]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA952', 'GA952', N'Chỉ số tài chính', 'Financial ratios', N'CHỈ SỐ TÀI CHÍNH', 'FINANCIAL RATIOS', 'GA', 'GA_rptFReportGA95.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA95">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="CHỈ SỐ TÀI CHÍNH" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Số kỳ này" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Số kỳ trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Chênh lệch" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.Amount]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.AmountPrev]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Diff]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA961', 'GA961', N'Phân tích chỉ số tài chính', 'Ratio analysis', N'PHÂN TÍCH CHỈ SỐ TÀI CHÍNH', 'RATIO ANALYSIS', 'GA', 'GA_rptFReportGA96.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA96">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHÂN TÍCH CHỈ SỐ TÀI CHÍNH" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Số kỳ này" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Số kỳ trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Chênh lệch" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.Amount]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.AmountPrev]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Diff]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA962', 'GA962', N'Phân tích chỉ số tài chính', 'Ratio analysis', N'PHÂN TÍCH CHỈ SỐ TÀI CHÍNH', 'RATIO ANALYSIS', 'GA', 'GA_rptFReportGA96.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA96">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHÂN TÍCH CHỈ SỐ TÀI CHÍNH" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Số kỳ này" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Số kỳ trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Chênh lệch" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.Amount]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.AmountPrev]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Diff]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA971', 'GA971', N'Phân tích bảng cân đối kế toán', 'Balance sheet analysis', N'PHÂN TÍCH BẢNG CÂN ĐỐI KẾ TOÁN', 'BALANCE SHEET ANALYSIS', 'GA', 'GA_rptFReportGA97.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA97">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHÂN TÍCH BẢNG CÂN ĐỐI KẾ TOÁN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Số kỳ này" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Số kỳ trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Chênh lệch" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.Amount]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.AmountPrev]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Diff]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA972', 'GA972', N'Phân tích bảng cân đối kế toán', 'Balance sheet analysis', N'PHÂN TÍCH BẢNG CÂN ĐỐI KẾ TOÁN', 'BALANCE SHEET ANALYSIS', 'GA', 'GA_rptFReportGA97.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA97">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHÂN TÍCH BẢNG CÂN ĐỐI KẾ TOÁN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Số kỳ này" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Số kỳ trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Chênh lệch" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.Amount]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.AmountPrev]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Diff]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA981', 'GA981', N'Phân tích lưu chuyển tiền tệ', 'Cash flow analysis', N'PHÂN TÍCH LƯU CHUYỂN TIỀN TỆ', 'CASH FLOW ANALYSIS', 'GA', 'GA_rptFReportGA98.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA98">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHÂN TÍCH LƯU CHUYỂN TIỀN TỆ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Số kỳ này" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Số kỳ trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Chênh lệch" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.Amount]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.AmountPrev]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Diff]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA982', 'GA982', N'Phân tích lưu chuyển tiền tệ', 'Cash flow analysis', N'PHÂN TÍCH LƯU CHUYỂN TIỀN TỆ', 'CASH FLOW ANALYSIS', 'GA', 'GA_rptFReportGA98.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA98">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHÂN TÍCH LƯU CHUYỂN TIỀN TỆ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Số kỳ này" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Số kỳ trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Chênh lệch" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.Amount]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.AmountPrev]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Diff]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA991', 'GA991', N'Phân tích kết quả kinh doanh', 'Income statement analysis', N'PHÂN TÍCH KẾT QUẢ KINH DOANH', 'INCOME STATEMENT ANALYSIS', 'GA', 'GA_rptFReportGA99.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA99">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHÂN TÍCH KẾT QUẢ KINH DOANH" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Số kỳ này" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Số kỳ trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Chênh lệch" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.Amount]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.AmountPrev]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Diff]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA992', 'GA992', N'Phân tích kết quả kinh doanh', 'Income statement analysis', N'PHÂN TÍCH KẾT QUẢ KINH DOANH', 'INCOME STATEMENT ANALYSIS', 'GA', 'GA_rptFReportGA99.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptFReportGA99">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHÂN TÍCH KẾT QUẢ KINH DOANH" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Mã số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Số kỳ này" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Số kỳ trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Chênh lệch" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.CodeID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.Content1]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.Amount]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.AmountPrev]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Diff]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA91', 'GA91', N'Kết quả kinh doanh dự án', 'Project result', N'KẾT QUẢ KINH DOANH DỰ ÁN', 'PROJECT RESULT', 'GA', 'GA_rptProjPL.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptProjPL">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="KẾT QUẢ KINH DOANH DỰ ÁN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="102.6" Height="18.9" Text="Dự án" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="205.2" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="307.8" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410.4" Width="102.6" Height="18.9" Text="Doanh thu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="513.0" Width="102.6" Height="18.9" Text="Chi phí" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="615.6" Width="102.6" Height="18.9" Text="Lãi (lỗ)" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.ProjID]"/>
      <TextObject Name="txtData2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.Revenue]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.Cost]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.Profit]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRGA41_1', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportBS1] ORDER BY iRow', 1),
('FRGA41_2', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportBS1] ORDER BY iRow', 1),
('FRGA42_1', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportPL1] ORDER BY iRow', 1),
('FRGA42_2', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportPL1] ORDER BY iRow', 1),
('FRGA43_1', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportCF1] ORDER BY iRow', 1),
('FRGA43_2', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportCF1] ORDER BY iRow', 1),
('FRGA951', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportIX11] ORDER BY iRow, PeriodID', 1),
('FRGA952', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportIX11] ORDER BY iRow, PeriodID', 1),
('FRGA961', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportIX21] ORDER BY iRow, PeriodID', 1),
('FRGA962', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportIX21] ORDER BY iRow, PeriodID', 1),
('FRGA971', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportABS1] ORDER BY iRow, PeriodID', 1),
('FRGA972', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportABS1] ORDER BY iRow, PeriodID', 1),
('FRGA981', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportACF1] ORDER BY iRow, PeriodID', 1),
('FRGA982', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportACF1] ORDER BY iRow, PeriodID', 1),
('FRGA991', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportAPL1] ORDER BY iRow, PeriodID', 1),
('FRGA992', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpFReportAPL1] ORDER BY iRow, PeriodID', 1),
('FRGA91', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpProjPL1] ORDER BY ProjID, JobID, DocumentDate, DocumentID', 1);

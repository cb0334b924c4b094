-- The voucher by offset pairs (GJ2) and the debt set-off minutes (GJ3) over GA_prtEntry2's and GA_prtEntry3's tables (GA_Print.sql).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRGAGJ201', 'GJ2', N'Phiếu hạch toán: Đối ứng', 'Journal voucher: offsets', N'PHIẾU HẠCH TOÁN', 'JOURNAL VOUCHER', 'GA', 'GA_prtEntry2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_prtEntry2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU HẠCH TOÁN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="TK Nợ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="TK Có" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Số tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.Remark1]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.DebAcctID]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.CrdAcctID]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.BaseAmt]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGAGJ301', 'GJ3', N'Biên bản cấn trừ công nợ', 'Debt set-off minutes', N'BIÊN BẢN CẤN TRỪ CÔNG NỢ', 'DEBT SET-OFF MINUTES', 'GA', 'GA_prtEntry3.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_prtEntry3">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BIÊN BẢN CẤN TRỪ CÔNG NỢ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="102.6" Width="102.6" Height="18.9" Text="Đối tượng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="205.2" Width="102.6" Height="18.9" Text="Tên đối tượng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="307.8" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410.4" Width="102.6" Height="18.9" Text="Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="513.0" Width="102.6" Height="18.9" Text="Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="615.6" Width="102.6" Height="18.9" Text="Còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.Debit]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.Credit]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.BaseAmt]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRGAGJ201', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpEntryPair1] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRGAGJ301', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpEntryNet1] ORDER BY DocumentDate, DocumentID, iRow', 1);

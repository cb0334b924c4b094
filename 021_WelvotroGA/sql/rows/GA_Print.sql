-- Start-up rows: the templates of GA's prints (FR_tblFastReport by ReportID): the voucher GJ1 over GA_prtEntry1's table, which the
-- parts' voucher prints share, and the VAT invoice InvVat over GA_prtInvoice's (GA_Print.sql).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRGAGJ101', 'GJ1', N'Phiếu hạch toán', 'Journal voucher', N'PHIẾU HẠCH TOÁN', 'JOURNAL VOUCHER', 'GA', 'GA_prtEntry1.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_prtEntry1">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU HẠCH TOÁN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="205.2" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="307.8" Width="102.6" Height="18.9" Text="Tên tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410.4" Width="102.6" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="513.0" Width="102.6" Height="18.9" Text="Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="615.6" Width="102.6" Height="18.9" Text="Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.AccountName1]"/>
      <TextObject Name="txtData5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.Remark1]"/>
      <TextObject Name="txtData6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.Debit]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.Credit]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGAINV01', 'InvVat', N'Hóa đơn GTGT', 'VAT invoice', N'HÓA ĐƠN GIÁ TRỊ GIA TĂNG', 'VAT INVOICE', 'GA', 'GA_prtInvoice.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_prtInvoice">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="HÓA ĐƠN GIÁ TRỊ GIA TĂNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Số HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Người mua" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.3" Width="89.8" Height="18.9" Text="Mã số thuế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.1" Width="89.8" Height="18.9" Text="Nội dung" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="448.9" Width="89.8" Height="18.9" Text="Tiền hàng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.7" Width="89.8" Height="18.9" Text="Thuế GTGT" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.4" Width="89.8" Height="18.9" Text="Tổng cộng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.InvNo]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.InvDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.InvName]"/>
      <TextObject Name="txtData4" Left="269.3" Width="89.8" Height="18.9" Text="[DT1.InvCode]"/>
      <TextObject Name="txtData5" Left="359.1" Width="89.8" Height="18.9" Text="[DT1.Remark1]"/>
      <TextObject Name="txtData6" Left="448.9" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.7" Width="89.8" Height="18.9" Text="[DT1.BaseAmtVat]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.4" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRGAGJ101', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpEntry1] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRGAINV01', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpInvoice1] ORDER BY DocumentDate, DocumentID, iRow', 1);

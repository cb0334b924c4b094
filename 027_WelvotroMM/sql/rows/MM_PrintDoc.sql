-- Start-up rows: the template of the production order's print (FR_tblFastReport, ReportID MO1) over MM_prtOrder's table
-- (MM_PrintDoc.sql).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRMMMO101', 'MO1', N'Lệnh sản xuất', 'Production order', N'LỆNH SẢN XUẤT', 'PRODUCTION ORDER', 'MM', 'MM_prtOrder.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="MM_prtOrder">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="LỆNH SẢN XUẤT" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="119.7" Height="18.9" Text="Số lệnh" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="119.7" Width="119.7" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="239.4" Width="119.7" Height="18.9" Text="Mã hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="359.1" Width="119.7" Height="18.9" Text="Tên hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="478.8" Width="119.7" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="598.5" Width="119.7" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.OrderID]"/>
      <TextObject Name="txtData12" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.OrderDate]"/>
      <TextObject Name="txtData13" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.FItemID]"/>
      <TextObject Name="txtData14" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData15" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.UMID1]"/>
      <TextObject Name="txtData16" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRMMMO101', 'DT1', 'SELECT * FROM [z@OutputName_MM_tmpPrtOrder] ORDER BY OrderDate, OrderID, iRow', 1);

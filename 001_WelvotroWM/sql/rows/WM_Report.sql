-- WMU's print (WM_clsNormCost.ListPrint): the lines of the picked price lists, from the table that WM_prtNormCost fills.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRWMU01', 'WMU', N'Bảng giá nguyên liệu', 'Material price list', N'BẢNG GIÁ NGUYÊN LIỆU', 'MATERIAL PRICE LIST', 'WM', 'WM_rptNormCost.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="WM_rptNormCost">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG GIÁ NGUYÊN LIỆU" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="94.5" Height="18.9" Text="Bảng giá" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="94.5" Width="113.4" Height="18.9" Text="Nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="207.9" Width="264.6" Height="18.9" Text="Tên nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="472.5" Width="75.6" Height="18.9" Text="ĐVT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="548.1" Width="170.1" Height="18.9" Text="Giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="94.5" Height="18.9" Text="[DT1.MatrixID]"/>
      <TextObject Name="txtData2" Left="94.5" Width="113.4" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData3" Left="207.9" Width="264.6" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData4" Left="472.5" Width="75.6" Height="18.9" Text="[DT1.UMID1]"/>
      <TextObject Name="txtData5" Left="548.1" Width="170.1" Height="18.9" Text="[DT1.CostUM1]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRWMU01', 'DT1', 'SELECT * FROM [z@OutputName_WM_tmpNormCost] ORDER BY MatrixID, RowID', 1);

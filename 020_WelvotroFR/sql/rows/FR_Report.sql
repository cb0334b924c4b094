-- Start-up rows: the report templates that the print buttons open by menu code (ReportID), as FR_frmFastReport stores them:
-- the template's .frx in FileSource and its data sources' queries (@OutputName: this computer's z<OutputName>_ tables).
-- ADLG: the users' actions (YY_rptAction), from the table that procedure YY_rptAction fills.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRADLG01', 'ADLG', N'Thống kê truy cập', 'Users'' actions', N'THỐNG KÊ TRUY CẬP', 'USERS'' ACTIONS', 'AD', 'YY_rptAction.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="YY_rptAction">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
    <Parameter Name="Date1" DataType="System.DateTime"/>
    <Parameter Name="Date2" DataType="System.DateTime"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="47.25">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="THỐNG KÊ TRUY CẬP" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
      <TextObject Name="txtPeriod" Top="28.35" Width="718.2" Height="18.9" Text="Từ ngày [Date1] đến ngày [Date2]" HorzAlign="Center"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="51.25" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="75.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="75.6" Width="75.6" Height="18.9" Text="Người dùng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="151.2" Width="151.2" Height="18.9" Text="Tên người dùng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="302.4" Width="56.7" Height="18.9" Text="Mã MH" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.1" Width="170.1" Height="18.9" Text="Màn hình" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="529.2" Width="75.6" Height="18.9" Text="Thao tác" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="604.8" Width="113.4" Height="18.9" Text="Số chứng từ" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="74.15" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="75.6" Height="18.9" Text="[DT1.RunDate]"/>
      <TextObject Name="txtData2" Left="75.6" Width="75.6" Height="18.9" Text="[DT1.UserID]"/>
      <TextObject Name="txtData3" Left="151.2" Width="151.2" Height="18.9" Text="[DT1.UserName]"/>
      <TextObject Name="txtData4" Left="302.4" Width="56.7" Height="18.9" Text="[DT1.MenuID]"/>
      <TextObject Name="txtData5" Left="359.1" Width="170.1" Height="18.9" Text="[DT1.MenuName]"/>
      <TextObject Name="txtData6" Left="529.2" Width="75.6" Height="18.9" Text="[DT1.Action]"/>
      <TextObject Name="txtData7" Left="604.8" Width="113.4" Height="18.9" Text="[DT1.EntryID]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRADLG01', 'DT1', 'SELECT * FROM [z@OutputName_YY_tmpAction] ORDER BY UserID, CreatedDate', 1);

-- The prints of EM's documents (EM_clsMaster/EM_clsOrder/EM_clsResult.ListPrint): the lines of the picked documents, from the tables that
-- EM_prtMaster, EM_prtOrder and EM_prtResult fill. A plan's report is named after its periodicity (EM.M, EM.Q, EM.H, EM.Y).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREMM01', 'EM.M', N'Kế hoạch bảo trì (M)', 'Maintenance plan (M)', N'KẾ HOẠCH BẢO TRÌ', 'MAINTENANCE PLAN (M)', 'EM', 'EM_rptMasterPrint.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptMasterPrint">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="KẾ HOẠCH BẢO TRÌ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Kế hoạch" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Mã máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Tên máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Hạng mục" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Ngày kế hoạch" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.MasterID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.MachineID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.MachineName1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.WorkName1]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.PlanDate]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREMM01', 'DT1', 'SELECT * FROM [z@OutputName_EM_tmpMaster] ORDER BY MasterID, PlanDate, MachineID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREMQ01', 'EM.Q', N'Kế hoạch bảo trì (Q)', 'Maintenance plan (Q)', N'KẾ HOẠCH BẢO TRÌ', 'MAINTENANCE PLAN (Q)', 'EM', 'EM_rptMasterPrint.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptMasterPrint">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="KẾ HOẠCH BẢO TRÌ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Kế hoạch" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Mã máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Tên máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Hạng mục" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Ngày kế hoạch" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.MasterID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.MachineID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.MachineName1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.WorkName1]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.PlanDate]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREMQ01', 'DT1', 'SELECT * FROM [z@OutputName_EM_tmpMaster] ORDER BY MasterID, PlanDate, MachineID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREMH01', 'EM.H', N'Kế hoạch bảo trì (H)', 'Maintenance plan (H)', N'KẾ HOẠCH BẢO TRÌ', 'MAINTENANCE PLAN (H)', 'EM', 'EM_rptMasterPrint.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptMasterPrint">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="KẾ HOẠCH BẢO TRÌ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Kế hoạch" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Mã máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Tên máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Hạng mục" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Ngày kế hoạch" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.MasterID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.MachineID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.MachineName1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.WorkName1]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.PlanDate]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREMH01', 'DT1', 'SELECT * FROM [z@OutputName_EM_tmpMaster] ORDER BY MasterID, PlanDate, MachineID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREMY01', 'EM.Y', N'Kế hoạch bảo trì (Y)', 'Maintenance plan (Y)', N'KẾ HOẠCH BẢO TRÌ', 'MAINTENANCE PLAN (Y)', 'EM', 'EM_rptMasterPrint.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptMasterPrint">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="KẾ HOẠCH BẢO TRÌ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Kế hoạch" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Mã máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Tên máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Hạng mục" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Ngày kế hoạch" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.MasterID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.MachineID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.MachineName1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.WorkName1]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.PlanDate]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREMY01', 'DT1', 'SELECT * FROM [z@OutputName_EM_tmpMaster] ORDER BY MasterID, PlanDate, MachineID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREO01', 'EO', N'Lệnh bảo trì', 'Maintenance order', N'LỆNH BẢO TRÌ', 'MAINTENANCE ORDER', 'EM', 'EM_rptOrderPrint.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptOrderPrint">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="LỆNH BẢO TRÌ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Lệnh" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Công việc" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Số người" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Thời gian" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.OrderID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.OrderDate]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.Machines]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.ServiceName1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.iStaff]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Duration]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREO01', 'DT1', 'SELECT * FROM [z@OutputName_EM_tmpOrder] ORDER BY OrderID, RowID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRER01', 'ER', N'Kết quả bảo trì', 'Maintenance result', N'KẾT QUẢ BẢO TRÌ', 'MAINTENANCE RESULT', 'EM', 'EM_rptResultPrint.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptResultPrint">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="KẾT QUẢ BẢO TRÌ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Phiếu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Lệnh" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Công việc" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Đánh giá" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.ResultID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.ResultDate]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.OrderID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.MachineID]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.ServiceName1]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Review]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRER01', 'DT1', 'SELECT * FROM [z@OutputName_EM_tmpResult] ORDER BY ResultID, RowID', 1);

-- The prints of EM's reports (EM41-EM49, EM_rptMaster's print button): the rows that each report's procedure wrote to z<OutputName>_<its name>.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREM4101', 'EM41', N'Báo cáo kế hoạch bảo trì', 'Maintenance plan report', N'BÁO CÁO KẾ HOẠCH BẢO TRÌ', 'MAINTENANCE PLAN REPORT', 'EM', 'EM_rptMaster.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptMaster">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BÁO CÁO KẾ HOẠCH BẢO TRÌ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Kế hoạch" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Ngày kế hoạch" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Mã máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Tên máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Hạng mục" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Lệnh" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.MasterID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.PlanDate]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.MachineID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.MachineName1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.WorkName1]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.OrderID]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREM4101', 'DT1', 'SELECT * FROM [z@OutputName_EM_rptMaster] ORDER BY PlanDate, MachineID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREM4201', 'EM42', N'Lịch sử bảo trì', 'Maintenance history', N'LỊCH SỬ BẢO TRÌ', 'MAINTENANCE HISTORY', 'EM', 'EM_rptHistory.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptHistory">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="LỊCH SỬ BẢO TRÌ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Mã máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Tên máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Kết quả" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Công việc" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Thời gian" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.MachineID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.MachineName1]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.ResultDate]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.ResultID]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.ServiceName1]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Duration]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREM4201', 'DT1', 'SELECT * FROM [z@OutputName_EM_rptHistory] ORDER BY MachineID, ResultDate', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREM4301', 'EM43', N'Vật tư bảo trì', 'Maintenance materials', N'VẬT TƯ BẢO TRÌ', 'MAINTENANCE MATERIALS', 'EM', 'EM_rptMaterial.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptMaterial">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="VẬT TƯ BẢO TRÌ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Kết quả" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Mã máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Mã vật tư" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Tên vật tư" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Số lượng" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.ResultDate]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.ResultID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.MachineID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.QtyUM1]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREM4301', 'DT1', 'SELECT * FROM [z@OutputName_EM_rptMaterial] ORDER BY ResultDate, ResultID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREM4401', 'EM44', N'Tuổi thọ máy', 'Machine lifetime', N'TUỔI THỌ MÁY', 'MACHINE LIFETIME', 'EM', 'EM_rptLifetime.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptLifetime">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="TUỔI THỌ MÁY" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Mã máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Tên máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Kiểu máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Giờ chạy trong kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Giờ chạy lũy kế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Bảo trì gần nhất" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.MachineID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.MachineName1]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.ModelID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.RunHour]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.RunHourTotal]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.LastResultDate]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREM4401', 'DT1', 'SELECT * FROM [z@OutputName_EM_rptLifetime] ORDER BY MachineID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREM4701', 'EM47', N'Cảnh báo bảo trì theo tuần', 'Weekly maintenance alert', N'CẢNH BÁO BẢO TRÌ THEO TUẦN', 'WEEKLY MAINTENANCE ALERT', 'EM', 'EM_rptAlertW.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptAlertW">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="CẢNH BÁO BẢO TRÌ THEO TUẦN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Tuần" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Ngày kế hoạch" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Mã máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Tên máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Hạng mục" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Trễ (ngày)" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.AlertID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.PlanDate]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.MachineID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.MachineName1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.WorkName1]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.LateDays]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREM4701', 'DT1', 'SELECT * FROM [z@OutputName_EM_rptAlertW] ORDER BY PlanDate, MachineID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREM4801', 'EM48', N'Cảnh báo bảo trì theo tháng', 'Monthly maintenance alert', N'CẢNH BÁO BẢO TRÌ THEO THÁNG', 'MONTHLY MAINTENANCE ALERT', 'EM', 'EM_rptAlertM.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptAlertM">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="CẢNH BÁO BẢO TRÌ THEO THÁNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Tháng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Ngày kế hoạch" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Mã máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Tên máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Hạng mục" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Trễ (ngày)" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.AlertID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.PlanDate]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.MachineID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.MachineName1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.WorkName1]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.LateDays]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREM4801', 'DT1', 'SELECT * FROM [z@OutputName_EM_rptAlertM] ORDER BY PlanDate, MachineID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREM4901', 'EM49', N'Báo cáo lệnh bảo trì', 'Maintenance order report', N'BÁO CÁO LỆNH BẢO TRÌ', 'MAINTENANCE ORDER REPORT', 'EM', 'EM_rptOrder.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptOrder">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BÁO CÁO LỆNH BẢO TRÌ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Lệnh" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Ngày lệnh" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Mã máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Tên máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Hạng mục" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Kết quả" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.OrderID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.OrderDate]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.MachineID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.MachineName1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.WorkName1]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.ResultID]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREM4901', 'DT1', 'SELECT * FROM [z@OutputName_EM_rptOrder] ORDER BY OrderDate, OrderID', 1);

-- The catalogs' prints (ListPrint, ReportID the menu code): each list from its table; a job (EWL) with its steps and a model's
-- structure (EMLS, from the model's screen) with each part's spare items, for the one on screen (EntryID).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREMC01', 'EMC', N'Phân loại máy', 'Machine categories', N'PHÂN LOẠI MÁY', 'MACHINE CATEGORIES', 'EM', 'EM_rptCategory.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptCategory">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHÂN LOẠI MÁY" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="239.4" Height="18.9" Text="Mã" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="239.4" Width="239.4" Height="18.9" Text="Phân loại máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="478.8" Width="239.4" Height="18.9" Text="Tên tiếng Anh" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="239.4" Height="18.9" Text="[DT1.MacCateID]"/>
      <TextObject Name="txtData2" Left="239.4" Width="239.4" Height="18.9" Text="[DT1.MacCateName1]"/>
      <TextObject Name="txtData3" Left="478.8" Width="239.4" Height="18.9" Text="[DT1.MacCateName2]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREMC01', 'DT1', 'SELECT t.MacCateID, t.MacCateName1, t.MacCateName2 FROM EM_tblCategory t ORDER BY t.MacCateID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREML01', 'EML', N'Danh mục Kiểu/mẫu máy', 'Machine models', N'DANH MỤC KIỂU/MẪU MÁY', 'MACHINE MODELS', 'EM', 'EM_rptModel.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptModel">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="DANH MỤC KIỂU/MẪU MÁY" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Mã" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Kiểu/mẫu máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Phân loại" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Tên phân loại" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Người/ca" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Giờ/ca" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.ModelID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.ModelName1]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.MacCateID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.MacCateName1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.ShiftEmp]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.ShiftHour]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREML01', 'DT1', 'SELECT m.ModelID, m.ModelName1, m.MacCateID, IFNULL(c.MacCateName1, '''') AS MacCateName1, m.ShiftEmp, m.ShiftHour FROM EM_tblModel m LEFT JOIN EM_tblCategory c ON c.MacCateID = m.MacCateID ORDER BY m.ModelID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREMG01', 'EMG', N'Dây chuyền sản xuất', 'Production lines', N'DÂY CHUYỀN SẢN XUẤT', 'PRODUCTION LINES', 'EM', 'EM_rptProdLine.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptProdLine">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="DÂY CHUYỀN SẢN XUẤT" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="239.4" Height="18.9" Text="Mã" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="239.4" Width="239.4" Height="18.9" Text="Dây chuyền" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="478.8" Width="239.4" Height="18.9" Text="Tên tiếng Anh" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="239.4" Height="18.9" Text="[DT1.ProdLineID]"/>
      <TextObject Name="txtData2" Left="239.4" Width="239.4" Height="18.9" Text="[DT1.ProdLineName1]"/>
      <TextObject Name="txtData3" Left="478.8" Width="239.4" Height="18.9" Text="[DT1.ProdLineName2]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREMG01', 'DT1', 'SELECT t.ProdLineID, t.ProdLineName1, t.ProdLineName2 FROM EM_tblProdLine t ORDER BY t.ProdLineID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREEL01', 'EEL', N'Danh mục máy', 'Machines', N'DANH MỤC MÁY', 'MACHINES', 'EM', 'EM_rptMachine.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptMachine">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="DANH MỤC MÁY" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="102.6" Height="18.9" Text="Mã máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="102.6" Width="102.6" Height="18.9" Text="Tên máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="205.2" Width="102.6" Height="18.9" Text="Model" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="307.8" Width="102.6" Height="18.9" Text="Tên model" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410.4" Width="102.6" Height="18.9" Text="Dây chuyền" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="513.0" Width="102.6" Height="18.9" Text="Bộ phận" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="615.6" Width="102.6" Height="18.9" Text="Số seri" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.MachineID]"/>
      <TextObject Name="txtData2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.MachineName1]"/>
      <TextObject Name="txtData3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.ModelID]"/>
      <TextObject Name="txtData4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.ModelName1]"/>
      <TextObject Name="txtData5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.ProdLineID]"/>
      <TextObject Name="txtData6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.DepartID]"/>
      <TextObject Name="txtData7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.SeriNo]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREEL01', 'DT1', 'SELECT t.MachineID, t.MachineName1, t.ModelID, IFNULL(m.ModelName1, '''') AS ModelName1, t.ProdLineID, t.DepartID, t.SeriNo FROM EM_tblMachine t LEFT JOIN EM_tblModel m ON m.ModelID = t.ModelID ORDER BY t.MachineID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREJL01', 'EJL', N'Công việc bảo trì', 'Maintenance services', N'CÔNG VIỆC BẢO TRÌ', 'MAINTENANCE SERVICES', 'EM', 'EM_rptService.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptService">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="CÔNG VIỆC BẢO TRÌ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="239.4" Height="18.9" Text="Mã" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="239.4" Width="239.4" Height="18.9" Text="Công việc" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="478.8" Width="239.4" Height="18.9" Text="Tên tiếng Anh" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="239.4" Height="18.9" Text="[DT1.ServiceID]"/>
      <TextObject Name="txtData2" Left="239.4" Width="239.4" Height="18.9" Text="[DT1.ServiceName1]"/>
      <TextObject Name="txtData3" Left="478.8" Width="239.4" Height="18.9" Text="[DT1.ServiceName2]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREJL01', 'DT1', 'SELECT t.ServiceID, t.ServiceName1, t.ServiceName2 FROM EM_tblService t ORDER BY t.ServiceID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRESL01', 'ESL', N'Vị trí bảo trì', 'Maintenance locations', N'VỊ TRÍ BẢO TRÌ', 'MAINTENANCE LOCATIONS', 'EM', 'EM_rptSpot.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptSpot">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="VỊ TRÍ BẢO TRÌ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="239.4" Height="18.9" Text="Mã" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="239.4" Width="239.4" Height="18.9" Text="Vị trí" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="478.8" Width="239.4" Height="18.9" Text="Tên tiếng Anh" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="239.4" Height="18.9" Text="[DT1.SpotID]"/>
      <TextObject Name="txtData2" Left="239.4" Width="239.4" Height="18.9" Text="[DT1.SpotName1]"/>
      <TextObject Name="txtData3" Left="478.8" Width="239.4" Height="18.9" Text="[DT1.SpotName2]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRESL01', 'DT1', 'SELECT t.SpotID, t.SpotName1, t.SpotName2 FROM EM_tblSpot t ORDER BY t.SpotID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREWL01', 'EWL', N'Hạng mục công việc', 'Maintenance jobs', N'HẠNG MỤC CÔNG VIỆC', 'MAINTENANCE JOBS', 'EM', 'EM_rptWork.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptWork">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="47.25">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="HẠNG MỤC CÔNG VIỆC" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
      <TextObject Name="txtHeader" Top="28.35" Width="718.2" Height="18.9" Text="Hạng mục: [DT1.WorkID] - [DT1.WorkName1]   Model: [DT1.ModelID]   Chu kỳ (ngày): [DT1.CycleDay]"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="51.25" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Mã công việc" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Tên công việc" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Bộ phận máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Số người" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Thời gian (giờ)" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Ghi chú" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="74.15" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.ServiceID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.ServiceName1]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.StructureText]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.iStaff]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.Duration]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Remark1]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREWL01', 'DT1', 'SELECT w.WorkID, w.WorkName1, w.ModelID, w.CycleDay, IFNULL(d.ServiceID, '''') AS ServiceID, IFNULL(s.ServiceName1, '''') AS ServiceName1, IFNULL(t.ChildText1, '''') AS StructureText, d.iStaff, d.Duration, IFNULL(d.Remark1, '''') AS Remark1 FROM EM_tblWork w LEFT JOIN EM_tblWorkDetail d ON d.WorkID = w.WorkID AND d.SessionID = '''' LEFT JOIN EM_tblService s ON s.ServiceID = d.ServiceID LEFT JOIN EM_tblStructure t ON t.ChildID = d.StructureID WHERE w.WorkID = @EntryID ORDER BY d.iRow, d.RowID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREMLS01', 'EMLS', N'Cấu trúc máy', 'Machine structure', N'CẤU TRÚC MÁY', 'MACHINE STRUCTURE', 'EM', 'EM_rptStructure.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EM_rptStructure">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="47.25">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="CẤU TRÚC MÁY" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
      <TextObject Name="txtHeader" Top="28.35" Width="718.2" Height="18.9" Text="Model: [DT1.ModelID] - [DT1.ModelName1]"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="51.25" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Bộ phận máy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Mã vật tư" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Tên vật tư" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Part No" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Số lượng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Tuổi thọ (ngày)" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="74.15" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.ChildText1]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.PartNo]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.QtyUM1]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.LifeDay]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FREMLS01', 'DT1', 'SELECT t.ModelID, IFNULL(m.ModelName1, '''') AS ModelName1, t.ChildID, t.ChildText1, IFNULL(d.ItemID, '''') AS ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(d.PartNo, '''') AS PartNo, d.QtyUM1, d.LifeDay FROM EM_tblStructure t LEFT JOIN EM_tblModel m ON m.ModelID = t.ModelID LEFT JOIN EM_tblStructureDetail d ON d.ChildID = t.ChildID AND d.SessionID = '''' LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID WHERE t.ModelID = @EntryID ORDER BY t.ParentID, t.iRow, t.ChildID, d.RowID', 1);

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

-- Start-up rows: the print templates (FR_tblFastReport, FR_tblFastReportSQL) of the slip QC (QC_prtCheck fills z<OutputName>_QC_tmpCheck)
-- and of the reports QC51, QC52 (their procedures fill z<OutputName>_QC_tmpError1, _QC_tmpItem1).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRQC01', 'QC', N'Phiếu kiểm hàng', 'Inspection slip', N'PHIẾU KIỂM HÀNG', 'INSPECTION SLIP', 'QC', 'QC_rptCheck.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="QC_rptCheck">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU KIỂM HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="85.05" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="85.05" Width="75.6" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="160.65" Width="151.2" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="311.85" Width="56.7" Height="18.9" Text="SL hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="368.55" Width="56.7" Height="18.9" Text="SL mẫu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="425.25" Width="56.7" Height="18.9" Text="SL lỗi" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="481.95" Width="56.7" Height="18.9" Text="Mã lỗi" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="538.65" Width="122.85" Height="18.9" Text="Tên lỗi" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="661.5" Width="56.7" Height="18.9" Text="Số lỗi" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="56.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="85.05" Height="18.9" Text="[DT1.CheckID]"/>
      <TextObject Name="txtData2" Left="85.05" Width="75.6" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData3" Left="160.65" Width="151.2" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData4" Left="311.85" Width="56.7" Height="18.9" Text="[DT1.QtyUM1RS]"/>
      <TextObject Name="txtData5" Left="368.55" Width="56.7" Height="18.9" Text="[DT1.QtyUM1CK]"/>
      <TextObject Name="txtData6" Left="425.25" Width="56.7" Height="18.9" Text="[DT1.QtyUM1ER]"/>
      <TextObject Name="txtData7" Left="481.95" Width="56.7" Height="18.9" Text="[DT1.ErrorID]"/>
      <TextObject Name="txtData8" Left="538.65" Width="122.85" Height="18.9" Text="[DT1.ErrorName1]"/>
      <TextObject Name="txtData9" Left="661.5" Width="56.7" Height="18.9" Text="[DT1.iErrorCK]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRQC01', 'DT1', 'SELECT * FROM [z@OutputName_QC_tmpCheck] ORDER BY CheckID, iRow', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRQC5101', 'QC51', N'Báo cáo kiểm hàng chi tiết', 'Inspection defects', N'BÁO CÁO KIỂM HÀNG CHI TIẾT', 'INSPECTION DEFECTS', 'QC', 'QC_rptError.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="QC_rptError">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
    <Parameter Name="Date1" DataType="System.DateTime"/>
    <Parameter Name="Date2" DataType="System.DateTime"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="47.25">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BÁO CÁO KIỂM HÀNG CHI TIẾT" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
      <TextObject Name="txtPeriod" Top="28.35" Width="718.2" Height="18.9" Text="Từ ngày [Date1] đến ngày [Date2]" HorzAlign="Center"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="51.25" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="85.05" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="85.05" Width="66.15" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="151.2" Width="132.3" Height="18.9" Text="Đối tượng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="283.5" Width="75.6" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.1" Width="56.7" Height="18.9" Text="Mã lỗi" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="415.8" Width="132.3" Height="18.9" Text="Tên lỗi" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="548.1" Width="113.4" Height="18.9" Text="Nhóm lỗi" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="661.5" Width="56.7" Height="18.9" Text="Số lỗi" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="75.15" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="85.05" Height="18.9" Text="[DT1.CheckID]"/>
      <TextObject Name="txtData2" Left="85.05" Width="66.15" Height="18.9" Text="[DT1.CheckDate]"/>
      <TextObject Name="txtData3" Left="151.2" Width="132.3" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData4" Left="283.5" Width="75.6" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData5" Left="359.1" Width="56.7" Height="18.9" Text="[DT1.ErrorID]"/>
      <TextObject Name="txtData6" Left="415.8" Width="132.3" Height="18.9" Text="[DT1.ErrorName1]"/>
      <TextObject Name="txtData7" Left="548.1" Width="113.4" Height="18.9" Text="[DT1.ErrorGrpName1]"/>
      <TextObject Name="txtData8" Left="661.5" Width="56.7" Height="18.9" Text="[DT1.iErrorCK]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRQC5101', 'DT1', 'SELECT * FROM [z@OutputName_QC_tmpError1] ORDER BY CheckDate, CheckID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRQC5201', 'QC52', N'Báo cáo kiểm hàng tổng hợp', 'Inspection summary', N'BÁO CÁO KIỂM HÀNG TỔNG HỢP', 'INSPECTION SUMMARY', 'QC', 'QC_rptItem.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="QC_rptItem">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
    <Parameter Name="Date1" DataType="System.DateTime"/>
    <Parameter Name="Date2" DataType="System.DateTime"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="47.25">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BÁO CÁO KIỂM HÀNG TỔNG HỢP" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
      <TextObject Name="txtPeriod" Top="28.35" Width="718.2" Height="18.9" Text="Từ ngày [Date1] đến ngày [Date2]" HorzAlign="Center"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="51.25" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="132.3" Height="18.9" Text="Đối tượng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="132.3" Width="75.6" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="207.9" Width="151.2" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="66.15" Height="18.9" Text="SL hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="425.25" Width="66.15" Height="18.9" Text="SL mẫu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="491.4" Width="66.15" Height="18.9" Text="SL lỗi" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="557.55" Width="66.15" Height="18.9" Text="SL đạt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="623.7" Width="94.5" Height="18.9" Text="Tỷ lệ lỗi %" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="75.15" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="132.3" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData2" Left="132.3" Width="75.6" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData3" Left="207.9" Width="151.2" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData4" Left="359.1" Width="66.15" Height="18.9" Text="[DT1.QtyUM1RS]"/>
      <TextObject Name="txtData5" Left="425.25" Width="66.15" Height="18.9" Text="[DT1.QtyUM1CK]"/>
      <TextObject Name="txtData6" Left="491.4" Width="66.15" Height="18.9" Text="[DT1.QtyUM1ER]"/>
      <TextObject Name="txtData7" Left="557.55" Width="66.15" Height="18.9" Text="[DT1.QtyUM1PS]"/>
      <TextObject Name="txtData8" Left="623.7" Width="94.5" Height="18.9" Text="[DT1.ErrRatio]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRQC5201', 'DT1', 'SELECT * FROM [z@OutputName_QC_tmpItem1] ORDER BY ObjectID, ItemID', 1);

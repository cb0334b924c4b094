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
-- The catalogs' list prints (ListPrint, ReportID = menu code): QCA, QCB, QCC, QCE and QCS with each standard's lines.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRQCA01', 'QCA', N'Phân loại lỗi', 'Defect levels', N'PHÂN LOẠI LỖI', 'DEFECT LEVELS', 'QC', 'QC_rptErrorLevel.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="QC_rptErrorLevel">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHÂN LOẠI LỖI" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="94.5" Height="18.9" Text="Mã" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="94.5" Width="311.85" Height="18.9" Text="Phân loại lỗi" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="406.35" Width="311.85" Height="18.9" Text="Tên tiếng Anh" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="94.5" Height="18.9" Text="[DT1.ErrorLevelID]"/>
      <TextObject Name="txtData2" Left="94.5" Width="311.85" Height="18.9" Text="[DT1.ErrorLevelName1]"/>
      <TextObject Name="txtData3" Left="406.35" Width="311.85" Height="18.9" Text="[DT1.ErrorLevelName2]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRQCA01', 'DT1', 'SELECT t.ErrorLevelID, t.ErrorLevelName1, t.ErrorLevelName2 FROM QC_tblErrorLevel t ORDER BY t.ErrorLevelID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRQCB01', 'QCB', N'Phân nhóm lỗi', 'Defect groups', N'PHÂN NHÓM LỖI', 'DEFECT GROUPS', 'QC', 'QC_rptErrorGrp.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="QC_rptErrorGrp">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHÂN NHÓM LỖI" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="94.5" Height="18.9" Text="Mã" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="94.5" Width="311.85" Height="18.9" Text="Nhóm lỗi" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="406.35" Width="311.85" Height="18.9" Text="Tên tiếng Anh" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="94.5" Height="18.9" Text="[DT1.ErrorGrpID]"/>
      <TextObject Name="txtData2" Left="94.5" Width="311.85" Height="18.9" Text="[DT1.ErrorGrpName1]"/>
      <TextObject Name="txtData3" Left="406.35" Width="311.85" Height="18.9" Text="[DT1.ErrorGrpName2]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRQCB01', 'DT1', 'SELECT t.ErrorGrpID, t.ErrorGrpName1, t.ErrorGrpName2 FROM QC_tblErrorGrp t ORDER BY t.ErrorGrpID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRQCC01', 'QCC', N'Loại phiếu kiểm hàng', 'Inspection kinds', N'LOẠI PHIẾU KIỂM HÀNG', 'INSPECTION KINDS', 'QC', 'QC_rptQCMode.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="QC_rptQCMode">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="LOẠI PHIẾU KIỂM HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="94.5" Height="18.9" Text="Mã" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="94.5" Width="264.6" Height="18.9" Text="Loại phiếu kiểm" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="359.1" Width="207.9" Height="18.9" Text="Tên tiếng Anh" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="567" Width="75.6" Height="18.9" Text="Tỷ lệ lỗi" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="642.6" Width="75.6" Height="18.9" Text="Công nợ" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="94.5" Height="18.9" Text="[DT1.QCModeID]"/>
      <TextObject Name="txtData2" Left="94.5" Width="264.6" Height="18.9" Text="[DT1.QCModeName1]"/>
      <TextObject Name="txtData3" Left="359.1" Width="207.9" Height="18.9" Text="[DT1.QCModeName2]"/>
      <TextObject Name="txtData4" Left="567" Width="75.6" Height="18.9" Text="[DT1.IsErrRatio]"/>
      <TextObject Name="txtData5" Left="642.6" Width="75.6" Height="18.9" Text="[DT1.IsErrDebt]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRQCC01', 'DT1', 'SELECT t.QCModeID, t.QCModeName1, t.QCModeName2, t.IsErrRatio, t.IsErrDebt FROM QC_tblQCMode t ORDER BY t.QCModeID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRQCE01', 'QCE', N'Danh sách mã lỗi', 'Defect codes', N'DANH SÁCH MÃ LỖI', 'DEFECT CODES', 'QC', 'QC_rptErrorList.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="QC_rptErrorList">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="DANH SÁCH MÃ LỖI" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="94.5" Height="18.9" Text="Mã lỗi" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="94.5" Width="245.7" Height="18.9" Text="Tên lỗi" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="340.2" Width="189" Height="18.9" Text="Nhóm lỗi" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="529.2" Width="189" Height="18.9" Text="Phân loại lỗi" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="94.5" Height="18.9" Text="[DT1.ErrorID]"/>
      <TextObject Name="txtData2" Left="94.5" Width="245.7" Height="18.9" Text="[DT1.ErrorName1]"/>
      <TextObject Name="txtData3" Left="340.2" Width="189" Height="18.9" Text="[DT1.ErrorGrpName1]"/>
      <TextObject Name="txtData4" Left="529.2" Width="189" Height="18.9" Text="[DT1.ErrorLevelName1]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRQCE01', 'DT1', 'SELECT t.ErrorID, t.ErrorName1, IFNULL(g.ErrorGrpName1, '''') AS ErrorGrpName1, IFNULL(l.ErrorLevelName1, '''') AS ErrorLevelName1 FROM QC_tblErrorList t LEFT JOIN QC_tblErrorGrp g ON g.ErrorGrpID = t.ErrorGrpID LEFT JOIN QC_tblErrorLevel l ON l.ErrorLevelID = t.ErrorLevelID ORDER BY t.ErrorID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRQCS01', 'QCS', N'Tiêu chuẩn kiểm hàng', 'Inspection standards', N'TIÊU CHUẨN KIỂM HÀNG', 'INSPECTION STANDARDS', 'QC', 'QC_rptStandard.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="QC_rptStandard">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="TIÊU CHUẨN KIỂM HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="75.6" Height="18.9" Text="Mã" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="75.6" Width="132.3" Height="18.9" Text="Tiêu chuẩn" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="207.9" Width="113.4" Height="18.9" Text="Chỉ tiêu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="321.3" Width="113.4" Height="18.9" Text="Phương pháp" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="434.7" Width="94.5" Height="18.9" Text="Yêu cầu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="529.2" Width="75.6" Height="18.9" Text="Dung sai" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="604.8" Width="56.7" Height="18.9" Text="Tần suất" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="661.5" Width="56.7" Height="18.9" Text="% mẫu" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="75.6" Height="18.9" Text="[DT1.StandardID]"/>
      <TextObject Name="txtData2" Left="75.6" Width="132.3" Height="18.9" Text="[DT1.StandardName1]"/>
      <TextObject Name="txtData3" Left="207.9" Width="113.4" Height="18.9" Text="[DT1.Target]"/>
      <TextObject Name="txtData4" Left="321.3" Width="113.4" Height="18.9" Text="[DT1.Method]"/>
      <TextObject Name="txtData5" Left="434.7" Width="94.5" Height="18.9" Text="[DT1.Standard]"/>
      <TextObject Name="txtData6" Left="529.2" Width="75.6" Height="18.9" Text="[DT1.Margin]"/>
      <TextObject Name="txtData7" Left="604.8" Width="56.7" Height="18.9" Text="[DT1.Frequency]"/>
      <TextObject Name="txtData8" Left="661.5" Width="56.7" Height="18.9" Text="[DT1.SamplePer]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRQCS01', 'DT1', 'SELECT s.StandardID, s.StandardName1, IFNULL(d.Target, '''') AS Target, IFNULL(d.Method, '''') AS Method, IFNULL(d.Standard, '''') AS Standard, IFNULL(d.Margin, '''') AS Margin, IFNULL(d.Frequency, '''') AS Frequency, IFNULL(d.SamplePer, 0) AS SamplePer FROM QC_tblStandard s LEFT JOIN QC_tblStandardDetail d ON d.StandardID = s.StandardID ORDER BY s.StandardID, d.RowID', 1);

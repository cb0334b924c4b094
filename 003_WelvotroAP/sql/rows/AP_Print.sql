-- The print of the pattern report TEMP1 (ReportID = menu code), as the other parts' reports print theirs: its rows from the
-- table that AP_rptTemplate writes, z<OutputName>_AP_tmpTemplate.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRTEMP101', 'TEMP1', N'Báo cáo mẫu', 'TEMP1', N'BÁO CÁO MẪU', 'TEMP1', 'AP', 'TEMP1.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="TEMP1">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BÁO CÁO MẪU" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="119.7" Height="18.9" Text="Mã" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="119.7" Width="239.4" Height="18.9" Text="Tên" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="359.1" Width="119.7" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="478.8" Width="119.7" Height="18.9" Text="Số tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="598.5" Width="119.7" Height="18.9" Text="Ghi chú" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.TemplateID]"/><TextObject Name="d2" Left="119.7" Width="239.4" Height="18.9" Text="[DT1.TemplateName]"/><TextObject Name="d3" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.EntryDate]"/><TextObject Name="d4" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.Amount]" HorzAlign="Right"/><TextObject Name="d5" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Remark]"/></DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRTEMP101', 'DT1', 'SELECT * FROM [z@OutputName_AP_tmpTemplate] ORDER BY EntryDate, TemplateID', 1);
-- The item cards (AP_frmItemCard, ReportID IBC. and the first letter of the document's kind) of purchase (PO, PI), outsourcing
-- (OO, OF, OT) and production (MO, MF) documents, as IM's (IBC.I), from the table that IM_prtItemCard fills.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRIBCP01', 'IBC.P', N'Thẻ hàng', 'Item cards', N'THẺ HÀNG', 'ITEM CARD', 'IM', 'IM_rptItemCard.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="IM_rptItemCard">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <DataBand Name="Data1" Width="718.2" Height="75.6" DataSource="DT1">
      <TextObject Name="txtTitle" Width="718.2" Height="18.9" Text="THẺ HÀNG [DT1.DocumentID]" Font="Tahoma, 10pt, style=Bold"/>
      <TextObject Name="txtItem" Top="18.9" Width="718.2" Height="18.9" Text="[DT1.ItemID] - [DT1.ItemName1]"/>
      <TextObject Name="txtLot" Top="37.8" Width="359.1" Height="18.9" Text="Lô: [DT1.LotNo]"/>
      <TextObject Name="txtQty" Left="359.1" Top="37.8" Width="359.1" Height="18.9" Text="[DT1.QtyUM1] [DT1.UMID1]"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRIBCO01', 'IBC.O', N'Thẻ hàng', 'Item cards', N'THẺ HÀNG', 'ITEM CARD', 'IM', 'IM_rptItemCard.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="IM_rptItemCard">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <DataBand Name="Data1" Width="718.2" Height="75.6" DataSource="DT1">
      <TextObject Name="txtTitle" Width="718.2" Height="18.9" Text="THẺ HÀNG [DT1.DocumentID]" Font="Tahoma, 10pt, style=Bold"/>
      <TextObject Name="txtItem" Top="18.9" Width="718.2" Height="18.9" Text="[DT1.ItemID] - [DT1.ItemName1]"/>
      <TextObject Name="txtLot" Top="37.8" Width="359.1" Height="18.9" Text="Lô: [DT1.LotNo]"/>
      <TextObject Name="txtQty" Left="359.1" Top="37.8" Width="359.1" Height="18.9" Text="[DT1.QtyUM1] [DT1.UMID1]"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRIBCM01', 'IBC.M', N'Thẻ hàng', 'Item cards', N'THẺ HÀNG', 'ITEM CARD', 'IM', 'IM_rptItemCard.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="IM_rptItemCard">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <DataBand Name="Data1" Width="718.2" Height="75.6" DataSource="DT1">
      <TextObject Name="txtTitle" Width="718.2" Height="18.9" Text="THẺ HÀNG [DT1.DocumentID]" Font="Tahoma, 10pt, style=Bold"/>
      <TextObject Name="txtItem" Top="18.9" Width="718.2" Height="18.9" Text="[DT1.ItemID] - [DT1.ItemName1]"/>
      <TextObject Name="txtLot" Top="37.8" Width="359.1" Height="18.9" Text="Lô: [DT1.LotNo]"/>
      <TextObject Name="txtQty" Left="359.1" Top="37.8" Width="359.1" Height="18.9" Text="[DT1.QtyUM1] [DT1.UMID1]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRIBCP01', 'DT1', 'SELECT * FROM [z@OutputName_IM_tmpItemCard] ORDER BY iRow, iCopy', 0),
('FRIBCO01', 'DT1', 'SELECT * FROM [z@OutputName_IM_tmpItemCard] ORDER BY iRow, iCopy', 0),
('FRIBCM01', 'DT1', 'SELECT * FROM [z@OutputName_IM_tmpItemCard] ORDER BY iRow, iCopy', 0);

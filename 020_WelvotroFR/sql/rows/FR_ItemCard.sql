-- IBC.I: the item cards of a stock receipt's ticked lines (AP_frmItemCard's print), from the table that IM_prtItemCard fills.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRIBCI01', 'IBC.I', N'Thẻ hàng', 'Item cards', N'THẺ HÀNG', 'ITEM CARD', 'IM', 'IM_rptItemCard.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="IM_rptItemCard">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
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
('FRIBCI01', 'DT1', 'SELECT * FROM [z@OutputName_IM_tmpItemCard] ORDER BY iRow, iCopy', 0);

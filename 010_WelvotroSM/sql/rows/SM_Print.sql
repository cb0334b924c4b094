-- Start-up rows: the templates of SM's prints (FR_tblFastReport by ReportID) over SM_prtDelivery's, SM_prtOrder's and SM_prtQuote's tables (SM_Print.sql).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRSMSI101', 'SI1', N'Phiếu bán hàng', 'Sales note', N'PHIẾU BÁN HÀNG', 'SALES NOTE', 'SM', 'SM_prtDelivery.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_prtDelivery">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU BÁN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.3" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.1" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="448.9" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.7" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.4" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData4" Left="269.3" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.1" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData6" Left="448.9" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.7" Width="89.8" Height="18.9" Text="[DT1.UnitUM]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.4" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSMSI201', 'SI2', N'Phiếu xuất kho', 'Stock issue', N'PHIẾU XUẤT KHO', 'STOCK ISSUE', 'SM', 'SM_prtDelivery2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_prtDelivery2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU XUẤT KHO" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="205.2" Width="102.6" Height="18.9" Text="Kho" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="307.8" Width="102.6" Height="18.9" Text="Mã hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410.4" Width="102.6" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="513.0" Width="102.6" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="615.6" Width="102.6" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.StoreID]"/>
      <TextObject Name="txtData4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSMST101', 'ST1', N'Phiếu trả hàng', 'Sales return', N'PHIẾU TRẢ HÀNG', 'SALES RETURN', 'SM', 'SM_prtReturn.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_prtReturn">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU TRẢ HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.3" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.1" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="448.9" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.7" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.4" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData4" Left="269.3" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.1" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData6" Left="448.9" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.7" Width="89.8" Height="18.9" Text="[DT1.UnitUM]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.4" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSMST201', 'ST2', N'Phiếu nhập kho', 'Stock receipt', N'PHIẾU NHẬP KHO', 'STOCK RECEIPT', 'SM', 'SM_prtReturn2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_prtReturn2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU NHẬP KHO" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="205.2" Width="102.6" Height="18.9" Text="Kho" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="307.8" Width="102.6" Height="18.9" Text="Mã hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410.4" Width="102.6" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="513.0" Width="102.6" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="615.6" Width="102.6" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.StoreID]"/>
      <TextObject Name="txtData4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSMSO101', 'SO1', N'Đơn hàng', 'Sales order', N'ĐƠN HÀNG', 'SALES ORDER', 'SM', 'SM_prtOrder.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_prtOrder">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="ĐƠN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Số đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.3" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.1" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="448.9" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.7" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.4" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.OrderID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.OrderDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData4" Left="269.3" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.1" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData6" Left="448.9" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.7" Width="89.8" Height="18.9" Text="[DT1.UnitUM]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.4" Width="89.8" Height="18.9" Text="[DT1.OrglAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSMSQ101', 'SQ1', N'Phiếu báo giá', 'Quotation', N'PHIẾU BÁO GIÁ', 'QUOTATION', 'SM', 'SM_prtQuote.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_prtQuote">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU BÁO GIÁ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Số đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.3" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.1" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="448.9" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.7" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.4" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.QuoteID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.QuoteDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData4" Left="269.3" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.1" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData6" Left="448.9" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.7" Width="89.8" Height="18.9" Text="[DT1.UnitUM]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.4" Width="89.8" Height="18.9" Text="[DT1.OrglAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSMSO201', 'SO2', N'Hợp đồng bán hàng', 'Sales contract', N'HỢP ĐỒNG BÁN HÀNG', 'SALES CONTRACT', 'SM', 'SM_prtOrder2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_prtOrder2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="HỢP ĐỒNG BÁN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Số đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.3" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.1" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="448.9" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.7" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.4" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.OrderID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.OrderDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData4" Left="269.3" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.1" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData6" Left="448.9" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.7" Width="89.8" Height="18.9" Text="[DT1.UnitUM]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.4" Width="89.8" Height="18.9" Text="[DT1.OrglAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSMSO301', 'SO3', N'Đơn hàng nhận GC', 'Processing order', N'ĐƠN HÀNG NHẬN GIA CÔNG', 'PROCESSING ORDER', 'SM', 'SM_prtOrder3.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_prtOrder3">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="ĐƠN HÀNG NHẬN GIA CÔNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Số đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.3" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.1" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="448.9" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.7" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.4" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.OrderID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.OrderDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData4" Left="269.3" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.1" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData6" Left="448.9" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.7" Width="89.8" Height="18.9" Text="[DT1.UnitUM]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.4" Width="89.8" Height="18.9" Text="[DT1.OrglAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRSMSI101', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpDelivery] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRSMSI201', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpDelivery] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRSMST101', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpDelivery] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRSMST201', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpDelivery] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRSMSO101', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpOrder] ORDER BY OrderDate, OrderID, iRow', 1),
('FRSMSO201', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpOrder] ORDER BY OrderDate, OrderID, iRow', 1),
('FRSMSO301', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpOrder] ORDER BY OrderDate, OrderID, iRow', 1),
('FRSMSQ101', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpQuote] ORDER BY QuoteDate, QuoteID, iRow', 1);

-- The templates of the price sheets and policies (SPS, SPR, SPM), the selling costs (SRC), the discount and commission policies (SDM,
-- SPC), the master plans (SM1, SM2) and the orders' material needs (SMMP), one layout over SM_prtPriceStd's .. SM_prtMaster's tables
-- (SM_Print.sql): title {T}, the headers of Qty, Price and Amount {Q}, {P}, {A}.
SET @SM_frx = N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="{N}">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="{T}" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Đối tượng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.3" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.1" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="448.9" Width="89.8" Height="18.9" Text="{Q}" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.7" Width="89.8" Height="18.9" Text="{P}" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.4" Width="89.8" Height="18.9" Text="{A}" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DocID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData4" Left="269.3" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.1" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData6" Left="448.9" Width="89.8" Height="18.9" Text="[DT1.Qty]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.7" Width="89.8" Height="18.9" Text="[DT1.Price]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.4" Width="89.8" Height="18.9" Text="[DT1.Amount]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>';
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow)
SELECT t.MRowID, t.ReportID, t.Name1, t.Name2, UPPER(t.Name1), UPPER(t.Name2), 'SM', CONCAT(t.Proc, '.frx'),
       REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(@SM_frx, '{N}', t.Proc), '{T}', UPPER(t.Name1)), '{Q}', t.Q), '{P}', t.P), '{A}', t.A), 1
  FROM (SELECT 'FRSMSPS01' AS MRowID, 'SPS' AS ReportID, N'Bảng giá bán chuẩn' AS Name1, 'Standard prices' AS Name2, 'SM_prtPriceStd' AS Proc,
               N'' AS Q, N'Đơn giá' AS P, N'' AS A
        UNION ALL SELECT 'FRSMSPR01', 'SPR', N'Khung giá bán', 'Price ranges', 'SM_prtPriceRange', N'Giá thấp nhất', N'Giá cao nhất', N'Biên độ'
        UNION ALL SELECT 'FRSMSPM01', 'SPM', N'Chính sách giá bán', 'Price policies', 'SM_prtPriceMatrix', N'Số lượng từ', N'Đơn giá', N'Thành tiền'
        UNION ALL SELECT 'FRSMSRC01', 'SRC', N'Chi phí bán hàng', 'Selling costs', 'SM_prtResultCom', N'Doanh số', N'Tỷ lệ', N'Hoa hồng'
        UNION ALL SELECT 'FRSMSDM01', 'SDM', N'Chính sách chiết khấu', 'Discount policies', 'SM_prtMatrixDis', N'Số lượng từ', N'Chiết khấu', N'% chiết khấu'
        UNION ALL SELECT 'FRSMSPC01', 'SPC', N'Chính sách hoa hồng', 'Commission policies', 'SM_prtMatrixCom', N'Doanh số từ', N'Tỷ lệ', N'Hoa hồng'
        UNION ALL SELECT 'FRSMSM101', 'SM1', N'Kế hoạch giao hàng', 'Delivery plan', 'SM_prtMaster', N'Số lượng', N'Đơn giá', N'Thành tiền'
        UNION ALL SELECT 'FRSMSM201', 'SM2', N'Kế hoạch giao hàng đóng gói', 'Packed delivery plan', 'SM_prtMaster', N'Số kiện', N'Đơn giá', N'Thành tiền'
        UNION ALL SELECT 'FRSMSMP01', 'SMMP', N'Hoạch định nhu cầu', 'Material requirements', 'SM_prtOrderMP', N'SL sản phẩm', N'Định mức', N'Nhu cầu') t;
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRSMSPS01', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpPriceStd] ORDER BY DocDate, ItemID', 1),
('FRSMSPR01', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpPriceRange] ORDER BY DocID, ItemID', 1),
('FRSMSPM01', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpPriceMatrix] ORDER BY DocID, ObjectID, ItemID, Qty', 1),
('FRSMSRC01', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpResultCom] ORDER BY DocID, ObjectID', 1),
('FRSMSDM01', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpMatrixDis] ORDER BY DocID, ObjectID, ItemID, Qty', 1),
('FRSMSPC01', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpMatrixCom] ORDER BY DocID, ObjectID, ItemID', 1),
('FRSMSM101', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpMaster] ORDER BY DocID, DocDate', 1),
('FRSMSM201', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpMaster] ORDER BY DocID, DocDate', 1),
('FRSMSMP01', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmpOrderMP] ORDER BY ObjectID, ItemID', 1);

-- The reports' prints (ReportID = menu code) over the table each report's procedure writes, z<OutputName>_SM_tmp<Name> (SM_Report*.sql):
-- SM14, SM42, SM59 the sales, SM66, SM68, SM72 the orders, SM71 the master plans; the columns are the report grid's main ones.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRSM1401', 'SM14', N'Bán hàng đa chiều', 'Multi-level sales', N'BÁN HÀNG ĐA CHIỀU', 'MULTI-LEVEL SALES', 'SM', 'SM_rpt14Pivot.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt14Pivot">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BÁN HÀNG ĐA CHIỀU" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Nhóm 1" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Nhóm 2" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Chi tiết" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Tiền hàng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Chiết khấu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Thuế GTGT" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.Group1ID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.Group2ID]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.DetailID]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.BaseAmt]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.BaseAmtDis]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.BaseAmtVat]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM4201', 'SM42', N'Bán hàng theo người giao hàng', 'Sales by deliverer', N'BÁN HÀNG THEO NGƯỜI GIAO HÀNG', 'SALES BY DELIVERER', 'SM', 'SM_rpt42Deliver.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt42Deliver">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BÁN HÀNG THEO NGƯỜI GIAO HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Người giao" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DeliverID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM5901', 'SM59', N'Phân tích bán hàng', 'Sales analysis', N'PHÂN TÍCH BÁN HÀNG', 'SALES ANALYSIS', 'SM', 'SM_rpt59Analysis.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt59Analysis">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHÂN TÍCH BÁN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Mã KH" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Mã hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Doanh thu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Giá vốn" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Lãi gộp" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.CostAmt]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.ProfitAmt]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM6601', 'SM66', N'Đơn hàng kết thúc', 'Closed orders', N'ĐƠN HÀNG KẾT THÚC', 'CLOSED ORDERS', 'SM', 'SM_rpt66Closed.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt66Closed">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="ĐƠN HÀNG KẾT THÚC" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Đã giao" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.SOID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.OrderDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyDev]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.QtyLeft]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM6801', 'SM68', N'Thay đổi đơn hàng', 'Order changes', N'THAY ĐỔI ĐƠN HÀNG', 'ORDER CHANGES', 'SM', 'SM_rpt68Logs.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt68Logs">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="THAY ĐỔI ĐƠN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="102.6" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="205.2" Width="102.6" Height="18.9" Text="Mã KH" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="307.8" Width="102.6" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410.4" Width="102.6" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="513.0" Width="102.6" Height="18.9" Text="Số lần" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="615.6" Width="102.6" Height="18.9" Text="Lần cuối" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.OrderID]"/>
      <TextObject Name="txtData2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.OrderDate]"/>
      <TextObject Name="txtData3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.Memo1]"/>
      <TextObject Name="txtData6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.LogCount]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.LastDate]"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM7101', 'SM71', N'Tình trạng lập kế hoạch triển khai', 'Master plan progress', N'TÌNH TRẠNG LẬP KẾ HOẠCH TRIỂN KHAI', 'MASTER PLAN PROGRESS', 'SM', 'SM_rpt71Trial.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt71Trial">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="TÌNH TRẠNG LẬP KẾ HOẠCH TRIỂN KHAI" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Kế hoạch" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Mã hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Đã lập" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.SMID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.MasterDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.SOID]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyMM]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.QtyLeft]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM7201', 'SM72', N'Danh sách đơn hàng', 'Sales orders', N'DANH SÁCH ĐƠN HÀNG', 'SALES ORDERS', 'SM', 'SM_rpt72Lists.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt72Lists">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="DANH SÁCH ĐƠN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Mã KH" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Nhân viên" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Đã giao" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.SOID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.OrderDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.StaffID]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyDev]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRSM1401', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp14Pivot] ORDER BY Group1ID, Group2ID, DetailID', 1),
('FRSM4201', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp42Deliver] ORDER BY DeliverID, DocumentDate, DocumentID', 1),
('FRSM5901', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp59Analysis2] ORDER BY ObjectID, ItemID', 1),
('FRSM6601', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp66Closed] ORDER BY OrderDate, SOID, RowID', 1),
('FRSM6801', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp68Logs1] ORDER BY iRowID', 1),
('FRSM7101', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp71Trial2] ORDER BY MasterDate, SMID', 1),
('FRSM7201', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp72Lists] ORDER BY OrderDate, SOID', 1);

-- SM41 the sales by salesman, SM61/SM69 the orders' delivery (SM69 over SM_rpt61Trial's table), SM63 the notes of the orders, SM64 what is left
-- by delivery date, SM65 the parent orders, SM67 the production orders by stage, SM73 the master plans' lines: as above.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRSM4101', 'SM41', N'Doanh số nhân viên bán hàng', 'Sales by salesman', N'DOANH SỐ NHÂN VIÊN BÁN HÀNG', 'SALES BY SALESMAN', 'SM', 'SM_rpt41Staff.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt41Staff">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="DOANH SỐ NHÂN VIÊN BÁN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Nhân viên" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Tên nhân viên" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Mã KH" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Doanh số" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.StaffID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.StaffName]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM6101', 'SM61', N'Đơn hàng: Tình trạng giao hàng', 'Orders: delivery status', N'ĐƠN HÀNG: TÌNH TRẠNG GIAO HÀNG', 'ORDERS: DELIVERY STATUS', 'SM', 'SM_rpt61Trial.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt61Trial">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="ĐƠN HÀNG: TÌNH TRẠNG GIAO HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Đã giao" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.SOID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.OrderDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyDev]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.QtyLeft]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM6301', 'SM63', N'Đơn hàng: Phiếu giao hàng', 'Orders: delivery notes', N'ĐƠN HÀNG: PHIẾU GIAO HÀNG', 'ORDERS: DELIVERY NOTES', 'SM', 'SM_rpt63Logs.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt63Logs">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="ĐƠN HÀNG: PHIẾU GIAO HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="SL đặt" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="SL giao" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.OrderID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtySO]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM6401', 'SM64', N'Đơn hàng: Lịch hẹn giao hàng', 'Orders: delivery schedule', N'ĐƠN HÀNG: LỊCH HẸN GIAO HÀNG', 'ORDERS: DELIVERY SCHEDULE', 'SM', 'SM_rpt64Schd.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt64Schd">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="ĐƠN HÀNG: LỊCH HẸN GIAO HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Ngày giao" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DevDate]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.SOID]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.OrderDate]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.QtyLeft]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM6501', 'SM65', N'Tình trạng đơn hàng tổng', 'Parent orders status', N'TÌNH TRẠNG ĐƠN HÀNG TỔNG', 'PARENT ORDERS STATUS', 'SM', 'SM_rpt65Parent.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt65Parent">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="TÌNH TRẠNG ĐƠN HÀNG TỔNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Đã chia" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.SOID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.OrderDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUMSOM]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyUMSOP]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.QtyUMSOR]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM6701', 'SM67', N'Tiến độ triển khai (tổng hợp)', 'Production progress (summary)', N'TIẾN ĐỘ TRIỂN KHAI (TỔNG HỢP)', 'PRODUCTION PROGRESS (SUMMARY)', 'SM', 'SM_rpt67Implm.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt67Implm">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="TIẾN ĐỘ TRIỂN KHAI (TỔNG HỢP)" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Công đoạn" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Lệnh SX" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Đã nhập" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Tiến độ %" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.StageName1]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.SOID]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.MOID]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.MODate]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyMF]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.ProgPer]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM6901', 'SM69', N'Doanh số đơn hàng', 'Order sales', N'DOANH SỐ ĐƠN HÀNG', 'ORDER SALES', 'SM', 'SM_rpt69Analysis.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt69Analysis">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="DOANH SỐ ĐƠN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Giá trị đặt" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Đã giao" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.SOID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.OrderDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVatSO]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVatSI]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVatRM]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM7301', 'SM73', N'Kế hoạch giao hàng', 'Delivery plans', N'KẾ HOẠCH GIAO HÀNG', 'DELIVERY PLANS', 'SM', 'SM_rpt73Implm.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt73Implm">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="KẾ HOẠCH GIAO HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Kế hoạch" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Ngày giao" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Số cont" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.SMID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.MasterDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.SOID]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.DevDate]"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.ContNo]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRSM4101', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp41Staff] ORDER BY StaffID, ObjectID, ItemID', 1),
('FRSM6101', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp61Trial2] ORDER BY OrderDate, SOID, RowID', 1),
('FRSM6301', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp63Logs2] ORDER BY OrderID, DocumentDate, DocumentID', 1),
('FRSM6401', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp64Schd2] ORDER BY DevDate, SOID, RowID', 1),
('FRSM6501', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp65Parent2] ORDER BY OrderDate, SOID, RowID', 1),
('FRSM6701', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp67Implm2] ORDER BY StageID, SOID, MOID', 1),
('FRSM6901', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp61Trial2] ORDER BY OrderDate, SOID, RowID', 1),
('FRSM7301', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp73Implm2] ORDER BY MasterDate, SMID', 1);

-- SM11 and the codes that open its screen under their own name (SM12, SM13, SM15, SM21, SM22, SM43, SM46, SM57, SM58, SM81) over the table
-- each one's procedure writes, z<OutputName>_SM_tmp<Name>2 (SM_ReportSI.sql).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRSM1101', 'SM11', N'Nhật ký bán hàng', 'Sales journal', N'NHẬT KÝ BÁN HÀNG', 'SALES JOURNAL', 'SM', 'SM_rpt11Journal.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt11Journal">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="NHẬT KÝ BÁN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Mã KH" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Tiền hàng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.Memo1]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.BaseAmt]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM1201', 'SM12', N'Chi tiết bán hàng', 'Sales details', N'CHI TIẾT BÁN HÀNG', 'SALES DETAILS', 'SM', 'SM_rpt12Details.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt12Details">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="CHI TIẾT BÁN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.UnitUM]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM1301', 'SM13', N'Tổng hợp bán hàng', 'Sales summary', N'TỔNG HỢP BÁN HÀNG', 'SALES SUMMARY', 'SM', 'SM_rpt13Summary.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt13Summary">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="TỔNG HỢP BÁN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Mã hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Tiền hàng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Chiết khấu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Thuế GTGT" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Giá vốn" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.BaseAmt]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.BaseAmtDis]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.BaseAmtVat]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.CostAmt]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM1501', 'SM15', N'Bảng kê hàng bán bị trả lại', 'Sales returns', N'BẢNG KÊ HÀNG BÁN BỊ TRẢ LẠI', 'SALES RETURNS', 'SM', 'SM_rpt15Return.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt15Return">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG KÊ HÀNG BÁN BỊ TRẢ LẠI" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.UnitUM]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM2101', 'SM21', N'Bảng kê giá bán', 'Sale prices', N'BẢNG KÊ GIÁ BÁN', 'SALE PRICES', 'SM', 'SM_rpt21Price.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt21Price">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG KÊ GIÁ BÁN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Mã hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.UnitUM]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM2201', 'SM22', N'Tổng hợp giá bán', 'Sale prices summary', N'TỔNG HỢP GIÁ BÁN', 'SALE PRICES SUMMARY', 'SM', 'SM_rpt22Price.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt22Price">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="TỔNG HỢP GIÁ BÁN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Mã hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Giá thấp nhất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Giá cao nhất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Giá bình quân" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Tiền hàng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.UnitMin]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.UnitMax]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.UnitAvg]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmt]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM4301', 'SM43', N'Doanh số theo xe giao hàng', 'Sales by truck', N'DOANH SỐ THEO XE GIAO HÀNG', 'SALES BY TRUCK', 'SM', 'SM_rpt43Truck.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt43Truck">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="DOANH SỐ THEO XE GIAO HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Xe" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.TruckID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM4601', 'SM46', N'Hoa hồng bán hàng', 'Sales commission', N'HOA HỒNG BÁN HÀNG', 'SALES COMMISSION', 'SM', 'SM_rpt46Roses.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt46Roses">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="HOA HỒNG BÁN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Người nhận" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Tên người nhận" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Tiền hàng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Tỷ lệ %" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Hoa hồng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.ReceiverID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ReceiverName]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.BaseAmt]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.PerCom]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.ComAmt]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM5701', 'SM57', N'So sánh doanh số bán hàng', 'Sales comparison', N'SO SÁNH DOANH SỐ BÁN HÀNG', 'SALES COMPARISON', 'SM', 'SM_rpt57Compare.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt57Compare">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="SO SÁNH DOANH SỐ BÁN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Mã KH" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="SL năm trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Doanh số" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="DS năm trước" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Chênh lệch" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.QtyUM1P]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVatP]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtDiff]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM5801', 'SM58', N'Doanh số bán hàng', 'Sales', N'DOANH SỐ BÁN HÀNG', 'SALES', 'SM', 'SM_rpt58Sales.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt58Sales">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="DOANH SỐ BÁN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Mã KH" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Tiền hàng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Chiết khấu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Thuế GTGT" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Giá vốn" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.BaseAmt]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.BaseAmtDis]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.BaseAmtVat]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.CostAmt]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRSM8101', 'SM81', N'Bảng kê bán hàng nhà thuốc', 'Pharmacy sales', N'BẢNG KÊ BÁN HÀNG NHÀ THUỐC', 'PHARMACY SALES', 'SM', 'SM_rpt81Pharmacy.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="SM_rpt81Pharmacy">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG KÊ BÁN HÀNG NHÀ THUỐC" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Số lô" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.LotID]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRSM1101', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp11Journal2] ORDER BY DocumentDate, DocumentID', 1),
('FRSM1201', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp12Details2] ORDER BY DocumentDate, DocumentID, RowID', 1),
('FRSM1301', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp13Summary2] ORDER BY ItemID', 1),
('FRSM1501', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp15Return2] ORDER BY DocumentDate, DocumentID', 1),
('FRSM2101', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp21Price2] ORDER BY ItemID, DocumentDate, DocumentID', 1),
('FRSM2201', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp22Price2] ORDER BY ItemID, UMID', 1),
('FRSM4301', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp43Truck2] ORDER BY TruckID, DocumentDate, DocumentID', 1),
('FRSM4601', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp46Roses2] ORDER BY ReceiverID, DocumentDate, DocumentID', 1),
('FRSM5701', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp57Compare2] ORDER BY ObjectID, ItemID', 1),
('FRSM5801', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp58Sales2] ORDER BY ObjectID', 1),
('FRSM8101', 'DT1', 'SELECT * FROM [z@OutputName_SM_tmp81Pharmacy2] ORDER BY DocumentDate, DocumentID', 1);

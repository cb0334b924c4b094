-- Start-up rows: the templates of PM's prints (FR_tblFastReport by ReportID) over the tables of PM_prtOrder, PM_prtRequest,
-- PM_prtReceive, PM_prtCompare and PM_prtPriceMatrix (PM_Print.sql).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRPMPO101', 'PO1', N'Đơn đặt hàng', 'Purchase order', N'ĐƠN ĐẶT HÀNG', 'PURCHASE ORDER', 'PM', 'PM_prtOrder.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM_prtOrder">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="ĐƠN ĐẶT HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="89.8" Height="18.9" Text="Số đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="179.6" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="359.2" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="538.8" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead18" Left="628.6" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.OrderID]"/>
      <TextObject Name="txtData12" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.OrderDate]"/>
      <TextObject Name="txtData13" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData14" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData15" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData16" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData17" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.CostUM]" HorzAlign="Right"/>
      <TextObject Name="txtData18" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.OrglAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRPMPO201', 'PO2', N'Hợp đồng mua hàng', 'Purchase contract', N'HỢP ĐỒNG MUA HÀNG', 'PURCHASE CONTRACT', 'PM', 'PM_prtOrder2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM_prtOrder2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="HỢP ĐỒNG MUA HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="89.8" Height="18.9" Text="Số đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="179.6" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="359.2" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="538.8" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead18" Left="628.6" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.OrderID]"/>
      <TextObject Name="txtData12" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.OrderDate]"/>
      <TextObject Name="txtData13" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData14" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData15" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData16" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData17" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.CostUM]" HorzAlign="Right"/>
      <TextObject Name="txtData18" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.OrglAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRPMPR101', 'PR1', N'Yêu cầu mua hàng', 'Purchase request', N'PHIẾU YÊU CẦU MUA HÀNG', 'PURCHASE REQUEST', 'PM', 'PM_prtRequest.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM_prtRequest">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU YÊU CẦU MUA HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="102.6" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="205.2" Width="102.6" Height="18.9" Text="Bộ phận" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="307.8" Width="102.6" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="410.4" Width="102.6" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="513.0" Width="102.6" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="615.6" Width="102.6" Height="18.9" Text="Ngày cần" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.RequestID]"/>
      <TextObject Name="txtData12" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.RequestDate]"/>
      <TextObject Name="txtData13" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.DepartName]"/>
      <TextObject Name="txtData14" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData15" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.UMID1]"/>
      <TextObject Name="txtData16" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData17" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.DevDate]"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRPMPR201', 'PR2', N'Yêu cầu mua hàng: tồn kho hiện tại', 'Purchase request with stock', N'PHIẾU YÊU CẦU MUA HÀNG', 'PURCHASE REQUEST', 'PM', 'PM_prtRequest2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM_prtRequest2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU YÊU CẦU MUA HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="89.8" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="179.6" Width="89.8" Height="18.9" Text="Bộ phận" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="359.2" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="538.8" Width="89.8" Height="18.9" Text="Ngày cần" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead18" Left="628.6" Width="89.8" Height="18.9" Text="Tồn kho" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.RequestID]"/>
      <TextObject Name="txtData12" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.RequestDate]"/>
      <TextObject Name="txtData13" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.DepartName]"/>
      <TextObject Name="txtData14" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData15" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.UMID1]"/>
      <TextObject Name="txtData16" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData17" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.DevDate]"/>
      <TextObject Name="txtData18" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.QtyStock]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRPMPR301', 'PR3', N'Yêu cầu mua hàng: tồn kho tạm tính', 'Purchase request with stock on order', N'PHIẾU YÊU CẦU MUA HÀNG', 'PURCHASE REQUEST', 'PM', 'PM_prtRequest3.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM_prtRequest3">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU YÊU CẦU MUA HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="89.8" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="179.6" Width="89.8" Height="18.9" Text="Bộ phận" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="359.2" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="538.8" Width="89.8" Height="18.9" Text="Ngày cần" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead18" Left="628.6" Width="89.8" Height="18.9" Text="Tồn tạm tính" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.RequestID]"/>
      <TextObject Name="txtData12" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.RequestDate]"/>
      <TextObject Name="txtData13" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.DepartName]"/>
      <TextObject Name="txtData14" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData15" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.UMID1]"/>
      <TextObject Name="txtData16" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData17" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.DevDate]"/>
      <TextObject Name="txtData18" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.QtyStock]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRPMPC101', 'PC1', N'Phiếu so sánh giá', 'Price comparison', N'PHIẾU SO SÁNH GIÁ', 'PRICE COMPARISON', 'PM', 'PM_prtCompare.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM_prtCompare">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU SO SÁNH GIÁ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="71.8" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="71.8" Width="71.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="143.6" Width="71.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="215.4" Width="71.8" Height="18.9" Text="NCC 1" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="287.2" Width="71.8" Height="18.9" Text="Giá 1" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="359.0" Width="71.8" Height="18.9" Text="NCC 2" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="430.8" Width="71.8" Height="18.9" Text="Giá 2" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead18" Left="502.6" Width="71.8" Height="18.9" Text="NCC 3" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead19" Left="574.4" Width="71.8" Height="18.9" Text="Giá 3" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead110" Left="646.2" Width="71.8" Height="18.9" Text="Chọn" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="71.8" Height="18.9" Text="[DT1.EntryID]"/>
      <TextObject Name="txtData12" Left="71.8" Width="71.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData13" Left="143.6" Width="71.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData14" Left="215.4" Width="71.8" Height="18.9" Text="[DT1.Vendor1Name]"/>
      <TextObject Name="txtData15" Left="287.2" Width="71.8" Height="18.9" Text="[DT1.Unit1Cost]" HorzAlign="Right"/>
      <TextObject Name="txtData16" Left="359.0" Width="71.8" Height="18.9" Text="[DT1.Vendor2Name]"/>
      <TextObject Name="txtData17" Left="430.8" Width="71.8" Height="18.9" Text="[DT1.Unit2Cost]" HorzAlign="Right"/>
      <TextObject Name="txtData18" Left="502.6" Width="71.8" Height="18.9" Text="[DT1.Vendor3Name]"/>
      <TextObject Name="txtData19" Left="574.4" Width="71.8" Height="18.9" Text="[DT1.Unit3Cost]" HorzAlign="Right"/>
      <TextObject Name="txtData110" Left="646.2" Width="71.8" Height="18.9" Text="[DT1.VendorID]"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRPMPC201', 'PC2', N'So sánh giá kèm báo giá', 'Price comparison with quotes', N'PHIẾU SO SÁNH GIÁ', 'PRICE COMPARISON', 'PM', 'PM_prtCompare2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM_prtCompare2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
    <TableDataSource Name="DT2" ReferenceName="Data.DT2" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU SO SÁNH GIÁ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="71.8" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="71.8" Width="71.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="143.6" Width="71.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="215.4" Width="71.8" Height="18.9" Text="NCC 1" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="287.2" Width="71.8" Height="18.9" Text="Giá 1" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="359.0" Width="71.8" Height="18.9" Text="NCC 2" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="430.8" Width="71.8" Height="18.9" Text="Giá 2" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead18" Left="502.6" Width="71.8" Height="18.9" Text="NCC 3" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead19" Left="574.4" Width="71.8" Height="18.9" Text="Giá 3" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead110" Left="646.2" Width="71.8" Height="18.9" Text="Chọn" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="71.8" Height="18.9" Text="[DT1.EntryID]"/>
      <TextObject Name="txtData12" Left="71.8" Width="71.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData13" Left="143.6" Width="71.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData14" Left="215.4" Width="71.8" Height="18.9" Text="[DT1.Vendor1Name]"/>
      <TextObject Name="txtData15" Left="287.2" Width="71.8" Height="18.9" Text="[DT1.Unit1Cost]" HorzAlign="Right"/>
      <TextObject Name="txtData16" Left="359.0" Width="71.8" Height="18.9" Text="[DT1.Vendor2Name]"/>
      <TextObject Name="txtData17" Left="430.8" Width="71.8" Height="18.9" Text="[DT1.Unit2Cost]" HorzAlign="Right"/>
      <TextObject Name="txtData18" Left="502.6" Width="71.8" Height="18.9" Text="[DT1.Vendor3Name]"/>
      <TextObject Name="txtData19" Left="574.4" Width="71.8" Height="18.9" Text="[DT1.Unit3Cost]" HorzAlign="Right"/>
      <TextObject Name="txtData110" Left="646.2" Width="71.8" Height="18.9" Text="[DT1.VendorID]"/>
    </DataBand>
    <ColumnHeaderBand Name="ColumnHeader2" Top="78.15" Width="718.2" Height="18.9">
      <TextObject Name="txtHead21" Left="0.0" Width="143.6" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead22" Left="143.6" Width="143.6" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead23" Left="287.2" Width="143.6" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead24" Left="430.8" Width="143.6" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead25" Left="574.4" Width="143.6" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data2" Top="101.05" Width="718.2" Height="18.9" DataSource="DT2">
      <TextObject Name="txtData21" Left="0.0" Width="143.6" Height="18.9" Text="[DT2.EntryID]"/>
      <TextObject Name="txtData22" Left="143.6" Width="143.6" Height="18.9" Text="[DT2.ItemName1]"/>
      <TextObject Name="txtData23" Left="287.2" Width="143.6" Height="18.9" Text="[DT2.VendorName]"/>
      <TextObject Name="txtData24" Left="430.8" Width="143.6" Height="18.9" Text="[DT2.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData25" Left="574.4" Width="143.6" Height="18.9" Text="[DT2.UnitCost]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRPMPI101', 'PI1', N'Phiếu mua hàng', 'Purchase note', N'PHIẾU MUA HÀNG', 'PURCHASE NOTE', 'PM', 'PM_prtReceive.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM_prtReceive">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU MUA HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="89.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="179.6" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="359.2" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="538.8" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead18" Left="628.6" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData12" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData13" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData14" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData15" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData16" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData17" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.CostUM]" HorzAlign="Right"/>
      <TextObject Name="txtData18" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRPMPI201', 'PI2', N'Phiếu nhập kho', 'Stock receipt', N'PHIẾU NHẬP KHO', 'STOCK RECEIPT', 'PM', 'PM_prtReceive2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM_prtReceive2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU NHẬP KHO" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="205.2" Width="102.6" Height="18.9" Text="Kho" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="307.8" Width="102.6" Height="18.9" Text="Mã hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="410.4" Width="102.6" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="513.0" Width="102.6" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="615.6" Width="102.6" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData12" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData13" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.StoreID]"/>
      <TextObject Name="txtData14" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData15" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData16" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData17" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRPMPT101', 'PT1', N'Phiếu trả hàng', 'Purchase return', N'PHIẾU XUẤT TRẢ HÀNG', 'PURCHASE RETURN', 'PM', 'PM_prtReturn.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM_prtReturn">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU XUẤT TRẢ HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="89.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="179.6" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="359.2" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="538.8" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead18" Left="628.6" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData12" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData13" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData14" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData15" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData16" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData17" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.CostUM]" HorzAlign="Right"/>
      <TextObject Name="txtData18" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRPMPT201', 'PT2', N'Phiếu xuất kho', 'Stock issue', N'PHIẾU XUẤT KHO', 'STOCK ISSUE', 'PM', 'PM_prtReturn2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM_prtReturn2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU XUẤT KHO" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="205.2" Width="102.6" Height="18.9" Text="Kho" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="307.8" Width="102.6" Height="18.9" Text="Mã hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="410.4" Width="102.6" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="513.0" Width="102.6" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="615.6" Width="102.6" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData12" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData13" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.StoreID]"/>
      <TextObject Name="txtData14" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData15" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData16" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData17" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRPMPP01', 'PP', N'Bảng giá hàng mua', 'Purchase price list', N'BẢNG GIÁ HÀNG MUA', 'PURCHASE PRICE LIST', 'PM', 'PM_prtPriceMatrix.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM_prtPriceMatrix">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG GIÁ HÀNG MUA" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="89.8" Height="18.9" Text="Số bảng giá" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="89.8" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="179.6" Width="89.8" Height="18.9" Text="Từ ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="269.4" Width="89.8" Height="18.9" Text="Đến ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="359.2" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="449.0" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="538.8" Width="89.8" Height="18.9" Text="Từ số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead18" Left="628.6" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.MatrixID]"/>
      <TextObject Name="txtData12" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData13" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.Date1]"/>
      <TextObject Name="txtData14" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.Date2]"/>
      <TextObject Name="txtData15" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData16" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.UMID]"/>
      <TextObject Name="txtData17" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/>
      <TextObject Name="txtData18" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.UnitUM]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRPMPO101', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpOrder] ORDER BY OrderDate, OrderID, iRow', 1),
('FRPMPO201', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpOrder] ORDER BY OrderDate, OrderID, iRow', 1),
('FRPMPR101', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpRequest] ORDER BY RequestDate, RequestID, iRow', 1),
('FRPMPR201', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpRequest] ORDER BY RequestDate, RequestID, iRow', 1),
('FRPMPR301', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpRequest] ORDER BY RequestDate, RequestID, iRow', 1),
('FRPMPC101', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpCompare] ORDER BY EntryDate, EntryID, RowID', 1),
('FRPMPC201', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpCompare] ORDER BY EntryDate, EntryID, RowID', 1),
('FRPMPC201', 'DT2', 'SELECT * FROM [z@OutputName_PM_tmpCompareQuote] ORDER BY EntryID, ItemID, iVendor', 0),
('FRPMPI101', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpReceive] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRPMPI201', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpReceive] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRPMPT101', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpReceive] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRPMPT201', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpReceive] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRPMPP01', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpPriceMatrix] ORDER BY Date1, MatrixID, ItemID, QtyUM', 1);
-- The purchase reports' prints (ReportID = menu code), as OM's and DM's reports print theirs: each report's rows from the table that
-- its procedure writes for the print, z<OutputName>_PM_tmp<Name>1 (PM_Report.sql, PM_ReportPO.sql, PM_ReportPR.sql).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRPM1101', 'PM11', N'Nhật ký mua hàng', 'Purchase journal', N'NHẬT KÝ MUA HÀNG', 'PURCHASE JOURNAL', 'PM', 'PM11.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM11">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="NHẬT KÝ MUA HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="Số hóa đơn" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="Tiền trước thuế" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="Tiền thuế" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="Tổng tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.InvNo]"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.Memo1]"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.BaseAmtVat]" HorzAlign="Right"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM1201', 'PM12', N'Bảng kê mua hàng (chi tiết)', 'Purchases by line', N'BẢNG KÊ MUA HÀNG (CHI TIẾT)', 'PURCHASES BY LINE', 'PM', 'PM12.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM12">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BẢNG KÊ MUA HÀNG (CHI TIẾT)" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="79.8" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="79.8" Width="79.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="159.6" Width="79.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="239.4" Width="79.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="319.2" Width="79.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="399.0" Width="79.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="478.8" Width="79.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="558.6" Width="79.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h9" Left="638.4" Width="79.8" Height="18.9" Text="Tiền trước thuế" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="79.8" Height="18.9" Text="[DT1.DocumentID]"/><TextObject Name="d2" Left="79.8" Width="79.8" Height="18.9" Text="[DT1.DocumentDate]"/><TextObject Name="d3" Left="159.6" Width="79.8" Height="18.9" Text="[DT1.ObjectName1]"/><TextObject Name="d4" Left="239.4" Width="79.8" Height="18.9" Text="[DT1.ItemID]"/><TextObject Name="d5" Left="319.2" Width="79.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d6" Left="399.0" Width="79.8" Height="18.9" Text="[DT1.UMName]"/><TextObject Name="d7" Left="478.8" Width="79.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/><TextObject Name="d8" Left="558.6" Width="79.8" Height="18.9" Text="[DT1.CostUM]" HorzAlign="Right"/><TextObject Name="d9" Left="638.4" Width="79.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM1301', 'PM13', N'Bảng kê mua hàng (tổng hợp)', 'Purchases by item', N'BẢNG KÊ MUA HÀNG (TỔNG HỢP)', 'PURCHASES BY ITEM', 'PM', 'PM13.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM13">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BẢNG KÊ MUA HÀNG (TỔNG HỢP)" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="SL mua" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="SL trả" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="SL còn" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="Tiền trước thuế" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="Tổng tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.UM1Name]"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.QtyIn]" HorzAlign="Right"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.QtyOut]" HorzAlign="Right"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM1501', 'PM15', N'Bảng kê trả lại hàng mua', 'Purchase returns', N'BẢNG KÊ TRẢ LẠI HÀNG MUA', 'PURCHASE RETURNS', 'PM', 'PM15.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM15">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BẢNG KÊ TRẢ LẠI HÀNG MUA" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="Tiền trước thuế" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.UMName]"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM2201', 'PM22', N'Bảng giá mua bình quân', 'Average purchase price', N'BẢNG GIÁ MUA BÌNH QUÂN', 'AVERAGE PURCHASE PRICE', 'PM', 'PM22.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM22">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BẢNG GIÁ MUA BÌNH QUÂN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="Tiền trước thuế" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="Giá bình quân" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="Giá thấp nhất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="Giá cao nhất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.UM1Name]"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.CostAvg]" HorzAlign="Right"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.CostMin]" HorzAlign="Right"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.CostMax]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM5901', 'PM59', N'Phân tích mua hàng', 'Purchase analysis', N'PHÂN TÍCH MUA HÀNG', 'PURCHASE ANALYSIS', 'PM', 'PM59.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM59">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="PHÂN TÍCH MUA HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="Tiền trước thuế" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="Tiền thuế" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="Tổng tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.ObjectID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.UM1Name]"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.BaseAmtVat]" HorzAlign="Right"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM6101', 'PM61', N'Tình trạng yêu cầu mua hàng', 'Purchase request status', N'TÌNH TRẠNG YÊU CẦU MUA HÀNG', 'PURCHASE REQUEST STATUS', 'PM', 'PM61.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM61">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="TÌNH TRẠNG YÊU CẦU MUA HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Số yêu cầu" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="SL yêu cầu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="SL đã đặt" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="SL còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.PRID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.RequestDate]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.UMID1]"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyOrd]" HorzAlign="Right"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.QtyBal]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM6201', 'PM62', N'Bảng kê phiếu so sánh giá', 'Price comparisons', N'BẢNG KÊ PHIẾU SO SÁNH GIÁ', 'PRICE COMPARISONS', 'PM', 'PM62.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM62">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BẢNG KÊ PHIẾU SO SÁNH GIÁ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Số yêu cầu" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="Nhà cung cấp 1" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="Đơn giá 1" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.PCID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.EntryDate]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.PRID]"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.Vendor1ID]"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.Unit1Cost]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM6301', 'PM63', N'Bảng kê đơn đặt hàng', 'Purchase order lines', N'BẢNG KÊ ĐƠN ĐẶT HÀNG', 'PURCHASE ORDER LINES', 'PM', 'PM63.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM63">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BẢNG KÊ ĐƠN ĐẶT HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="79.8" Height="18.9" Text="Số đơn hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="79.8" Width="79.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="159.6" Width="79.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="239.4" Width="79.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="319.2" Width="79.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="399.0" Width="79.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="478.8" Width="79.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="558.6" Width="79.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h9" Left="638.4" Width="79.8" Height="18.9" Text="Tiền trước thuế" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="79.8" Height="18.9" Text="[DT1.POID]"/><TextObject Name="d2" Left="79.8" Width="79.8" Height="18.9" Text="[DT1.OrderDate]"/><TextObject Name="d3" Left="159.6" Width="79.8" Height="18.9" Text="[DT1.ObjectName1]"/><TextObject Name="d4" Left="239.4" Width="79.8" Height="18.9" Text="[DT1.ItemID]"/><TextObject Name="d5" Left="319.2" Width="79.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d6" Left="399.0" Width="79.8" Height="18.9" Text="[DT1.UMName]"/><TextObject Name="d7" Left="478.8" Width="79.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/><TextObject Name="d8" Left="558.6" Width="79.8" Height="18.9" Text="[DT1.CostUM]" HorzAlign="Right"/><TextObject Name="d9" Left="638.4" Width="79.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM6901', 'PM69', N'Bảng kê bảng chào giá', 'Price lists in force', N'BẢNG KÊ BẢNG CHÀO GIÁ', 'PRICE LISTS IN FORCE', 'PM', 'PM69.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM69">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BẢNG KÊ BẢNG CHÀO GIÁ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Số bảng giá" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="Từ số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="Đến ngày" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.MatrixID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.UMID]"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.UnitUM]" HorzAlign="Right"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.Date2]"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM8101', 'PM81', N'Đơn đặt hàng: tình trạng nhận hàng', 'Purchase orders: receiving status', N'ĐƠN ĐẶT HÀNG: TÌNH TRẠNG NHẬN HÀNG', 'PURCHASE ORDERS: RECEIVING STATUS', 'PM', 'PM81.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM81">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="ĐƠN ĐẶT HÀNG: TÌNH TRẠNG NHẬN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Số đơn hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="SL đặt" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="SL đã nhận" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="SL còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.POID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.OrderDate]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyRec]" HorzAlign="Right"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.QtyBal]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM8501', 'PM85', N'Đơn đặt hàng tổng: tình trạng đặt hàng', 'Parent purchase orders', N'ĐƠN ĐẶT HÀNG TỔNG: TÌNH TRẠNG ĐẶT HÀNG', 'PARENT PURCHASE ORDERS', 'PM', 'PM85.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM85">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="ĐƠN ĐẶT HÀNG TỔNG: TÌNH TRẠNG ĐẶT HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="79.8" Height="18.9" Text="Số đơn hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="79.8" Width="79.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="159.6" Width="79.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="239.4" Width="79.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="319.2" Width="79.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="399.0" Width="79.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="478.8" Width="79.8" Height="18.9" Text="SL tổng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="558.6" Width="79.8" Height="18.9" Text="SL đã đặt" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h9" Left="638.4" Width="79.8" Height="18.9" Text="SL còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="79.8" Height="18.9" Text="[DT1.POID]"/><TextObject Name="d2" Left="79.8" Width="79.8" Height="18.9" Text="[DT1.OrderDate]"/><TextObject Name="d3" Left="159.6" Width="79.8" Height="18.9" Text="[DT1.ObjectName1]"/><TextObject Name="d4" Left="239.4" Width="79.8" Height="18.9" Text="[DT1.ItemID]"/><TextObject Name="d5" Left="319.2" Width="79.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d6" Left="399.0" Width="79.8" Height="18.9" Text="[DT1.UMName]"/><TextObject Name="d7" Left="478.8" Width="79.8" Height="18.9" Text="[DT1.QtyUMPOM]" HorzAlign="Right"/><TextObject Name="d8" Left="558.6" Width="79.8" Height="18.9" Text="[DT1.QtyUMPOP]" HorzAlign="Right"/><TextObject Name="d9" Left="638.4" Width="79.8" Height="18.9" Text="[DT1.QtyUMPOR]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM8601', 'PM86', N'Quản lý đơn đặt dịch vụ', 'Service orders', N'QUẢN LÝ ĐƠN ĐẶT DỊCH VỤ', 'SERVICE ORDERS', 'PM', 'PM86.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM86">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="QUẢN LÝ ĐƠN ĐẶT DỊCH VỤ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Số đơn hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="Dịch vụ" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="Tên dịch vụ" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="SL đặt" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="SL đã nhận" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="Tiền trước thuế" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.POID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.OrderDate]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyRec]" HorzAlign="Right"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM8901', 'PM89', N'Đánh giá năng lực nhà cung cấp', 'Vendor assessment', N'ĐÁNH GIÁ NĂNG LỰC NHÀ CUNG CẤP', 'VENDOR ASSESSMENT', 'PM', 'PM89.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM89">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="ĐÁNH GIÁ NĂNG LỰC NHÀ CUNG CẤP" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Tên nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="SL đặt" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="SL đã giao" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="Số lần giao" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="SL trả lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="SL thiếu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="Số lần trễ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.ObjectID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.QtyUMPO]" HorzAlign="Right"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.QtyUMPIC]" HorzAlign="Right"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.iDelivery]" HorzAlign="Right"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.iReturnQty]" HorzAlign="Right"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.iMissQty]" HorzAlign="Right"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.iOverDue]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM2101', 'PM21', N'Bảng giá mua gần nhất', 'Latest purchase price', N'BẢNG GIÁ MUA GẦN NHẤT', 'LATEST PURCHASE PRICE', 'PM', 'PM21.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM21">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BẢNG GIÁ MUA GẦN NHẤT" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="Đơn giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.UMName]"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.CostUM]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM2901', 'PM29', N'Bảng tính giá mua hàng', 'Purchase cost a unit', N'BẢNG TÍNH GIÁ MUA HÀNG', 'PURCHASE COST A UNIT', 'PM', 'PM29.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM29">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BẢNG TÍNH GIÁ MUA HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Đvt 1" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="SL Đvt 1" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="Thuế NK, TTĐB" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="Tiền trước thuế" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="Giá Đvt 1" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.UM1Name]"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.BaseAmt]" HorzAlign="Right"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.BaseAmtPA]" HorzAlign="Right"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseCost1BefVat]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM5601', 'PM56', N'Báo cáo mua hàng đa chiều', 'Purchases by dimension', N'BÁO CÁO MUA HÀNG ĐA CHIỀU', 'PURCHASES BY DIMENSION', 'PM', 'PM56.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM56">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BÁO CÁO MUA HÀNG ĐA CHIỀU" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="Mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="SL Đvt 1" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="Tiền trước thuế" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="Tiền thuế" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtVat]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM8301', 'PM83', N'Đơn đặt hàng: phiếu mua hàng', 'Purchase orders: receipts', N'ĐƠN ĐẶT HÀNG: PHIẾU MUA HÀNG', 'PURCHASE ORDERS: RECEIPTS', 'PM', 'PM83.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM83">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="ĐƠN ĐẶT HÀNG: PHIẾU MUA HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Số phiếu" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Số đơn hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="Đvt" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="Tiền trước thuế" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.POID]"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.UMName]"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRPM8401', 'PM84', N'Đơn đặt hàng: lịch nhận hàng', 'Purchase orders: delivery schedule', N'ĐƠN ĐẶT HÀNG: LỊCH NHẬN HÀNG', 'PURCHASE ORDERS: DELIVERY SCHEDULE', 'PM', 'PM84.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="PM84">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="ĐƠN ĐẶT HÀNG: LỊCH NHẬN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="89.8" Height="18.9" Text="Số đơn hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="179.6" Width="89.8" Height="18.9" Text="Ngày giao" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="269.4" Width="89.8" Height="18.9" Text="Nhà cung cấp" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="359.2" Width="89.8" Height="18.9" Text="Tên mặt hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="449.0" Width="89.8" Height="18.9" Text="SL đặt" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="538.8" Width="89.8" Height="18.9" Text="SL đã nhận" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h8" Left="628.6" Width="89.8" Height="18.9" Text="SL còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.POID]"/><TextObject Name="d2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.OrderDate]"/><TextObject Name="d3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.DevDate]"/><TextObject Name="d4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/><TextObject Name="d5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/><TextObject Name="d6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.QtyUM]" HorzAlign="Right"/><TextObject Name="d7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyRec]" HorzAlign="Right"/><TextObject Name="d8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.QtyBal]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRPM1101', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpJournal1] ORDER BY DocumentDate, DocumentID', 1),
('FRPM1201', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpItemDetail1] ORDER BY DocumentDate, DocumentID, RowID', 1),
('FRPM1301', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpItemSum1] ORDER BY ItemID, ColorID, SizeID', 1),
('FRPM1501', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpReturn1] ORDER BY DocumentDate, DocumentID, RowID', 1),
('FRPM2201', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpPriceAvg1] ORDER BY ItemID, ColorID, SizeID', 1),
('FRPM5901', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpAnalysis1] ORDER BY ObjectID, ItemID', 1),
('FRPM6101', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpPRTrial1] ORDER BY RequestDate, PRID, RowID', 1),
('FRPM6201', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpPRcomp1] ORDER BY EntryDate, PCID, ItemID', 1),
('FRPM6301', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpPRorder1] ORDER BY OrderDate, POID, RowID', 1),
('FRPM6901', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpPPmatrix1] ORDER BY ObjectID, ItemID, QtyUM', 1),
('FRPM8101', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpPOTrial1] ORDER BY OrderDate, POID, RowID', 1),
('FRPM8501', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpPOparent1] ORDER BY OrderDate, POID, RowID', 1),
('FRPM8601', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpPOservice1] ORDER BY OrderDate, POID, RowID', 1),
('FRPM8901', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpPOAssess1] ORDER BY ObjectID', 1),
('FRPM2101', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpPriceNearest1] ORDER BY ItemID, ColorID, SizeID', 1),
('FRPM2901', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpPriceCalc1] ORDER BY ItemID, ColorID, SizeID', 1),
('FRPM5601', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpViewPivot1] ORDER BY DocumentDate, DocumentID', 1),
('FRPM8301', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpPOLogs1] ORDER BY DocumentDate, DocumentID', 1),
('FRPM8401', 'DT1', 'SELECT * FROM [z@OutputName_PM_tmpPOSchd1] ORDER BY DevDate, POID, RowID', 1);

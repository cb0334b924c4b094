-- The norm reports' prints (WM_rptCompareM's Print: ReportID = menu code, with the option .1/.2 where the screen shows one):
-- each report's rows from the table that its procedure writes, z<OutputName>_WM_tmp<Name>1.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRWM1101', 'WM11', N'Nguyên liệu: Tình hình công nợ', 'Material debt', N'NGUYÊN LIỆU: TÌNH HÌNH CÔNG NỢ', 'MATERIAL DEBT', 'WM', 'WM11.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="WM11">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="NGUYÊN LIỆU: TÌNH HÌNH CÔNG NỢ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="80" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="80" Width="85" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="165" Width="70" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="235" Width="85" Height="18.9" Text="Nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="320" Width="128.2" Height="18.9" Text="Tên nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="448.2" Width="45" Height="18.9" Text="ĐVT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="493.2" Width="75" Height="18.9" Text="Định mức" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="568.2" Width="75" Height="18.9" Text="Đã xuất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="643.2" Width="75" Height="18.9" Text="Còn nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="80" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData2" Left="80" Width="85" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData3" Left="165" Width="70" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData4" Left="235" Width="85" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData5" Left="320" Width="128.2" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="448.2" Width="45" Height="18.9" Text="[DT1.UMID1]"/>
      <TextObject Name="txtData7" Left="493.2" Width="75" Height="18.9" Text="[DT1.QtyUM1O]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="568.2" Width="75" Height="18.9" Text="[DT1.QtyUM1I]" HorzAlign="Right"/>
      <TextObject Name="txtData9" Left="643.2" Width="75" Height="18.9" Text="[DT1.QtyUM1B]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRWM1301', 'WM13', N'Nguyên liệu: Nhập xuất', 'Materials in and out', N'NGUYÊN LIỆU: NHẬP XUẤT', 'MATERIALS IN AND OUT', 'WM', 'WM13.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="WM13">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="NGUYÊN LIỆU: NHẬP XUẤT" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="55" Height="18.9" Text="Kho" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="55" Width="80" Height="18.9" Text="Chứng từ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="135" Width="70" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="205" Width="80" Height="18.9" Text="Nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="285" Width="123.2" Height="18.9" Text="Tên nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="408.2" Width="40" Height="18.9" Text="ĐVT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="448.2" Width="60" Height="18.9" Text="SL nhập" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="508.2" Width="60" Height="18.9" Text="SL xuất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="568.2" Width="75" Height="18.9" Text="Tiền nhập" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead10" Left="643.2" Width="75" Height="18.9" Text="Tiền xuất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="55" Height="18.9" Text="[DT1.StoreID]"/>
      <TextObject Name="txtData2" Left="55" Width="80" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData3" Left="135" Width="70" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData4" Left="205" Width="80" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData5" Left="285" Width="123.2" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="408.2" Width="40" Height="18.9" Text="[DT1.UMID1]"/>
      <TextObject Name="txtData7" Left="448.2" Width="60" Height="18.9" Text="[DT1.QtyIn]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="508.2" Width="60" Height="18.9" Text="[DT1.QtyOut]" HorzAlign="Right"/>
      <TextObject Name="txtData9" Left="568.2" Width="75" Height="18.9" Text="[DT1.AmtIn]" HorzAlign="Right"/>
      <TextObject Name="txtData10" Left="643.2" Width="75" Height="18.9" Text="[DT1.AmtOut]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRWM1401', 'WM14', N'Doanh số sản phẩm - nguyên liệu', 'Product sales - materials', N'DOANH SỐ SẢN PHẨM - NGUYÊN LIỆU', 'PRODUCT SALES - MATERIALS', 'WM', 'WM14.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="WM14">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="DOANH SỐ SẢN PHẨM - NGUYÊN LIỆU" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="70" Height="18.9" Text="Nhân viên" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="70" Width="80" Height="18.9" Text="Sản phẩm" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="150" Width="134.1" Height="18.9" Text="Tên sản phẩm" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="284.1" Width="80" Height="18.9" Text="Nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="364.1" Width="134.1" Height="18.9" Text="Tên nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="498.2" Width="45" Height="18.9" Text="ĐVT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="543.2" Width="80" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="623.2" Width="95" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="70" Height="18.9" Text="[DT1.StaffID]"/>
      <TextObject Name="txtData2" Left="70" Width="80" Height="18.9" Text="[DT1.ProductID]"/>
      <TextObject Name="txtData3" Left="150" Width="134.1" Height="18.9" Text="[DT1.ProductName]"/>
      <TextObject Name="txtData4" Left="284.1" Width="80" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData5" Left="364.1" Width="134.1" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="498.2" Width="45" Height="18.9" Text="[DT1.UMID1]"/>
      <TextObject Name="txtData7" Left="543.2" Width="80" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="623.2" Width="95" Height="18.9" Text="[DT1.CostAmt]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRWM1501', 'WM15', N'Doanh số bán hàng', 'Sales by product', N'DOANH SỐ BÁN HÀNG', 'SALES BY PRODUCT', 'WM', 'WM15.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="WM15">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="DOANH SỐ BÁN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="75" Height="18.9" Text="Nhân viên" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="75" Width="85" Height="18.9" Text="Sản phẩm" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="160" Width="168.2" Height="18.9" Text="Tên sản phẩm" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="328.2" Width="45" Height="18.9" Text="ĐVT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="373.2" Width="75" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="448.2" Width="90" Height="18.9" Text="Doanh số" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.2" Width="90" Height="18.9" Text="Giá vốn NL" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.2" Width="90" Height="18.9" Text="Lãi gộp" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="75" Height="18.9" Text="[DT1.StaffID]"/>
      <TextObject Name="txtData2" Left="75" Width="85" Height="18.9" Text="[DT1.ProductID]"/>
      <TextObject Name="txtData3" Left="160" Width="168.2" Height="18.9" Text="[DT1.ProductName]"/>
      <TextObject Name="txtData4" Left="328.2" Width="45" Height="18.9" Text="[DT1.UMID1]"/>
      <TextObject Name="txtData5" Left="373.2" Width="75" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="448.2" Width="90" Height="18.9" Text="[DT1.BaseAmt]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.2" Width="90" Height="18.9" Text="[DT1.CostAmt]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.2" Width="90" Height="18.9" Text="[DT1.Margin]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRWM17101', 'WM17.1', N'Báo cáo định mức xuất bán', 'Norm report by invoice', N'BÁO CÁO ĐỊNH MỨC XUẤT BÁN', 'NORM REPORT BY INVOICE', 'WM', 'WM17.1.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="WM17.1">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BÁO CÁO ĐỊNH MỨC XUẤT BÁN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="80" Height="18.9" Text="Chứng từ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="80" Width="70" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="150" Width="75" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="225" Width="75" Height="18.9" Text="Sản phẩm" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="300" Width="75" Height="18.9" Text="Nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="375" Width="93.2" Height="18.9" Text="Tên nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="468.2" Width="40" Height="18.9" Text="ĐVT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="508.2" Width="65" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="573.2" Width="65" Height="18.9" Text="Giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead10" Left="638.2" Width="80" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="80" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="80" Width="70" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="150" Width="75" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData4" Left="225" Width="75" Height="18.9" Text="[DT1.ProductID]"/>
      <TextObject Name="txtData5" Left="300" Width="75" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData6" Left="375" Width="93.2" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData7" Left="468.2" Width="40" Height="18.9" Text="[DT1.UMID1]"/>
      <TextObject Name="txtData8" Left="508.2" Width="65" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData9" Left="573.2" Width="65" Height="18.9" Text="[DT1.CostUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData10" Left="638.2" Width="80" Height="18.9" Text="[DT1.CostAmt]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRWM17201', 'WM17.2', N'Báo cáo định mức đơn hàng', 'Norm report by order', N'BÁO CÁO ĐỊNH MỨC ĐƠN HÀNG', 'NORM REPORT BY ORDER', 'WM', 'WM17.2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="WM17.2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BÁO CÁO ĐỊNH MỨC ĐƠN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="80" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="80" Width="70" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="150" Width="75" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="225" Width="75" Height="18.9" Text="Sản phẩm" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="300" Width="75" Height="18.9" Text="Nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="375" Width="93.2" Height="18.9" Text="Tên nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="468.2" Width="40" Height="18.9" Text="ĐVT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="508.2" Width="65" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="573.2" Width="65" Height="18.9" Text="Giá" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead10" Left="638.2" Width="80" Height="18.9" Text="Thành tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="80" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="80" Width="70" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="150" Width="75" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData4" Left="225" Width="75" Height="18.9" Text="[DT1.ProductID]"/>
      <TextObject Name="txtData5" Left="300" Width="75" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData6" Left="375" Width="93.2" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData7" Left="468.2" Width="40" Height="18.9" Text="[DT1.UMID1]"/>
      <TextObject Name="txtData8" Left="508.2" Width="65" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData9" Left="573.2" Width="65" Height="18.9" Text="[DT1.CostUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData10" Left="638.2" Width="80" Height="18.9" Text="[DT1.CostAmt]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRWM18101', 'WM18.1', N'So sánh định mức đơn hàng - xuất bán theo khách hàng', 'Norm comparison by customer', N'SO SÁNH ĐỊNH MỨC ĐƠN HÀNG - XUẤT BÁN THEO KHÁCH HÀNG', 'NORM COMPARISON BY CUSTOMER', 'WM', 'WM18.1.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="WM18.1">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="SO SÁNH ĐỊNH MỨC ĐƠN HÀNG - XUẤT BÁN THEO KHÁCH HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="70" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="70" Width="75" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="145" Width="70" Height="18.9" Text="Nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="215" Width="61.2" Height="18.9" Text="Tên nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="276.2" Width="40" Height="18.9" Text="ĐVT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="316.2" Width="62" Height="18.9" Text="SL định mức" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="378.2" Width="62" Height="18.9" Text="SL xuất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="440.2" Width="62" Height="18.9" Text="SL chênh" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="502.2" Width="72" Height="18.9" Text="Tiền định mức" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead10" Left="574.2" Width="72" Height="18.9" Text="Tiền xuất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead11" Left="646.2" Width="72" Height="18.9" Text="Tiền chênh" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="70" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData2" Left="70" Width="75" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData3" Left="145" Width="70" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData4" Left="215" Width="61.2" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="276.2" Width="40" Height="18.9" Text="[DT1.UMID1]"/>
      <TextObject Name="txtData6" Left="316.2" Width="62" Height="18.9" Text="[DT1.QtyUM1O]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="378.2" Width="62" Height="18.9" Text="[DT1.QtyUM1I]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="440.2" Width="62" Height="18.9" Text="[DT1.QtyUM1D]" HorzAlign="Right"/>
      <TextObject Name="txtData9" Left="502.2" Width="72" Height="18.9" Text="[DT1.CostAmtO]" HorzAlign="Right"/>
      <TextObject Name="txtData10" Left="574.2" Width="72" Height="18.9" Text="[DT1.CostAmtI]" HorzAlign="Right"/>
      <TextObject Name="txtData11" Left="646.2" Width="72" Height="18.9" Text="[DT1.CostAmtD]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRWM18201', 'WM18.2', N'So sánh định mức đơn hàng - xuất bán theo đơn hàng', 'Norm comparison by order', N'SO SÁNH ĐỊNH MỨC ĐƠN HÀNG - XUẤT BÁN THEO ĐƠN HÀNG', 'NORM COMPARISON BY ORDER', 'WM', 'WM18.2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="WM18.2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="SO SÁNH ĐỊNH MỨC ĐƠN HÀNG - XUẤT BÁN THEO ĐƠN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="75" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="75" Width="70" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="145" Width="70" Height="18.9" Text="Nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="215" Width="61.2" Height="18.9" Text="Tên nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="276.2" Width="40" Height="18.9" Text="ĐVT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="316.2" Width="62" Height="18.9" Text="SL định mức" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="378.2" Width="62" Height="18.9" Text="SL xuất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="440.2" Width="62" Height="18.9" Text="SL chênh" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="502.2" Width="72" Height="18.9" Text="Tiền định mức" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead10" Left="574.2" Width="72" Height="18.9" Text="Tiền xuất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead11" Left="646.2" Width="72" Height="18.9" Text="Tiền chênh" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="75" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="75" Width="70" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData3" Left="145" Width="70" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData4" Left="215" Width="61.2" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="276.2" Width="40" Height="18.9" Text="[DT1.UMID1]"/>
      <TextObject Name="txtData6" Left="316.2" Width="62" Height="18.9" Text="[DT1.QtyUM1O]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="378.2" Width="62" Height="18.9" Text="[DT1.QtyUM1I]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="440.2" Width="62" Height="18.9" Text="[DT1.QtyUM1D]" HorzAlign="Right"/>
      <TextObject Name="txtData9" Left="502.2" Width="72" Height="18.9" Text="[DT1.CostAmtO]" HorzAlign="Right"/>
      <TextObject Name="txtData10" Left="574.2" Width="72" Height="18.9" Text="[DT1.CostAmtI]" HorzAlign="Right"/>
      <TextObject Name="txtData11" Left="646.2" Width="72" Height="18.9" Text="[DT1.CostAmtD]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRWM19101', 'WM19.1', N'Khác biệt định mức đơn hàng - xuất bán theo khách hàng', 'Norm differences by customer', N'KHÁC BIỆT ĐỊNH MỨC ĐƠN HÀNG - XUẤT BÁN THEO KHÁCH HÀNG', 'NORM DIFFERENCES BY CUSTOMER', 'WM', 'WM19.1.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="WM19.1">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="KHÁC BIỆT ĐỊNH MỨC ĐƠN HÀNG - XUẤT BÁN THEO KHÁCH HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="70" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="70" Width="75" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="145" Width="70" Height="18.9" Text="Nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="215" Width="61.2" Height="18.9" Text="Tên nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="276.2" Width="40" Height="18.9" Text="ĐVT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="316.2" Width="62" Height="18.9" Text="SL định mức" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="378.2" Width="62" Height="18.9" Text="SL xuất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="440.2" Width="62" Height="18.9" Text="SL chênh" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="502.2" Width="72" Height="18.9" Text="Tiền định mức" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead10" Left="574.2" Width="72" Height="18.9" Text="Tiền xuất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead11" Left="646.2" Width="72" Height="18.9" Text="Tiền chênh" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="70" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData2" Left="70" Width="75" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData3" Left="145" Width="70" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData4" Left="215" Width="61.2" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="276.2" Width="40" Height="18.9" Text="[DT1.UMID1]"/>
      <TextObject Name="txtData6" Left="316.2" Width="62" Height="18.9" Text="[DT1.QtyUM1O]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="378.2" Width="62" Height="18.9" Text="[DT1.QtyUM1I]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="440.2" Width="62" Height="18.9" Text="[DT1.QtyUM1D]" HorzAlign="Right"/>
      <TextObject Name="txtData9" Left="502.2" Width="72" Height="18.9" Text="[DT1.CostAmtO]" HorzAlign="Right"/>
      <TextObject Name="txtData10" Left="574.2" Width="72" Height="18.9" Text="[DT1.CostAmtI]" HorzAlign="Right"/>
      <TextObject Name="txtData11" Left="646.2" Width="72" Height="18.9" Text="[DT1.CostAmtD]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRWM19201', 'WM19.2', N'Khác biệt định mức đơn hàng - xuất bán theo đơn hàng', 'Norm differences by order', N'KHÁC BIỆT ĐỊNH MỨC ĐƠN HÀNG - XUẤT BÁN THEO ĐƠN HÀNG', 'NORM DIFFERENCES BY ORDER', 'WM', 'WM19.2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="WM19.2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="KHÁC BIỆT ĐỊNH MỨC ĐƠN HÀNG - XUẤT BÁN THEO ĐƠN HÀNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="75" Height="18.9" Text="Đơn hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="75" Width="70" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="145" Width="70" Height="18.9" Text="Nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="215" Width="61.2" Height="18.9" Text="Tên nguyên liệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="276.2" Width="40" Height="18.9" Text="ĐVT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="316.2" Width="62" Height="18.9" Text="SL định mức" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="378.2" Width="62" Height="18.9" Text="SL xuất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="440.2" Width="62" Height="18.9" Text="SL chênh" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="502.2" Width="72" Height="18.9" Text="Tiền định mức" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead10" Left="574.2" Width="72" Height="18.9" Text="Tiền xuất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead11" Left="646.2" Width="72" Height="18.9" Text="Tiền chênh" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="75" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="75" Width="70" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData3" Left="145" Width="70" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData4" Left="215" Width="61.2" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="276.2" Width="40" Height="18.9" Text="[DT1.UMID1]"/>
      <TextObject Name="txtData6" Left="316.2" Width="62" Height="18.9" Text="[DT1.QtyUM1O]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="378.2" Width="62" Height="18.9" Text="[DT1.QtyUM1I]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="440.2" Width="62" Height="18.9" Text="[DT1.QtyUM1D]" HorzAlign="Right"/>
      <TextObject Name="txtData9" Left="502.2" Width="72" Height="18.9" Text="[DT1.CostAmtO]" HorzAlign="Right"/>
      <TextObject Name="txtData10" Left="574.2" Width="72" Height="18.9" Text="[DT1.CostAmtI]" HorzAlign="Right"/>
      <TextObject Name="txtData11" Left="646.2" Width="72" Height="18.9" Text="[DT1.CostAmtD]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRWM1101', 'DT1', 'SELECT * FROM [z@OutputName_WM_tmpMaterialDebt1] ORDER BY ObjectID, DocumentID, ItemID', 1),
('FRWM1301', 'DT1', 'SELECT * FROM [z@OutputName_WM_tmpMaterialWV1] ORDER BY StoreID, ItemID, DocumentDate, DocumentID', 1),
('FRWM1401', 'DT1', 'SELECT * FROM [z@OutputName_WM_tmpMaterialWS1] ORDER BY StaffID, ProductID, ItemID', 1),
('FRWM1501', 'DT1', 'SELECT * FROM [z@OutputName_WM_tmpProductWS1] ORDER BY StaffID, ProductID', 1),
('FRWM17101', 'DT1', 'SELECT * FROM [z@OutputName_WM_tmpMaterialTrial1] ORDER BY DocumentDate, DocumentID, ProductID, ItemID', 1),
('FRWM17201', 'DT1', 'SELECT * FROM [z@OutputName_WM_tmpMaterialTrial1] ORDER BY DocumentDate, DocumentID, ProductID, ItemID', 1),
('FRWM18101', 'DT1', 'SELECT * FROM [z@OutputName_WM_tmpCompareM1] ORDER BY ObjectID, DocumentDate, DocumentID, ItemID', 1),
('FRWM18201', 'DT1', 'SELECT * FROM [z@OutputName_WM_tmpCompareM1] ORDER BY DocumentID, ItemID', 1),
('FRWM19101', 'DT1', 'SELECT * FROM [z@OutputName_WM_tmpCompareF1] ORDER BY ObjectID, DocumentDate, DocumentID, ItemID', 1),
('FRWM19201', 'DT1', 'SELECT * FROM [z@OutputName_WM_tmpCompareF1] ORDER BY DocumentID, ItemID', 1);

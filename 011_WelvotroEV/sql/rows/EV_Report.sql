-- Report templates of EV (FR_tblFastReport by ReportID, as FR_frmFastReport stores them): the report screens EV31, EV36, EV39
-- read the z<OutputName>_EV_tmp<Report>1 tables their procedures fill; EV_prtInvoice (EV_clsInvoicePub.InvView) the
-- invoice header (_EV_prtInvoice1) and lines (_EV_prtInvoice2) that EV_prtInvoice writes.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREV3101', 'EV31', N'Tình hình sử dụng hóa đơn', '', N'TÌNH HÌNH SỬ DỤNG HÓA ĐƠN', '', 'EV', 'EV_rptInvoiceTrial.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EV_rptInvoiceTrial">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
    <Parameter Name="Date1" DataType="System.DateTime"/>
    <Parameter Name="Date2" DataType="System.DateTime"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="1047.06" Height="47.25">
      <TextObject Name="txtTitle" Width="1047.06" Height="28.35" Text="TÌNH HÌNH SỬ DỤNG HÓA ĐƠN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
      <TextObject Name="txtPeriod" Top="28.35" Width="1047.06" Height="18.9" Text="Từ ngày [Date1] đến ngày [Date2]" HorzAlign="Center"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="51.25" Width="1047.06" Height="18.9">
      <TextObject Name="txtHead1" Left="0" Width="50" Height="18.9" Text="Đơn vị" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="50" Width="120" Height="18.9" Text="Loại hóa đơn" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="170" Width="60" Height="18.9" Text="Mẫu số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="230" Width="60" Height="18.9" Text="Ký hiệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="290" Width="50" Height="18.9" Text="Tổng số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="340" Width="55" Height="18.9" Text="Đầu kỳ từ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="395" Width="55" Height="18.9" Text="đến" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="450" Width="55" Height="18.9" Text="Mua từ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="505" Width="55" Height="18.9" Text="đến" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead10" Left="560" Width="55" Height="18.9" Text="Dùng từ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead11" Left="615" Width="55" Height="18.9" Text="đến" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="670" Width="45" Height="18.9" Text="Cộng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="715" Width="50" Height="18.9" Text="Đã dùng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="765" Width="40" Height="18.9" Text="Xóa" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="805" Width="70" Height="18.9" Text="Số xóa" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="875" Width="40" Height="18.9" Text="Hủy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="915" Width="70" Height="18.9" Text="Số hủy" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead18" Left="985" Width="50" Height="18.9" Text="Cuối kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead19" Left="1035" Width="50" Height="18.9" Text="từ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead20" Left="1085" Width="50" Height="18.9" Text="đến" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="74.15" Width="1047.06" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0" Width="50" Height="18.9" Text="[DT1.BranchID]"/>
      <TextObject Name="txtData2" Left="50" Width="120" Height="18.9" Text="[DT1.InvType]"/>
      <TextObject Name="txtData3" Left="170" Width="60" Height="18.9" Text="[DT1.InvForm]"/>
      <TextObject Name="txtData4" Left="230" Width="60" Height="18.9" Text="[DT1.InvSeri]"/>
      <TextObject Name="txtData5" Left="290" Width="50" Height="18.9" Text="[DT1.InvCount]"/>
      <TextObject Name="txtData6" Left="340" Width="55" Height="18.9" Text="[DT1.InvNo1B]"/>
      <TextObject Name="txtData7" Left="395" Width="55" Height="18.9" Text="[DT1.InvNo2B]"/>
      <TextObject Name="txtData8" Left="450" Width="55" Height="18.9" Text="[DT1.InvNo1A]"/>
      <TextObject Name="txtData9" Left="505" Width="55" Height="18.9" Text="[DT1.InvNo2A]"/>
      <TextObject Name="txtData10" Left="560" Width="55" Height="18.9" Text="[DT1.InvNo1]"/>
      <TextObject Name="txtData11" Left="615" Width="55" Height="18.9" Text="[DT1.InvNo2]"/>
      <TextObject Name="txtData12" Left="670" Width="45" Height="18.9" Text="[DT1.iCount]"/>
      <TextObject Name="txtData13" Left="715" Width="50" Height="18.9" Text="[DT1.iUsed]"/>
      <TextObject Name="txtData14" Left="765" Width="40" Height="18.9" Text="[DT1.iDel]"/>
      <TextObject Name="txtData15" Left="805" Width="70" Height="18.9" Text="[DT1.InvDel]"/>
      <TextObject Name="txtData16" Left="875" Width="40" Height="18.9" Text="[DT1.iCancel]"/>
      <TextObject Name="txtData17" Left="915" Width="70" Height="18.9" Text="[DT1.InvCancel]"/>
      <TextObject Name="txtData18" Left="985" Width="50" Height="18.9" Text="[DT1.InvCountE]"/>
      <TextObject Name="txtData19" Left="1035" Width="50" Height="18.9" Text="[DT1.InvNo1E]"/>
      <TextObject Name="txtData20" Left="1085" Width="50" Height="18.9" Text="[DT1.InvNo2E]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES ('FREV3101', 'DT1', 'SELECT * FROM [z@OutputName_EV_tmpInvoiceTrial1]', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREV3601', 'EV36', N'Bảng kê hóa đơn điện tử xóa bỏ', '', N'BẢNG KÊ HÓA ĐƠN ĐIỆN TỬ XÓA BỎ', '', 'EV', 'EV_rptInvoiceDel.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EV_rptInvoiceDel">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
    <Parameter Name="Date1" DataType="System.DateTime"/>
    <Parameter Name="Date2" DataType="System.DateTime"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="1047.06" Height="47.25">
      <TextObject Name="txtTitle" Width="1047.06" Height="28.35" Text="BẢNG KÊ HÓA ĐƠN ĐIỆN TỬ XÓA BỎ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
      <TextObject Name="txtPeriod" Top="28.35" Width="1047.06" Height="18.9" Text="Từ ngày [Date1] đến ngày [Date2]" HorzAlign="Center"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="51.25" Width="1047.06" Height="18.9">
      <TextObject Name="txtHead1" Left="0" Width="60" Height="18.9" Text="Mẫu số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="60" Width="60" Height="18.9" Text="Ký hiệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="120" Width="55" Height="18.9" Text="Số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="175" Width="75" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="250" Width="90" Height="18.9" Text="Chứng từ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="340" Width="200" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="540" Width="90" Height="18.9" Text="Tổng tiền" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="630" Width="75" Height="18.9" Text="Ngày xóa" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="705" Width="200" Height="18.9" Text="Lý do" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="74.15" Width="1047.06" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0" Width="60" Height="18.9" Text="[DT1.InvForm]"/>
      <TextObject Name="txtData2" Left="60" Width="60" Height="18.9" Text="[DT1.InvSeri]"/>
      <TextObject Name="txtData3" Left="120" Width="55" Height="18.9" Text="[DT1.InvNo]"/>
      <TextObject Name="txtData4" Left="175" Width="75" Height="18.9" Text="[DT1.InvDate]"/>
      <TextObject Name="txtData5" Left="250" Width="90" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData6" Left="340" Width="200" Height="18.9" Text="[DT1.ObjectName]"/>
      <TextObject Name="txtData7" Left="540" Width="90" Height="18.9" Text="[DT1.Amount]"/>
      <TextObject Name="txtData8" Left="630" Width="75" Height="18.9" Text="[DT1.DesDate]"/>
      <TextObject Name="txtData9" Left="705" Width="200" Height="18.9" Text="[DT1.DesNoted]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES ('FREV3601', 'DT1', 'SELECT * FROM [z@OutputName_EV_tmpInvoiceDel1]', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREV3901', 'EV39', N'Bảng kê hóa đơn điện tử', '', N'BẢNG KÊ HÓA ĐƠN ĐIỆN TỬ', '', 'EV', 'EV_rptInvoiceList.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EV_rptInvoiceList">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
    <Parameter Name="Date1" DataType="System.DateTime"/>
    <Parameter Name="Date2" DataType="System.DateTime"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="1047.06" Height="47.25">
      <TextObject Name="txtTitle" Width="1047.06" Height="28.35" Text="BẢNG KÊ HÓA ĐƠN ĐIỆN TỬ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
      <TextObject Name="txtPeriod" Top="28.35" Width="1047.06" Height="18.9" Text="Từ ngày [Date1] đến ngày [Date2]" HorzAlign="Center"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="51.25" Width="1047.06" Height="18.9">
      <TextObject Name="txtHead1" Left="0" Width="60" Height="18.9" Text="Mẫu số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="60" Width="60" Height="18.9" Text="Ký hiệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="120" Width="55" Height="18.9" Text="Số" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="175" Width="75" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="250" Width="90" Height="18.9" Text="Chứng từ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="340" Width="200" Height="18.9" Text="Khách hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="540" Width="90" Height="18.9" Text="Mã số thuế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="630" Width="90" Height="18.9" Text="Trước thuế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="720" Width="80" Height="18.9" Text="Thuế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead10" Left="800" Width="90" Height="18.9" Text="Tổng tiền" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="74.15" Width="1047.06" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0" Width="60" Height="18.9" Text="[DT1.InvForm]"/>
      <TextObject Name="txtData2" Left="60" Width="60" Height="18.9" Text="[DT1.InvSeri]"/>
      <TextObject Name="txtData3" Left="120" Width="55" Height="18.9" Text="[DT1.InvNo]"/>
      <TextObject Name="txtData4" Left="175" Width="75" Height="18.9" Text="[DT1.InvDate]"/>
      <TextObject Name="txtData5" Left="250" Width="90" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData6" Left="340" Width="200" Height="18.9" Text="[DT1.ObjectName]"/>
      <TextObject Name="txtData7" Left="540" Width="90" Height="18.9" Text="[DT1.TaxCode]"/>
      <TextObject Name="txtData8" Left="630" Width="90" Height="18.9" Text="[DT1.AmtBefVat]"/>
      <TextObject Name="txtData9" Left="720" Width="80" Height="18.9" Text="[DT1.VatAmt]"/>
      <TextObject Name="txtData10" Left="800" Width="90" Height="18.9" Text="[DT1.Amount]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES ('FREV3901', 'DT1', 'SELECT * FROM [z@OutputName_EV_tmpInvoiceList1]', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREVINV01', 'EV_prtInvoice', N'Hóa đơn điện tử', 'E-invoice', N'HÓA ĐƠN GIÁ TRỊ GIA TĂNG', 'VAT INVOICE', 'EV', 'EV_prtInvoice.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EV_prtInvoice">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
    <TableDataSource Name="DT2" ReferenceName="Data.DT2" DataType="System.Int32" Enabled="true"/>
    <Parameter Name="Date1" DataType="System.DateTime"/>
    <Parameter Name="Date2" DataType="System.DateTime"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="151.2">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="HÓA ĐƠN GIÁ TRỊ GIA TĂNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
      <TextObject Name="txtInv" Top="28.35" Width="718.2" Height="18.9" Text="Mẫu số [DT1.InvForm]  Ký hiệu [DT1.InvSeri]  Số [DT1.InvNo]  Ngày [DT1.InvDate]" HorzAlign="Center"/>
      <TextObject Name="txtSeller" Top="56.7" Width="718.2" Height="18.9" Text="Đơn vị bán: [DT1.SellerName]  MST: [DT1.SellerTaxCode]  Địa chỉ: [DT1.SellerAddr]"/>
      <TextObject Name="txtBuyer" Top="75.6" Width="718.2" Height="18.9" Text="Đơn vị mua: [DT1.BuyerName]  MST: [DT1.BuyerTaxCode]  Địa chỉ: [DT1.BuyerAddr]"/>
      <TextObject Name="txtBuyer2" Top="94.5" Width="718.2" Height="18.9" Text="Người mua: [DT1.Buyer]  Hình thức thanh toán: [DT1.PayMethod]  Chứng từ: [DT1.DocumentID]"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="155.2" Width="1047.06" Height="18.9">
      <TextObject Name="txtHead1" Left="0" Width="50" Height="18.9" Text="STT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="50" Width="308.2" Height="18.9" Text="Tên hàng hóa, dịch vụ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="358.2" Width="60" Height="18.9" Text="ĐVT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="418.2" Width="80" Height="18.9" Text="Số lượng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="498.2" Width="100" Height="18.9" Text="Đơn giá" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="598.2" Width="120" Height="18.9" Text="Thành tiền" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="178.1" Width="1047.06" Height="18.9" DataSource="DT2">
      <TextObject Name="txtData1" Left="0" Width="50" Height="18.9" Text="[DT2.LineNo]"/>
      <TextObject Name="txtData2" Left="50" Width="308.2" Height="18.9" Text="[DT2.ItemName]"/>
      <TextObject Name="txtData6" Left="358.2" Width="60" Height="18.9" Text="[DT2.UnitName]"/>
      <TextObject Name="txtData3" Left="418.2" Width="80" Height="18.9" Text="[DT2.Quantity]"/>
      <TextObject Name="txtData4" Left="498.2" Width="100" Height="18.9" Text="[DT2.Price]"/>
      <TextObject Name="txtData5" Left="598.2" Width="120" Height="18.9" Text="[DT2.Amount]"/>
    </DataBand>
    <ReportSummaryBand Name="ReportSummary1" Top="230" Width="718.2" Height="56.7">
      <TextObject Name="txtAmt1" Width="718.2" Height="18.9" Text="Cộng tiền hàng: [DT1.AmtBefVat]"/>
      <TextObject Name="txtAmt2" Top="18.9" Width="718.2" Height="18.9" Text="Thuế GTGT ([DT1.VatID]): [DT1.VatAmt]"/>
      <TextObject Name="txtAmt3" Top="37.8" Width="718.2" Height="18.9" Text="Tổng cộng tiền thanh toán: [DT1.Amount]" Font="Tahoma, 9pt, style=Bold"/>
    </ReportSummaryBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES ('FREVINV01', 'DT1', 'SELECT * FROM [z@OutputName_EV_prtInvoice1]', 0),
('FREVINV01', 'DT2', 'SELECT * FROM [z@OutputName_EV_prtInvoice2] ORDER BY LineNo', 1);

-- EVU's look-up logins over their table, with the customer's name (EV_clsLoginList.ListPrint runs no procedure).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FREVU01', 'EVU', N'Tài khoản tra cứu hóa đơn', 'EVU', N'TÀI KHOẢN TRA CỨU HÓA ĐƠN', 'EVU', 'EV', 'EVU.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="EVU">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="TÀI KHOẢN TRA CỨU HÓA ĐƠN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="102.6" Width="102.6" Height="18.9" Text="Tên" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="205.2" Width="102.6" Height="18.9" Text="Email" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="307.8" Width="102.6" Height="18.9" Text="Mã khách hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="410.4" Width="102.6" Height="18.9" Text="Tên khách hàng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="513.0" Width="102.6" Height="18.9" Text="Gửi mail" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="615.6" Width="102.6" Height="18.9" Text="Khóa" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.LoginID]"/><TextObject Name="d2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.LoginName]"/><TextObject Name="d3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.LoginEmail]"/><TextObject Name="d4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.ObjectID]"/><TextObject Name="d5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.ObjectName1]"/><TextObject Name="d6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.MailSend]"/><TextObject Name="d7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.Locked]"/></DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES ('FREVU01', 'DT1', 'SELECT l.LoginID, l.LoginName, l.LoginEmail, l.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, IF(l.IsMailSend, ''x'', '''') AS MailSend, IF(l.IsLocked, ''x'', '''') AS Locked FROM EV_tblLoginList l LEFT JOIN CL_tblObjectList o ON o.ObjectID = l.ObjectID ORDER BY l.LoginID', 1);

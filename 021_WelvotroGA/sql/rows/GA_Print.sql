-- Start-up rows: the templates of GA's prints (FR_tblFastReport by ReportID): the voucher GJ1 over GA_prtEntry1's table, which the
-- parts' voucher prints share, and the VAT invoice InvVat over GA_prtInvoice's (GA_Print.sql).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRGAGJ101', 'GJ1', N'Phiếu hạch toán', 'Journal voucher', N'PHIẾU HẠCH TOÁN', 'JOURNAL VOUCHER', 'GA', 'GA_prtEntry1.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_prtEntry1">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU HẠCH TOÁN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="205.2" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="307.8" Width="102.6" Height="18.9" Text="Tên tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410.4" Width="102.6" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="513.0" Width="102.6" Height="18.9" Text="Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="615.6" Width="102.6" Height="18.9" Text="Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.AccountName1]"/>
      <TextObject Name="txtData5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.Remark1]"/>
      <TextObject Name="txtData6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.Debit]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.Credit]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGAINV01', 'InvVat', N'Hóa đơn GTGT', 'VAT invoice', N'HÓA ĐƠN GIÁ TRỊ GIA TĂNG', 'VAT INVOICE', 'GA', 'GA_prtInvoice.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_prtInvoice">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="HÓA ĐƠN GIÁ TRỊ GIA TĂNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Số HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Người mua" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.3" Width="89.8" Height="18.9" Text="Mã số thuế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.1" Width="89.8" Height="18.9" Text="Nội dung" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="448.9" Width="89.8" Height="18.9" Text="Tiền hàng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.7" Width="89.8" Height="18.9" Text="Thuế GTGT" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.4" Width="89.8" Height="18.9" Text="Tổng cộng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.InvNo]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.InvDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.InvName]"/>
      <TextObject Name="txtData4" Left="269.3" Width="89.8" Height="18.9" Text="[DT1.InvCode]"/>
      <TextObject Name="txtData5" Left="359.1" Width="89.8" Height="18.9" Text="[DT1.Remark1]"/>
      <TextObject Name="txtData6" Left="448.9" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.7" Width="89.8" Height="18.9" Text="[DT1.BaseAmtVat]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.4" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRGAGJ101', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpEntry1] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRGAINV01', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpInvoice1] ORDER BY DocumentDate, DocumentID, iRow', 1);

-- The reports' prints (ReportID the menu code, GA14's by its option: code.option), each over the table its procedure fills,
-- z<OutputName>_GA_tmp<Name>1.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRGA14_1', 'GA14.1', N'Sổ tổng hợp đối ứng tài khoản', 'Account summary by offset', N'SỔ TỔNG HỢP ĐỐI ỨNG TÀI KHOẢN', 'ACCOUNT SUMMARY BY OFFSET', 'GA', 'GA_rptOffset2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptOffset2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="SỔ TỔNG HỢP ĐỐI ỨNG TÀI KHOẢN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Tên tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="TK đối ứng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Tên TK đối ứng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.AccountName1]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.OffAcctID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.OffAcctName1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.BaseDeb]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.BaseCrd]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA14_2', 'GA14.2', N'Sổ tổng hợp đối ứng tài khoản cấp 1', 'Account summary by first-level offset', N'SỔ TỔNG HỢP ĐỐI ỨNG TÀI KHOẢN CẤP 1', 'ACCOUNT SUMMARY BY FIRST-LEVEL OFFSET', 'GA', 'GA_rptOffset2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptOffset2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="SỔ TỔNG HỢP ĐỐI ỨNG TÀI KHOẢN CẤP 1" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Tên tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="TK đối ứng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Tên TK đối ứng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.AccountName1]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.OffAcctID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.OffAcctName1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.BaseDeb]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.BaseCrd]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA29', 'GA29', N'Phân tích chi phí', 'Cost analysis', N'PHÂN TÍCH CHI PHÍ', 'COST ANALYSIS', 'GA', 'GA_rptCosting9.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptCosting9">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHÂN TÍCH CHI PHÍ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="102.6" Width="102.6" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="205.2" Width="102.6" Height="18.9" Text="Dự án" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="307.8" Width="102.6" Height="18.9" Text="Đối tượng CP" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410.4" Width="102.6" Height="18.9" Text="Tên đối tượng CP" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="513.0" Width="102.6" Height="18.9" Text="Khoản mục" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="615.6" Width="102.6" Height="18.9" Text="Chi phí" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.ProjID]"/>
      <TextObject Name="txtData4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.JobID]"/>
      <TextObject Name="txtData5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.JobName1]"/>
      <TextObject Name="txtData6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.CostName1]"/>
      <TextObject Name="txtData7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.Amount]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA32', 'GA32', N'Bảng kê hóa đơn bán ra', 'Output VAT invoice list', N'BẢNG KÊ HÓA ĐƠN BÁN RA', 'OUTPUT VAT INVOICE LIST', 'GA', 'GA_rptInvOut.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptInvOut">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG KÊ HÓA ĐƠN BÁN RA" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Ký hiệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Số HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Ngày HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Người mua" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Mã số thuế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Doanh thu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Thuế suất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Thuế GTGT" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.InvSeri]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.InvNo]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.InvDate]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.InvName]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.InvCode]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.VatPer]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA34', 'GA34', N'Phiếu mua hàng: Tình trạng nhận hóa đơn', 'Receipts: invoices received', N'PHIẾU MUA HÀNG: TÌNH TRẠNG NHẬN HÓA ĐƠN', 'RECEIPTS: INVOICES RECEIVED', 'GA', 'GA_rptInvStatusPM.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptInvStatusPM">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU MUA HÀNG: TÌNH TRẠNG NHẬN HÓA ĐƠN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="79.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="79.8" Width="79.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="159.6" Width="79.8" Height="18.9" Text="Đối tượng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="239.4" Width="79.8" Height="18.9" Text="Mã hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="319.2" Width="79.8" Height="18.9" Text="Tên hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="399.0" Width="79.8" Height="18.9" Text="Số HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="478.8" Width="79.8" Height="18.9" Text="Tiền nhận" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="558.6" Width="79.8" Height="18.9" Text="Đã có HĐ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="638.4" Width="79.8" Height="18.9" Text="Còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="79.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="79.8" Width="79.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="159.6" Width="79.8" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData4" Left="239.4" Width="79.8" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData5" Left="319.2" Width="79.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="399.0" Width="79.8" Height="18.9" Text="[DT1.InvNo]"/>
      <TextObject Name="txtData7" Left="478.8" Width="79.8" Height="18.9" Text="[DT1.BaseAmtBefVatPI]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="558.6" Width="79.8" Height="18.9" Text="[DT1.BaseAmtBefVatPV]" HorzAlign="Right"/>
      <TextObject Name="txtData9" Left="638.4" Width="79.8" Height="18.9" Text="[DT1.BaseAmtBefVatRM]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA36', 'GA36', N'Phiếu bán hàng: Tình trạng xuất hóa đơn', 'Sales notes: invoices issued', N'PHIẾU BÁN HÀNG: TÌNH TRẠNG XUẤT HÓA ĐƠN', 'SALES NOTES: INVOICES ISSUED', 'GA', 'GA_rptInvStatusSM.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptInvStatusSM">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU BÁN HÀNG: TÌNH TRẠNG XUẤT HÓA ĐƠN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="79.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="79.8" Width="79.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="159.6" Width="79.8" Height="18.9" Text="Đối tượng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="239.4" Width="79.8" Height="18.9" Text="Mã hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="319.2" Width="79.8" Height="18.9" Text="Tên hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="399.0" Width="79.8" Height="18.9" Text="Số HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="478.8" Width="79.8" Height="18.9" Text="Tiền xuất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="558.6" Width="79.8" Height="18.9" Text="Đã xuất HĐ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="638.4" Width="79.8" Height="18.9" Text="Còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="79.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="79.8" Width="79.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="159.6" Width="79.8" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData4" Left="239.4" Width="79.8" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData5" Left="319.2" Width="79.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="399.0" Width="79.8" Height="18.9" Text="[DT1.InvNo]"/>
      <TextObject Name="txtData7" Left="478.8" Width="79.8" Height="18.9" Text="[DT1.BaseAmtBefVatSI]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="558.6" Width="79.8" Height="18.9" Text="[DT1.BaseAmtBefVatSV]" HorzAlign="Right"/>
      <TextObject Name="txtData9" Left="638.4" Width="79.8" Height="18.9" Text="[DT1.BaseAmtBefVatRM]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA39', 'GA39', N'Kiểm tra hóa đơn', 'Invoice check', N'KIỂM TRA HÓA ĐƠN', 'INVOICE CHECK', 'GA', 'GA_rptInvCheck.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptInvCheck">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="KIỂM TRA HÓA ĐƠN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Số HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Ngày HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Mã số thuế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Thuế GTGT" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Lỗi" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.InvNo]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.InvDate]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.InvCode]"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.BaseAmtVat]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.CheckText]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRGA14_1', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpOffset21] ORDER BY AccountID, OffAcctID', 1),
('FRGA14_2', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpOffset21] ORDER BY AccountID, OffAcctID', 1),
('FRGA29', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpCosting1] ORDER BY AccountID, PeriodID, ProjID, JobID, CostID', 1),
('FRGA32', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpInvOut1] ORDER BY GroupID, InvDate, InvNo', 1),
('FRGA34', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpInvStatusPM1] ORDER BY DocumentDate, DocumentID, ItemID', 1),
('FRGA36', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpInvStatusSM1] ORDER BY DocumentDate, DocumentID, ItemID', 1),
('FRGA39', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpInvCheck1] ORDER BY DocumentDate, DocumentID', 1);

-- The general ledger's reports GA11-GA15 (GA12 by its print and account-level options: code.options, GA13 and GA15 by their
-- option: code.option), the cost lists GA21/GA22 and the invoice lists GA31-GA40, each over the table its procedure fills.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRGA11', 'GA11', N'Cân đối tài khoản', 'Trial balance', N'CÂN ĐỐI TÀI KHOẢN', 'TRIAL BALANCE', 'GA', 'GA_rptTrial.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptTrial">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="CÂN ĐỐI TÀI KHOẢN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Tên tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Nợ đầu kỳ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Có đầu kỳ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Phát sinh Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Phát sinh Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Nợ cuối kỳ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Có cuối kỳ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.AccountName1]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.BaseDebA]" HorzAlign="Right"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.BaseCrdA]" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.BaseDebB]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.BaseCrdB]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.BaseDebC]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseCrdC]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA12_11', 'GA12.11', N'Sổ chi tiết tài khoản', 'Account ledger', N'SỔ CHI TIẾT TÀI KHOẢN', 'ACCOUNT LEDGER', 'GA', 'GA_rptLedger.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptLedger">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="SỔ CHI TIẾT TÀI KHOẢN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.Memo1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.BaseDeb]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.BaseCrd]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA12_12', 'GA12.12', N'Sổ chi tiết tài khoản cấp 1', 'Account ledger at first level', N'SỔ CHI TIẾT TÀI KHOẢN CẤP 1', 'ACCOUNT LEDGER AT FIRST LEVEL', 'GA', 'GA_rptLedger.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptLedger">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="SỔ CHI TIẾT TÀI KHOẢN CẤP 1" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.Memo1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.BaseDeb]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.BaseCrd]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA12_21', 'GA12.21', N'Sổ chi tiết tài khoản có đối ứng', 'Account ledger with offsets', N'SỔ CHI TIẾT TÀI KHOẢN CÓ ĐỐI ỨNG', 'ACCOUNT LEDGER WITH OFFSETS', 'GA', 'GA_rptLedger.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptLedger">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="SỔ CHI TIẾT TÀI KHOẢN CÓ ĐỐI ỨNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="205.2" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="307.8" Width="102.6" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410.4" Width="102.6" Height="18.9" Text="TK đối ứng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="513.0" Width="102.6" Height="18.9" Text="Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="615.6" Width="102.6" Height="18.9" Text="Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.Memo1]"/>
      <TextObject Name="txtData5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.OffAcctID]"/>
      <TextObject Name="txtData6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.BaseDeb]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.BaseCrd]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA12_22', 'GA12.22', N'Sổ chi tiết tài khoản cấp 1 có đối ứng', 'Account ledger at first level with offsets', N'SỔ CHI TIẾT TÀI KHOẢN CẤP 1 CÓ ĐỐI ỨNG', 'ACCOUNT LEDGER AT FIRST LEVEL WITH OFFSETS', 'GA', 'GA_rptLedger.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptLedger">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="SỔ CHI TIẾT TÀI KHOẢN CẤP 1 CÓ ĐỐI ỨNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="205.2" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="307.8" Width="102.6" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410.4" Width="102.6" Height="18.9" Text="TK đối ứng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="513.0" Width="102.6" Height="18.9" Text="Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="615.6" Width="102.6" Height="18.9" Text="Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.Memo1]"/>
      <TextObject Name="txtData5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.OffAcctID]"/>
      <TextObject Name="txtData6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.BaseDeb]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.BaseCrd]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA13_1', 'GA13.1', N'Sổ tổng hợp tài khoản', 'Account summary', N'SỔ TỔNG HỢP TÀI KHOẢN', 'ACCOUNT SUMMARY', 'GA', 'GA_rptOffset1.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptOffset1">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="SỔ TỔNG HỢP TÀI KHOẢN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Tên tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="TK đối ứng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Tên TK đối ứng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.AccountName1]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.OffAcctID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.OffAcctName1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.BaseDeb]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.BaseCrd]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA13_2', 'GA13.2', N'Sổ tổng hợp tài khoản đối ứng cấp 1', 'Account summary by first-level offset', N'SỔ TỔNG HỢP TÀI KHOẢN ĐỐI ỨNG CẤP 1', 'ACCOUNT SUMMARY BY FIRST-LEVEL OFFSET', 'GA', 'GA_rptOffset1.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptOffset1">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="SỔ TỔNG HỢP TÀI KHOẢN ĐỐI ỨNG CẤP 1" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Tên tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="TK đối ứng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="Tên TK đối ứng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.AccountName1]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.OffAcctID]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.OffAcctName1]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.BaseDeb]" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.BaseCrd]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA15_1', 'GA15.1', N'Sổ nhật ký chung', 'General journal', N'SỔ NHẬT KÝ CHUNG', 'GENERAL JOURNAL', 'GA', 'GA_rptJournal.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptJournal">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="SỔ NHẬT KÝ CHUNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="102.6" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="205.2" Width="102.6" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="307.8" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410.4" Width="102.6" Height="18.9" Text="Tên tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="513.0" Width="102.6" Height="18.9" Text="Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="615.6" Width="102.6" Height="18.9" Text="Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.Memo1]"/>
      <TextObject Name="txtData4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.AccountName1]"/>
      <TextObject Name="txtData6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.BaseDeb]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.BaseCrd]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA15_2', 'GA15.2', N'Sổ nhật ký chung có đối ứng', 'General journal with offsets', N'SỔ NHẬT KÝ CHUNG CÓ ĐỐI ỨNG', 'GENERAL JOURNAL WITH OFFSETS', 'GA', 'GA_rptJournal.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptJournal">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="SỔ NHẬT KÝ CHUNG CÓ ĐỐI ỨNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="119.7" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="119.7" Width="119.7" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="239.4" Width="119.7" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="359.1" Width="119.7" Height="18.9" Text="TK Nợ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="478.8" Width="119.7" Height="18.9" Text="TK Có" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="598.5" Width="119.7" Height="18.9" Text="Số tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.Memo1]"/>
      <TextObject Name="txtData4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.DebAcctID]"/>
      <TextObject Name="txtData5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.CrdAcctID]"/>
      <TextObject Name="txtData6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.BaseAmt]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA21', 'GA21', N'Bảng kê chi phí chi tiết', 'Cost detail', N'BẢNG KÊ CHI PHÍ CHI TIẾT', 'COST DETAIL', 'GA', 'GA_rptCosting1.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptCosting1">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG KÊ CHI PHÍ CHI TIẾT" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="205.2" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="307.8" Width="102.6" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410.4" Width="102.6" Height="18.9" Text="Đối tượng CP" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="513.0" Width="102.6" Height="18.9" Text="Khoản mục" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="615.6" Width="102.6" Height="18.9" Text="Chi phí" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.Memo1]"/>
      <TextObject Name="txtData5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.JobID]"/>
      <TextObject Name="txtData6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.CostID]"/>
      <TextObject Name="txtData7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.Amount]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA22', 'GA22', N'Bảng kê chi phí tổng hợp', 'Cost summary', N'BẢNG KÊ CHI PHÍ TỔNG HỢP', 'COST SUMMARY', 'GA', 'GA_rptCosting2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptCosting2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG KÊ CHI PHÍ TỔNG HỢP" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="102.6" Width="102.6" Height="18.9" Text="Dự án" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="205.2" Width="102.6" Height="18.9" Text="Đối tượng CP" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="307.8" Width="102.6" Height="18.9" Text="Tên đối tượng CP" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410.4" Width="102.6" Height="18.9" Text="Khoản mục" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="513.0" Width="102.6" Height="18.9" Text="Tên khoản mục" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="615.6" Width="102.6" Height="18.9" Text="Chi phí" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.ProjID]"/>
      <TextObject Name="txtData3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.JobID]"/>
      <TextObject Name="txtData4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.JobName1]"/>
      <TextObject Name="txtData5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.CostID]"/>
      <TextObject Name="txtData6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.CostName1]"/>
      <TextObject Name="txtData7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.Amount]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA31', 'GA31', N'Bảng kê hóa đơn mua vào', 'Input VAT invoice list', N'BẢNG KÊ HÓA ĐƠN MUA VÀO', 'INPUT VAT INVOICE LIST', 'GA', 'GA_rptInvIn.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptInvIn">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG KÊ HÓA ĐƠN MUA VÀO" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Ký hiệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Số HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Ngày HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Người bán" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Mã số thuế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Giá trị HHDV" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Thuế suất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Thuế GTGT" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.InvSeri]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.InvNo]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.InvDate]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.InvName]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.InvCode]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.VatPer]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA33', 'GA33', N'Bảng kê hóa đơn VCNB', 'Internal transport invoice list', N'BẢNG KÊ HÓA ĐƠN VCNB', 'INTERNAL TRANSPORT INVOICE LIST', 'GA', 'GA_rptInvInt.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptInvInt">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG KÊ HÓA ĐƠN VCNB" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Mã hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Tên hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Kho xuất" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Kho nhập" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Số lượng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Số HĐ" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.StoreID1]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.StoreID2]"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.QtyUM1]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.InvNo]"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA35', 'GA35', N'Phiếu nhập GC: Tình trạng nhận hóa đơn', 'Outsourcing receipts: invoices received', N'PHIẾU NHẬP GC: TÌNH TRẠNG NHẬN HÓA ĐƠN', 'OUTSOURCING RECEIPTS: INVOICES RECEIVED', 'GA', 'GA_rptInvStatusOM.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptInvStatusOM">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU NHẬP GC: TÌNH TRẠNG NHẬN HÓA ĐƠN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="79.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="79.8" Width="79.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="159.6" Width="79.8" Height="18.9" Text="Đối tượng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="239.4" Width="79.8" Height="18.9" Text="Mã hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="319.2" Width="79.8" Height="18.9" Text="Tên hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="399.0" Width="79.8" Height="18.9" Text="Số HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="478.8" Width="79.8" Height="18.9" Text="Tiền nhận" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="558.6" Width="79.8" Height="18.9" Text="Đã có HĐ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="638.4" Width="79.8" Height="18.9" Text="Còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="79.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="79.8" Width="79.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="159.6" Width="79.8" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData4" Left="239.4" Width="79.8" Height="18.9" Text="[DT1.ItemID]"/>
      <TextObject Name="txtData5" Left="319.2" Width="79.8" Height="18.9" Text="[DT1.ItemName1]"/>
      <TextObject Name="txtData6" Left="399.0" Width="79.8" Height="18.9" Text="[DT1.InvNo]"/>
      <TextObject Name="txtData7" Left="478.8" Width="79.8" Height="18.9" Text="[DT1.BaseAmtBefVatOF]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="558.6" Width="79.8" Height="18.9" Text="[DT1.BaseAmtBefVatOV]" HorzAlign="Right"/>
      <TextObject Name="txtData9" Left="638.4" Width="79.8" Height="18.9" Text="[DT1.BaseAmtBefVatRM]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA37', 'GA37', N'Tình trạng thanh toán hóa đơn mua vào', 'Input invoices: payment status', N'TÌNH TRẠNG THANH TOÁN HÓA ĐƠN MUA VÀO', 'INPUT INVOICES: PAYMENT STATUS', 'GA', 'GA_rptInvInPay.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptInvInPay">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="TÌNH TRẠNG THANH TOÁN HÓA ĐƠN MUA VÀO" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="205.2" Width="102.6" Height="18.9" Text="Số HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="307.8" Width="102.6" Height="18.9" Text="Ngày HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410.4" Width="102.6" Height="18.9" Text="Người bán" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="513.0" Width="102.6" Height="18.9" Text="Tiền thanh toán" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="615.6" Width="102.6" Height="18.9" Text="CT thanh toán" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.InvNo]"/>
      <TextObject Name="txtData4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.InvDate]"/>
      <TextObject Name="txtData5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.InvName]"/>
      <TextObject Name="txtData6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.PayRefID]"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA38', 'GA38', N'Tình trạng thanh toán hóa đơn xuất khẩu', 'Export invoices: payment status', N'TÌNH TRẠNG THANH TOÁN HÓA ĐƠN XUẤT KHẨU', 'EXPORT INVOICES: PAYMENT STATUS', 'GA', 'GA_rptInvOutPay.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptInvOutPay">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="TÌNH TRẠNG THANH TOÁN HÓA ĐƠN XUẤT KHẨU" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Đối tượng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Tên đối tượng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Số HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Phải thu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Đã thu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.ObjectID]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.InvNo]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.BaseAmtSI]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.PayAmtCBV]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.DebtBalV]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRGA40', 'GA40', N'Phiếu xác minh hóa đơn đầu vào', 'Input invoice verification', N'PHIẾU XÁC MINH HÓA ĐƠN ĐẦU VÀO', 'INPUT INVOICE VERIFICATION', 'GA', 'GA_rptInvInVerified.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="GA_rptInvInVerified">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU XÁC MINH HÓA ĐƠN ĐẦU VÀO" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Left="0.0" Width="89.8" Height="18.9" Text="Mã số thuế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="89.8" Width="89.8" Height="18.9" Text="Người bán" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="179.6" Width="89.8" Height="18.9" Text="Ký hiệu" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="269.4" Width="89.8" Height="18.9" Text="Số HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.2" Width="89.8" Height="18.9" Text="Ngày HĐ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="449.0" Width="89.8" Height="18.9" Text="Giá trị HHDV" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="538.8" Width="89.8" Height="18.9" Text="Thuế GTGT" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="628.6" Width="89.8" Height="18.9" Text="Tổng cộng" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Left="0.0" Width="89.8" Height="18.9" Text="[DT1.InvCode]"/>
      <TextObject Name="txtData2" Left="89.8" Width="89.8" Height="18.9" Text="[DT1.InvName]"/>
      <TextObject Name="txtData3" Left="179.6" Width="89.8" Height="18.9" Text="[DT1.InvSeri]"/>
      <TextObject Name="txtData4" Left="269.4" Width="89.8" Height="18.9" Text="[DT1.InvNo]"/>
      <TextObject Name="txtData5" Left="359.2" Width="89.8" Height="18.9" Text="[DT1.InvDate]"/>
      <TextObject Name="txtData6" Left="449.0" Width="89.8" Height="18.9" Text="[DT1.BaseAmtBefVat]" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="538.8" Width="89.8" Height="18.9" Text="[DT1.BaseAmtVat]" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="628.6" Width="89.8" Height="18.9" Text="[DT1.BaseAmtAftVat]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRGA11', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpTrial1] ORDER BY AccountID', 1),
('FRGA12_11', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpLedger1]', 1),
('FRGA12_12', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpLedger1]', 1),
('FRGA12_21', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpLedger1]', 1),
('FRGA12_22', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpLedger1]', 1),
('FRGA13_1', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpOffset1] ORDER BY AccountID, OffAcctID', 1),
('FRGA13_2', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpOffset1] ORDER BY AccountID, OffAcctID', 1),
('FRGA15_1', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpJournal1]', 1),
('FRGA15_2', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpJournal1]', 1),
('FRGA21', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpCosting1]', 1),
('FRGA22', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpCosting1] ORDER BY AccountID, ProjID, JobID, CostID', 1),
('FRGA31', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpInvIn1] ORDER BY GroupID, InvDate, InvNo', 1),
('FRGA33', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpInvInt1] ORDER BY DocumentDate, DocumentID', 1),
('FRGA35', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpInvStatusOM1] ORDER BY DocumentDate, DocumentID, ItemID', 1),
('FRGA37', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpInvInPay1] ORDER BY DocumentDate, DocumentID, InvNo', 1),
('FRGA38', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpInvOutPay1] ORDER BY ObjectID, DocumentDate, DocumentID', 1),
('FRGA40', 'DT1', 'SELECT * FROM [z@OutputName_GA_tmpInvInVerified1] ORDER BY InvCode, InvDate, InvNo', 1);

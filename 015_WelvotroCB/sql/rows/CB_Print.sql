-- Start-up rows: the templates of the cash (CP) and bank (BP) payment vouchers over CB_prtVoucher1's table, and the list of beneficiaries
-- (UList) over CB_prtVoucher2's (CB_Voucher.sql).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRCBCP01', 'CP', N'Phiếu chi', 'Cash payment', N'PHIẾU CHI', 'CASH PAYMENT', 'CB', 'CB_prtVoucherCP.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CB_prtVoucherCP">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="PHIẾU CHI" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="205.2" Width="102.6" Height="18.9" Text="Người nhận" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="307.8" Width="102.6" Height="18.9" Text="Lý do" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="410.4" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="513.0" Width="102.6" Height="18.9" Text="Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="615.6" Width="102.6" Height="18.9" Text="Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData12" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData13" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.Payer]"/>
      <TextObject Name="txtData14" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.Memo1]"/>
      <TextObject Name="txtData15" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData16" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.Debit]" HorzAlign="Right"/>
      <TextObject Name="txtData17" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.Credit]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRCBBP01', 'BP', N'Giấy báo nợ', 'Bank payment', N'GIẤY BÁO NỢ', 'BANK PAYMENT', 'CB', 'CB_prtVoucherBP.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CB_prtVoucherBP">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="GIẤY BÁO NỢ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="205.2" Width="102.6" Height="18.9" Text="Người nhận" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="307.8" Width="102.6" Height="18.9" Text="Lý do" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="410.4" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="513.0" Width="102.6" Height="18.9" Text="Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="615.6" Width="102.6" Height="18.9" Text="Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData12" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData13" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.Payer]"/>
      <TextObject Name="txtData14" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.Memo1]"/>
      <TextObject Name="txtData15" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData16" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.Debit]" HorzAlign="Right"/>
      <TextObject Name="txtData17" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.Credit]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1),
('FRCBUL01', 'UList', N'Bảng kê người thụ hưởng', 'Beneficiary list', N'BẢNG KÊ NGƯỜI THỤ HƯỞNG', 'BENEFICIARY LIST', 'CB', 'CB_prtVoucherUList.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CB_prtVoucherUList">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG KÊ NGƯỜI THỤ HƯỞNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead11" Left="0.0" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead12" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead13" Left="205.2" Width="102.6" Height="18.9" Text="Người thụ hưởng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead14" Left="307.8" Width="102.6" Height="18.9" Text="Số tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead15" Left="410.4" Width="102.6" Height="18.9" Text="Ngân hàng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead16" Left="513.0" Width="102.6" Height="18.9" Text="Nội dung" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead17" Left="615.6" Width="102.6" Height="18.9" Text="Số tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData11" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/>
      <TextObject Name="txtData12" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/>
      <TextObject Name="txtData13" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.ObjectName1]"/>
      <TextObject Name="txtData14" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.BankNo]"/>
      <TextObject Name="txtData15" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.BankName]"/>
      <TextObject Name="txtData16" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.Remark1]"/>
      <TextObject Name="txtData17" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.BaseAmt]" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRCBCP01', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpVoucher] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRCBBP01', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpVoucher] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRCBUL01', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpVoucherList] ORDER BY DocumentDate, DocumentID, iRow', 1);

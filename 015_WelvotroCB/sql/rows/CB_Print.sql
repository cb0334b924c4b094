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

-- The reports' prints (ReportID = menu code): CB01's receipts, CB81's and CB82's requests, each from the table that its procedure writes,
-- z<OutputName>_CB_tmp<Name>1 (CB_Report.sql, CB_Require.sql).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRCB0101', 'CB01', N'Bảng kê chứng từ thu', 'Receipt list', N'BẢNG KÊ CHỨNG TỪ THU', 'RECEIPT LIST', 'CB', 'CB_rptTranR.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CB_rptTranR">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BẢNG KÊ CHỨNG TỪ THU" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="119.7" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="119.7" Width="119.7" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="239.4" Width="119.7" Height="18.9" Text="Đối tượng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="359.1" Width="119.7" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="478.8" Width="119.7" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="598.5" Width="119.7" Height="18.9" Text="Số tiền thu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.DocumentID]"/><TextObject Name="d2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.DocumentDate]"/><TextObject Name="d3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.ObjectID]"/><TextObject Name="d4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.Memo1]"/><TextObject Name="d5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.AccountID]"/><TextObject Name="d6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.BaseAmtR]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRCB8101', 'CB81', N'Tình trạng đề xuất chi', 'Payment request state', N'TÌNH TRẠNG ĐỀ XUẤT CHI', 'PAYMENT REQUEST STATE', 'CB', 'CB_rptDPTrial.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CB_rptDPTrial">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="TÌNH TRẠNG ĐỀ XUẤT CHI" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="102.6" Height="18.9" Text="Đối tượng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="102.6" Width="102.6" Height="18.9" Text="Số chứng từ" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="205.2" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="307.8" Width="102.6" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="410.4" Width="102.6" Height="18.9" Text="Số đề xuất" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="513.0" Width="102.6" Height="18.9" Text="Đã chi" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="615.6" Width="102.6" Height="18.9" Text="Còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.ObjectID]"/><TextObject Name="d2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/><TextObject Name="d3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/><TextObject Name="d4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.Memo1]"/><TextObject Name="d5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.BaseAmtDP]" HorzAlign="Right"/><TextObject Name="d6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.BaseAmtCP]" HorzAlign="Right"/><TextObject Name="d7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.BaseAmtRM]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRCB8201', 'CB82', N'Tình trạng yêu cầu thu tiền', 'Collection request state', N'TÌNH TRẠNG YÊU CẦU THU TIỀN', 'COLLECTION REQUEST STATE', 'CB', 'CB_rptDRTrial.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CB_rptDRTrial">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="TÌNH TRẠNG YÊU CẦU THU TIỀN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="102.6" Height="18.9" Text="Đối tượng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="102.6" Width="102.6" Height="18.9" Text="Số chứng từ" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="205.2" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="307.8" Width="102.6" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="410.4" Width="102.6" Height="18.9" Text="Số yêu cầu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="513.0" Width="102.6" Height="18.9" Text="Đã thu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="615.6" Width="102.6" Height="18.9" Text="Còn lại" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.ObjectID]"/><TextObject Name="d2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/><TextObject Name="d3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/><TextObject Name="d4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.Memo1]"/><TextObject Name="d5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.BaseAmtDP]" HorzAlign="Right"/><TextObject Name="d6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.BaseAmtCP]" HorzAlign="Right"/><TextObject Name="d7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.BaseAmtRM]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRCB0101', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpTranR1] ORDER BY DocumentDate, DocumentID', 1),
('FRCB8101', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpDPTrial1] ORDER BY ObjectID, DocumentDate, DocumentID', 1),
('FRCB8201', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpDRTrial1] ORDER BY ObjectID, DocumentDate, DocumentID', 1);

-- The other reports of CB_rptTranR's screen (CB02-CB59), each over the table z<OutputName>_CB_tmp<Name>1 that its procedure writes (CB_Report.sql).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRCB0201', 'CB02', N'Bảng kê chứng từ chi', 'Payment list', N'BẢNG KÊ CHỨNG TỪ CHI', 'PAYMENT LIST', 'CB', 'CB_rptTranP.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CB_rptTranP">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BẢNG KÊ CHỨNG TỪ CHI" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="119.7" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="119.7" Width="119.7" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="239.4" Width="119.7" Height="18.9" Text="Đối tượng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="359.1" Width="119.7" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="478.8" Width="119.7" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="598.5" Width="119.7" Height="18.9" Text="Số tiền chi" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.DocumentID]"/><TextObject Name="d2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.DocumentDate]"/><TextObject Name="d3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.ObjectID]"/><TextObject Name="d4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.Memo1]"/><TextObject Name="d5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.AccountID]"/><TextObject Name="d6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.BaseAmtP]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRCB0301', 'CB03', N'Bảng kê chứng từ thu chi', 'Receipt and payment list', N'BẢNG KÊ CHỨNG TỪ THU CHI', 'RECEIPT AND PAYMENT LIST', 'CB', 'CB_rptTranz.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CB_rptTranz">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BẢNG KÊ CHỨNG TỪ THU CHI" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="102.6" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="205.2" Width="102.6" Height="18.9" Text="Đối tượng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="307.8" Width="102.6" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="410.4" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="513.0" Width="102.6" Height="18.9" Text="Số tiền thu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="615.6" Width="102.6" Height="18.9" Text="Số tiền chi" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/><TextObject Name="d2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/><TextObject Name="d3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.ObjectID]"/><TextObject Name="d4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.Memo1]"/><TextObject Name="d5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/><TextObject Name="d6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.BaseAmtR]" HorzAlign="Right"/><TextObject Name="d7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.BaseAmtP]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRCB0401', 'CB04', N'Bảng kê thu chi theo khoản mục', 'Receipts and payments by type', N'BẢNG KÊ THU CHI THEO KHOẢN MỤC', 'RECEIPTS AND PAYMENTS BY TYPE', 'CB', 'CB_rptTranPR.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CB_rptTranPR">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="BẢNG KÊ THU CHI THEO KHOẢN MỤC" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="102.6" Height="18.9" Text="Khoản mục" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="102.6" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="205.2" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="307.8" Width="102.6" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="410.4" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="513.0" Width="102.6" Height="18.9" Text="Số tiền thu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="615.6" Width="102.6" Height="18.9" Text="Số tiền chi" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.PRTypeID]"/><TextObject Name="d2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/><TextObject Name="d3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/><TextObject Name="d4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.Memo1]"/><TextObject Name="d5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/><TextObject Name="d6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.BaseAmtR]" HorzAlign="Right"/><TextObject Name="d7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.BaseAmtP]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRCB0501', 'CB05', N'Thu chi theo dự án', 'Receipts and payments by project', N'THU CHI THEO DỰ ÁN', 'RECEIPTS AND PAYMENTS BY PROJECT', 'CB', 'CB_rptProjPR.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CB_rptProjPR">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="THU CHI THEO DỰ ÁN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="102.6" Height="18.9" Text="Dự án" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="102.6" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="205.2" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="307.8" Width="102.6" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="410.4" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="513.0" Width="102.6" Height="18.9" Text="Số tiền thu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="615.6" Width="102.6" Height="18.9" Text="Số tiền chi" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.ProjID]"/><TextObject Name="d2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/><TextObject Name="d3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/><TextObject Name="d4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.Memo1]"/><TextObject Name="d5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/><TextObject Name="d6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.BaseAmtR]" HorzAlign="Right"/><TextObject Name="d7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.BaseAmtP]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRCB1101', 'CB11', N'Sổ quỹ tiền mặt, tiền gửi', 'Cash and bank book', N'SỔ QUỸ TIỀN MẶT, TIỀN GỬI', 'CASH AND BANK BOOK', 'CB', 'CB_rptLedger.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CB_rptLedger">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="SỔ QUỸ TIỀN MẶT, TIỀN GỬI" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="102.6" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="102.6" Width="102.6" Height="18.9" Text="Số CT" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="205.2" Width="102.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="307.8" Width="102.6" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="410.4" Width="102.6" Height="18.9" Text="Thu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="513.0" Width="102.6" Height="18.9" Text="Chi" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h7" Left="615.6" Width="102.6" Height="18.9" Text="Tồn" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="102.6" Height="18.9" Text="[DT1.AccountID]"/><TextObject Name="d2" Left="102.6" Width="102.6" Height="18.9" Text="[DT1.DocumentID]"/><TextObject Name="d3" Left="205.2" Width="102.6" Height="18.9" Text="[DT1.DocumentDate]"/><TextObject Name="d4" Left="307.8" Width="102.6" Height="18.9" Text="[DT1.Memo1]"/><TextObject Name="d5" Left="410.4" Width="102.6" Height="18.9" Text="[DT1.BaseAmtR]" HorzAlign="Right"/><TextObject Name="d6" Left="513.0" Width="102.6" Height="18.9" Text="[DT1.BaseAmtP]" HorzAlign="Right"/><TextObject Name="d7" Left="615.6" Width="102.6" Height="18.9" Text="[DT1.BaseAmtBal]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRCB1901', 'CB19', N'Tổng hợp tồn quỹ', 'Cash balance summary', N'TỔNG HỢP TỒN QUỸ', 'CASH BALANCE SUMMARY', 'CB', 'CB_rptTrial.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CB_rptTrial">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="TỔNG HỢP TỒN QUỸ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="119.7" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="119.7" Width="119.7" Height="18.9" Text="Tên tài khoản" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="239.4" Width="119.7" Height="18.9" Text="Tồn đầu kỳ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="359.1" Width="119.7" Height="18.9" Text="Thu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="478.8" Width="119.7" Height="18.9" Text="Chi" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="598.5" Width="119.7" Height="18.9" Text="Tồn cuối kỳ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.AccountID]"/><TextObject Name="d2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.AccountName1]"/><TextObject Name="d3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.BaseAmtOpen]" HorzAlign="Right"/><TextObject Name="d4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.BaseAmtR]" HorzAlign="Right"/><TextObject Name="d5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.BaseAmtP]" HorzAlign="Right"/><TextObject Name="d6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.BaseAmtClose]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1),
('FRCB5901', 'CB59', N'Phân tích thu chi', 'Receipt and payment analysis', N'PHÂN TÍCH THU CHI', 'RECEIPT AND PAYMENT ANALYSIS', 'CB', 'CB_rptAnalysis.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CB_rptAnalysis">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="PHÂN TÍCH THU CHI" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="119.7" Height="18.9" Text="Mã" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="119.7" Width="119.7" Height="18.9" Text="Tên" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="239.4" Width="119.7" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="359.1" Width="119.7" Height="18.9" Text="Thu" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="478.8" Width="119.7" Height="18.9" Text="Chi" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="598.5" Width="119.7" Height="18.9" Text="Chênh lệch" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.GroupID]"/><TextObject Name="d2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.GroupName]"/><TextObject Name="d3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.AccountID]"/><TextObject Name="d4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.BaseAmtR]" HorzAlign="Right"/><TextObject Name="d5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.BaseAmtP]" HorzAlign="Right"/><TextObject Name="d6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.BaseAmtNet]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRCB0201', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpTranP1] ORDER BY DocumentDate, DocumentID', 1),
('FRCB0301', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpTranz1] ORDER BY DocumentDate, DocumentID', 1),
('FRCB0401', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpTranPR1] ORDER BY PRTypeID, DocumentDate, DocumentID', 1),
('FRCB0501', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpProjPR1] ORDER BY ProjID, DocumentDate, DocumentID', 1),
('FRCB1101', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpLedger1] ORDER BY AccountID, iRow, DocumentDate, DocumentID, MRowID', 1),
('FRCB1901', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpTrial1] ORDER BY AccountID', 1),
('FRCB5901', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpAnalysis1] ORDER BY GroupID, AccountID', 1);

-- The receipts' own forms (CB_prtVoucherCR, CB_prtVoucherBR: CR, BR) over CB_prtVoucher1's table, and the requests' (CB_clsRequire.ListPrint:
-- DP, DR) over CB_prtRequire's: the document's header (its first row's) above its lines. {T} is the title.
SET @CB_Voucher = N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CB_prtVoucher">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="{T}" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <PageHeaderBand Name="Doc1" Top="32.35" Width="718.2" Height="75.6">
      <TextObject Name="m1" Width="359.1" Height="18.9" Text="Số: [DT1.DocumentID]"/><TextObject Name="m2" Left="359.1" Width="359.1" Height="18.9" Text="Ngày: [DT1.DocumentDate]"/>
      <TextObject Name="m3" Top="18.9" Width="359.1" Height="18.9" Text="Đối tượng: [DT1.ObjectID] [DT1.ObjectName1]"/><TextObject Name="m4" Left="359.1" Top="18.9" Width="359.1" Height="18.9" Text="Người nộp: [DT1.Payer]"/>
      <TextObject Name="m5" Top="37.8" Width="359.1" Height="18.9" Text="Lý do: [DT1.Memo1]"/><TextObject Name="m6" Left="359.1" Top="37.8" Width="359.1" Height="18.9" Text="Số tiền: [DT1.BaseAmt0]   Nguyên tệ: [DT1.OrglAmt0] [DT1.OrglID]"/>
      <TextObject Name="m7" Top="56.7" Width="359.1" Height="18.9" Text="Tài khoản tiền: [DT1.CashAcctID] [DT1.BankNo] [DT1.BankName]"/><TextObject Name="m8" Left="359.1" Top="56.7" Width="359.1" Height="18.9" Text="Kèm theo: [DT1.DocAttach]"/>
    </PageHeaderBand>
    <ColumnHeaderBand Name="Head1" Top="111.95" Width="718.2" Height="18.9"><TextObject Name="h1" Width="119.7" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="119.7" Width="119.7" Height="18.9" Text="Tên tài khoản" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="239.4" Width="119.7" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="359.1" Width="119.7" Height="18.9" Text="Đối tượng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="478.8" Width="119.7" Height="18.9" Text="Nợ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="598.5" Width="119.7" Height="18.9" Text="Có" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="134.85" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Width="119.7" Height="18.9" Text="[DT1.AccountID]"/><TextObject Name="d2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.AccountName1]"/><TextObject Name="d3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.Remark1]"/><TextObject Name="d4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.DebtObjID]"/><TextObject Name="d5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.Debit]" HorzAlign="Right"/><TextObject Name="d6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Credit]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>';
SET @CB_Require = N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CB_prtRequire">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="{T}" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <PageHeaderBand Name="Doc1" Top="32.35" Width="718.2" Height="75.6">
      <TextObject Name="m1" Width="359.1" Height="18.9" Text="Số: [DT1.DocumentID]"/><TextObject Name="m2" Left="359.1" Width="359.1" Height="18.9" Text="Ngày: [DT1.DocumentDate]   Hạn: [DT1.RequireDate]"/>
      <TextObject Name="m3" Top="18.9" Width="359.1" Height="18.9" Text="Đối tượng: [DT1.ObjectID] [DT1.ObjectName1]"/><TextObject Name="m4" Left="359.1" Top="18.9" Width="359.1" Height="18.9" Text="Địa chỉ: [DT1.Address1]"/>
      <TextObject Name="m5" Top="37.8" Width="359.1" Height="18.9" Text="Nội dung: [DT1.Memo1]"/><TextObject Name="m6" Left="359.1" Top="37.8" Width="359.1" Height="18.9" Text="Người nhận/nộp: [DT1.Payer]"/>
      <TextObject Name="m7" Top="56.7" Width="359.1" Height="18.9" Text="Ngân hàng: [DT1.BankNo] [DT1.BankName]"/><TextObject Name="m8" Left="359.1" Top="56.7" Width="359.1" Height="18.9" Text="Loại tiền: [DT1.OrglID] [DT1.OrglRate]"/>
    </PageHeaderBand>
    <ColumnHeaderBand Name="Head1" Top="111.95" Width="718.2" Height="18.9"><TextObject Name="h1" Width="143.64" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="143.64" Width="143.64" Height="18.9" Text="Đối tượng" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="287.28" Width="143.64" Height="18.9" Text="Diễn giải" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="430.92" Width="143.64" Height="18.9" Text="Nguyên tệ" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="574.56" Width="143.64" Height="18.9" Text="Số tiền" HorzAlign="Right" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="134.85" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Width="143.64" Height="18.9" Text="[DT1.AccountID]"/><TextObject Name="d2" Left="143.64" Width="143.64" Height="18.9" Text="[DT1.DebtObjID]"/><TextObject Name="d3" Left="287.28" Width="143.64" Height="18.9" Text="[DT1.Remark1]"/><TextObject Name="d4" Left="430.92" Width="143.64" Height="18.9" Text="[DT1.OrglAmt]" HorzAlign="Right"/><TextObject Name="d5" Left="574.56" Width="143.64" Height="18.9" Text="[DT1.BaseAmt]" HorzAlign="Right"/></DataBand>
  </ReportPage>
</Report>';
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRCBCR01', 'CR', N'Phiếu thu', 'Cash receipt', N'PHIẾU THU', 'CASH RECEIPT', 'CB', 'CB_prtVoucherCR.frx', REPLACE(@CB_Voucher, '{T}', N'PHIẾU THU'), 1),
('FRCBBR01', 'BR', N'Giấy báo có', 'Bank receipt', N'GIẤY BÁO CÓ', 'BANK RECEIPT', 'CB', 'CB_prtVoucherBR.frx', REPLACE(@CB_Voucher, '{T}', N'GIẤY BÁO CÓ'), 1),
('FRCBDP01', 'DP', N'Đề xuất chi', 'Payment request', N'ĐỀ XUẤT CHI', 'PAYMENT REQUEST', 'CB', 'CB_prtRequireDP.frx', REPLACE(@CB_Require, '{T}', N'ĐỀ XUẤT CHI'), 1),
('FRCBDR01', 'DR', N'Đề xuất thu', 'Collection request', N'ĐỀ XUẤT THU', 'COLLECTION REQUEST', 'CB', 'CB_prtRequireDR.frx', REPLACE(@CB_Require, '{T}', N'ĐỀ XUẤT THU'), 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRCBCR01', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpVoucher] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRCBBR01', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpVoucher] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRCBDP01', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpRequire] ORDER BY DocumentDate, DocumentID, iRow', 1),
('FRCBDR01', 'DT1', 'SELECT * FROM [z@OutputName_CB_tmpRequire] ORDER BY DocumentDate, DocumentID, iRow', 1);

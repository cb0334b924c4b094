-- Start-up rows: the report templates that the print buttons open by menu code (ReportID), as FR_frmFastReport stores them:
-- the template's .frx in FileSource and its data sources' queries (@OutputName: this computer's z<OutputName>_ tables).
-- ADLG: the users' actions (YY_rptAction), from the table that procedure YY_rptAction fills.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRADLG01', 'ADLG', N'Thống kê truy cập', 'Users'' actions', N'THỐNG KÊ TRUY CẬP', 'USERS'' ACTIONS', 'AD', 'YY_rptAction.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="YY_rptAction">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
    <Parameter Name="Date1" DataType="System.DateTime"/>
    <Parameter Name="Date2" DataType="System.DateTime"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="47.25">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="THỐNG KÊ TRUY CẬP" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
      <TextObject Name="txtPeriod" Top="28.35" Width="718.2" Height="18.9" Text="Từ ngày [Date1] đến ngày [Date2]" HorzAlign="Center"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="51.25" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="75.6" Height="18.9" Text="Ngày" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="75.6" Width="75.6" Height="18.9" Text="Người dùng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="151.2" Width="151.2" Height="18.9" Text="Tên người dùng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="302.4" Width="56.7" Height="18.9" Text="Mã MH" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="359.1" Width="170.1" Height="18.9" Text="Màn hình" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="529.2" Width="75.6" Height="18.9" Text="Thao tác" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="604.8" Width="113.4" Height="18.9" Text="Số chứng từ" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="74.15" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="75.6" Height="18.9" Text="[DT1.RunDate]"/>
      <TextObject Name="txtData2" Left="75.6" Width="75.6" Height="18.9" Text="[DT1.UserID]"/>
      <TextObject Name="txtData3" Left="151.2" Width="151.2" Height="18.9" Text="[DT1.UserName]"/>
      <TextObject Name="txtData4" Left="302.4" Width="56.7" Height="18.9" Text="[DT1.MenuID]"/>
      <TextObject Name="txtData5" Left="359.1" Width="170.1" Height="18.9" Text="[DT1.MenuName]"/>
      <TextObject Name="txtData6" Left="529.2" Width="75.6" Height="18.9" Text="[DT1.Action]"/>
      <TextObject Name="txtData7" Left="604.8" Width="113.4" Height="18.9" Text="[DT1.EntryID]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRADLG01', 'DT1', 'SELECT * FROM [z@OutputName_YY_tmpAction] ORDER BY UserID, CreatedDate', 1);
-- CLA: the chart of accounts (CL_clsAccountList.ListPrint), with two signers (txtSignerN1 title, txtSignerN3 name: FR_frmFastReportSign).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRCLA01', 'CLA', N'Danh mục tài khoản', 'Chart of accounts', N'DANH MỤC TÀI KHOẢN', 'CHART OF ACCOUNTS', 'CL', 'CL_rptAccountList.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="CL_rptAccountList">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="DANH MỤC TÀI KHOẢN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="94.5" Height="18.9" Text="Tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="94.5" Width="264.6" Height="18.9" Text="Tên tài khoản" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="359.1" Width="207.9" Height="18.9" Text="Tên tiếng Anh" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="567" Width="94.5" Height="18.9" Text="TK cấp trên" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="661.5" Width="56.7" Height="18.9" Text="Loại" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="94.5" Height="18.9" Text="[DT1.AccountID]"/>
      <TextObject Name="txtData2" Left="94.5" Width="264.6" Height="18.9" Text="[DT1.AccountName1]"/>
      <TextObject Name="txtData3" Left="359.1" Width="207.9" Height="18.9" Text="[DT1.AccountName2]"/>
      <TextObject Name="txtData4" Left="567" Width="94.5" Height="18.9" Text="[DT1.ParentID]"/>
      <TextObject Name="txtData5" Left="661.5" Width="56.7" Height="18.9" Text="[DT1.iAccount]"/>
    </DataBand>
    <ReportSummaryBand Name="ReportSummary1" Top="78.15" Width="718.2" Height="56.7">
      <TextObject Name="txtSigner11" Left="37.8" Width="264.6" Height="18.9" Text="Người lập biểu" HorzAlign="Center" Font="Tahoma, 9pt, style=Bold"/>
      <TextObject Name="txtSigner13" Left="37.8" Top="37.8" Width="264.6" Height="18.9" HorzAlign="Center"/>
      <TextObject Name="txtSigner21" Left="415.8" Width="264.6" Height="18.9" Text="Kế toán trưởng" HorzAlign="Center" Font="Tahoma, 9pt, style=Bold"/>
      <TextObject Name="txtSigner23" Left="415.8" Top="37.8" Width="264.6" Height="18.9" HorzAlign="Center"/>
    </ReportSummaryBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRCLA01', 'DT1', 'SELECT a.AccountID, a.AccountName1, a.AccountName2, a.ParentID, a.iAccount FROM CL_tblAccountList a ORDER BY a.AccountID', 1);
-- HRE3: the labour contract, a Word template (FR_frmWordPrint) filled from the row HR_prtEmpContract writes; [Field] marks each value.
INSERT INTO FR_tblWordReport (MRowID, ReportID, ReportName, ReportTitle, SQLQuery, FolderName, FileName, FileSource, iRow) VALUES
('FWHRE301', 'HRE3', N'Hợp đồng lao động', N'HỢP ĐỒNG LAO ĐỘNG', 'SELECT * FROM [z@OutputName_HR_prtEmpContract]', 'HR', 'HR_EmpContract.rtf',
'{\\rtf1\\ansi\\deff0{\\fonttbl{\\f0 Times New Roman;}}\\f0\\fs24
\\qc\\b H\\u7906?P \\u272?\\u7890?NG LAO \\u272?\\u7896?NG\\b0\\par
\\qc Ng\\u224?y [PrintDateD] th\\u225?ng [PrintDateM] n\\u259?m [PrintDateY]\\par\\par
\\ql Ng\\u432?\\u7901?i lao \\u273?\\u7897?ng: [EmpName] (m\\u227? [EmpID])\\par
Ng\\u224?y sinh: [BirthDay]\\par
CMND/CCCD: [IDCard], c\\u7845?p ng\\u224?y [IDDate] t\\u7841?i [IDPlace]\\par
\\u272?\\u7883?a ch\\u7881?: [PermanentAddr]\\par
B\\u7897? ph\\u7853?n: [DepartName] - Ch\\u7913?c danh: [JobTitleName1]\\par
Ng\\u224?y v\\u224?o l\\u224?m: [JoinDate]\\par
}', 1);

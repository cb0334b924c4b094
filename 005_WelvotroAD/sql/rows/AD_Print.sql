-- AD's catalog print (ReportID = menu code): ADU's list of user accounts (AD_clsUserList.ListPrint runs no procedure), over its table.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRADU01', 'ADU', N'Tài khoản người dùng', 'ADU', N'TÀI KHOẢN NGƯỜI DÙNG', 'ADU', 'AD', 'ADU.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="ADU">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="TÀI KHOẢN NGƯỜI DÙNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="119.7" Height="18.9" Text="Mã tài khoản" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="119.7" Width="119.7" Height="18.9" Text="Tên tài khoản" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="239.4" Width="119.7" Height="18.9" Text="Bộ phận" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="359.1" Width="119.7" Height="18.9" Text="Đơn vị (CN)" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="478.8" Width="119.7" Height="18.9" Text="Địa chỉ Email" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="598.5" Width="119.7" Height="18.9" Text="Khóa" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.UserID]"/><TextObject Name="d2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.UserName]"/><TextObject Name="d3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.DepartID]"/><TextObject Name="d4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.BranchID]"/><TextObject Name="d5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.EmailAddr]"/><TextObject Name="d6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Locked]"/></DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRADU01', 'DT1', 'SELECT u.UserID, u.UserName, u.DepartID, u.BranchID, u.EmailAddr, IF(u.IsLocked, ''x'', '''') AS Locked FROM AD_tblUserList u ORDER BY u.UserID', 1);
-- ADB's list of branches (AD_clsBranchList.ListPrint runs no procedure either), over its table.
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRADB01', 'ADB', N'Danh mục đơn vị', 'ADB', N'DANH MỤC ĐƠN VỊ', 'ADB', 'AD', 'ADB.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="ADB">
  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="DANH MỤC ĐƠN VỊ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>
    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9"><TextObject Name="h1" Left="0.0" Width="119.7" Height="18.9" Text="Mã đơn vị" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h2" Left="119.7" Width="119.7" Height="18.9" Text="Tên đơn vị" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h3" Left="239.4" Width="119.7" Height="18.9" Text="Địa chỉ" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h4" Left="359.1" Width="119.7" Height="18.9" Text="Điện thoại" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h5" Left="478.8" Width="119.7" Height="18.9" Text="Mã số thuế" Font="Tahoma, 8pt, style=Bold"/><TextObject Name="h6" Left="598.5" Width="119.7" Height="18.9" Text="Khóa" Font="Tahoma, 8pt, style=Bold"/></ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1"><TextObject Name="d1" Left="0.0" Width="119.7" Height="18.9" Text="[DT1.BranchID]"/><TextObject Name="d2" Left="119.7" Width="119.7" Height="18.9" Text="[DT1.BranchName1]"/><TextObject Name="d3" Left="239.4" Width="119.7" Height="18.9" Text="[DT1.BranchAddr1]"/><TextObject Name="d4" Left="359.1" Width="119.7" Height="18.9" Text="[DT1.Tel]"/><TextObject Name="d5" Left="478.8" Width="119.7" Height="18.9" Text="[DT1.TaxCode]"/><TextObject Name="d6" Left="598.5" Width="119.7" Height="18.9" Text="[DT1.Locked]"/></DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES
('FRADB01', 'DT1', 'SELECT b.BranchID, b.BranchName1, b.BranchAddr1, b.Tel, b.TaxCode, IF(b.IsLocked, ''x'', '''') AS Locked FROM AD_tblBranchList b ORDER BY b.BranchID', 1);

-- Report templates of HI's print buttons (FR_tblFastReport by menu code, as FR_frmFastReport stores them): each lists the rows that
-- the screen's print procedure wrote to z<OutputName>_<its name> (FR_tblFastReportSQL, @OutputName: this computer's).
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRHII01', 'HII', N'Bảng tính bảo hiểm - KPCĐ', 'Insurance and union fee sheet', N'BẢNG TÍNH BẢO HIỂM - KPCĐ', 'INSURANCE AND UNION FEE SHEET', 'HI', 'HI_prtInsurCalc.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="HI_prtInsurCalc">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG TÍNH BẢO HIỂM - KPCĐ" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="70" Height="18.9" Text="Mã NV" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="70" Width="150" Height="18.9" Text="Họ và tên" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="220" Width="90" Height="18.9" Text="Lương đóng BH" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="310" Width="70" Height="18.9" Text="BHXH NV" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="380" Width="70" Height="18.9" Text="BHXH Cty" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="450" Width="70" Height="18.9" Text="BHYT NV" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="520" Width="70" Height="18.9" Text="BHYT Cty" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="590" Width="60" Height="18.9" Text="BHTN NV" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead9" Left="650" Width="60" Height="18.9" Text="KPCĐ NV" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="70" Height="18.9" Text="[DT1.EmpID]"/>
      <TextObject Name="txtData2" Left="70" Width="150" Height="18.9" Text="[DT1.EmpName]"/>
      <TextObject Name="txtData3" Left="220" Width="90" Height="18.9" Text="[DT1.SalaryInsur]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData4" Left="310" Width="70" Height="18.9" Text="[DT1.AmtEmpSI]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="380" Width="70" Height="18.9" Text="[DT1.AmtComSI]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="450" Width="70" Height="18.9" Text="[DT1.AmtEmpHI]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="520" Width="70" Height="18.9" Text="[DT1.AmtComHI]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="590" Width="60" Height="18.9" Text="[DT1.AmtEmpJL]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData9" Left="650" Width="60" Height="18.9" Text="[DT1.AmtEmpUF]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES ('FRHII01', 'DT1', 'SELECT * FROM [z@OutputName_HI_prtInsurCalc] ORDER BY EmpID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRHIP01', 'HIP', N'Bảng tính thuế TNCN', 'Income tax sheet', N'BẢNG TÍNH THUẾ TNCN', 'INCOME TAX SHEET', 'HI', 'HI_prtPITCalc.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="HI_prtPITCalc">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG TÍNH THUẾ TNCN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="70" Height="18.9" Text="Mã NV" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="70" Width="160" Height="18.9" Text="Họ và tên" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="230" Width="80" Height="18.9" Text="MST" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="310" Width="100" Height="18.9" Text="Thu nhập chịu thuế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="410" Width="90" Height="18.9" Text="Giảm trừ BH" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="500" Width="100" Height="18.9" Text="Giảm trừ bản thân" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="600" Width="100" Height="18.9" Text="Thu nhập tính thuế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="700" Width="90" Height="18.9" Text="Thuế TNCN" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="70" Height="18.9" Text="[DT1.EmpID]"/>
      <TextObject Name="txtData2" Left="70" Width="160" Height="18.9" Text="[DT1.EmpName]"/>
      <TextObject Name="txtData3" Left="230" Width="80" Height="18.9" Text="[DT1.TaxCode]"/>
      <TextObject Name="txtData4" Left="310" Width="100" Height="18.9" Text="[DT1.SalaryPIT]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="410" Width="90" Height="18.9" Text="[DT1.InsurDed]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="500" Width="100" Height="18.9" Text="[DT1.SelfDed]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="600" Width="100" Height="18.9" Text="[DT1.IncomePIT]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData8" Left="700" Width="90" Height="18.9" Text="[DT1.AmountPIT]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES ('FRHIP01', 'DT1', 'SELECT * FROM [z@OutputName_HI_prtPITCalc] ORDER BY EmpID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRHIUF01', 'HIUF', N'Kinh phí công đoàn', 'Union fee', N'KINH PHÍ CÔNG ĐOÀN', 'UNION FEE', 'HI', 'HI_prtUnionFee.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="HI_prtUnionFee">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="KINH PHÍ CÔNG ĐOÀN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="80" Height="18.9" Text="Mã NV" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="80" Width="200" Height="18.9" Text="Họ và tên" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="280" Width="130" Height="18.9" Text="Mức đóng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="410" Width="130" Height="18.9" Text="NV đóng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="540" Width="130" Height="18.9" Text="Công ty đóng" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="80" Height="18.9" Text="[DT1.EmpID]"/>
      <TextObject Name="txtData2" Left="80" Width="200" Height="18.9" Text="[DT1.EmpName]"/>
      <TextObject Name="txtData3" Left="280" Width="130" Height="18.9" Text="[DT1.AmtCalcUF]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData4" Left="410" Width="130" Height="18.9" Text="[DT1.AmtEmpUF]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="540" Width="130" Height="18.9" Text="[DT1.AmtComUF]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES ('FRHIUF01', 'DT1', 'SELECT * FROM [z@OutputName_HI_prtUnionFee] ORDER BY EmpID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRHIPT01', 'HIPT', N'Biểu thuế TNCN', 'Income tax table', N'BIỂU THUẾ TNCN', 'INCOME TAX TABLE', 'HI', 'HI_prtPITTable.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="HI_prtPITTable">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BIỂU THUẾ TNCN" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="180" Height="18.9" Text="Thu nhập từ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="180" Width="180" Height="18.9" Text="Thu nhập đến" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="360" Width="180" Height="18.9" Text="Thuế suất (%)" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="540" Width="170" Height="18.9" Text="Thuế tối thiểu" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="180" Height="18.9" Text="[DT1.Income1]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData2" Left="180" Width="180" Height="18.9" Text="[DT1.Income2]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData3" Left="360" Width="180" Height="18.9" Text="[DT1.LevelPer]"/>
      <TextObject Name="txtData4" Left="540" Width="170" Height="18.9" Text="[DT1.PITAmtMin]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES ('FRHIPT01', 'DT1', 'SELECT * FROM [z@OutputName_HI_prtPITTable] ORDER BY Income1', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRHI3101', 'HI31', N'Bảng kê Bảo hiểm xã hội tháng', 'Monthly insurance list', N'BẢNG KÊ BẢO HIỂM XÃ HỘI THÁNG', 'MONTHLY INSURANCE LIST', 'HI', 'HI_rptInsurMonthly.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="HI_rptInsurMonthly">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG KÊ BẢO HIỂM XÃ HỘI THÁNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="70" Height="18.9" Text="Mã NV" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="70" Width="150" Height="18.9" Text="Họ và tên" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="220" Width="80" Height="18.9" Text="Số sổ BHXH" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="300" Width="100" Height="18.9" Text="Lương đóng BH" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="400" Width="100" Height="18.9" Text="NV đóng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="500" Width="100" Height="18.9" Text="Công ty đóng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="600" Width="60" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="660" Width="58" Height="18.9" Text="Đơn vị" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="70" Height="18.9" Text="[DT1.EmpID]"/>
      <TextObject Name="txtData2" Left="70" Width="150" Height="18.9" Text="[DT1.EmpName]"/>
      <TextObject Name="txtData3" Left="220" Width="80" Height="18.9" Text="[DT1.InsurCode]"/>
      <TextObject Name="txtData4" Left="300" Width="100" Height="18.9" Text="[DT1.SalaryInsur]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="400" Width="100" Height="18.9" Text="[DT1.AmtEmp]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="500" Width="100" Height="18.9" Text="[DT1.AmtCom]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="600" Width="60" Height="18.9" Text="[DT1.PeriodID]"/>
      <TextObject Name="txtData8" Left="660" Width="58" Height="18.9" Text="[DT1.BranchID]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES ('FRHI3101', 'DT1', 'SELECT * FROM [z@OutputName_HI_rptInsurMonthly] ORDER BY BranchID, DepartID, EmpID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRHI4101', 'HI41', N'Bảng kê thuế TNCN tháng', 'Monthly income tax list', N'BẢNG KÊ THUẾ TNCN THÁNG', 'MONTHLY INCOME TAX LIST', 'HI', 'HI_rptPitMonthly.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="HI_rptPitMonthly">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="BẢNG KÊ THUẾ TNCN THÁNG" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="70" Height="18.9" Text="Mã NV" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="70" Width="160" Height="18.9" Text="Họ và tên" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="230" Width="80" Height="18.9" Text="MST" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="310" Width="110" Height="18.9" Text="Thu nhập chịu thuế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="420" Width="110" Height="18.9" Text="Thu nhập tính thuế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="530" Width="100" Height="18.9" Text="Thuế TNCN" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="630" Width="88" Height="18.9" Text="Kỳ" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="70" Height="18.9" Text="[DT1.EmpID]"/>
      <TextObject Name="txtData2" Left="70" Width="160" Height="18.9" Text="[DT1.EmpName]"/>
      <TextObject Name="txtData3" Left="230" Width="80" Height="18.9" Text="[DT1.TaxCode]"/>
      <TextObject Name="txtData4" Left="310" Width="110" Height="18.9" Text="[DT1.SalaryPIT]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData5" Left="420" Width="110" Height="18.9" Text="[DT1.IncomePIT]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="530" Width="100" Height="18.9" Text="[DT1.AmountPIT]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="630" Width="88" Height="18.9" Text="[DT1.PeriodID]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES ('FRHI4101', 'DT1', 'SELECT * FROM [z@OutputName_HI_rptPitMonthly] ORDER BY BranchID, DepartID, EmpID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRHI4201', 'HI42', N'Quyết toán thuế TNCN năm', 'Yearly income tax', N'QUYẾT TOÁN THUẾ TNCN NĂM', 'YEARLY INCOME TAX', 'HI', 'HI_rptPitYearly.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="HI_rptPitYearly">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="QUYẾT TOÁN THUẾ TNCN NĂM" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="70" Height="18.9" Text="Mã NV" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="70" Width="160" Height="18.9" Text="Họ và tên" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="230" Width="80" Height="18.9" Text="MST" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="310" Width="60" Height="18.9" Text="Số tháng" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="370" Width="115" Height="18.9" Text="Thu nhập chịu thuế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="485" Width="115" Height="18.9" Text="Thu nhập tính thuế" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="600" Width="118" Height="18.9" Text="Thuế TNCN" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="70" Height="18.9" Text="[DT1.EmpID]"/>
      <TextObject Name="txtData2" Left="70" Width="160" Height="18.9" Text="[DT1.EmpName]"/>
      <TextObject Name="txtData3" Left="230" Width="80" Height="18.9" Text="[DT1.TaxCode]"/>
      <TextObject Name="txtData4" Left="310" Width="60" Height="18.9" Text="[DT1.MonthCount]"/>
      <TextObject Name="txtData5" Left="370" Width="115" Height="18.9" Text="[DT1.SalaryPIT]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData6" Left="485" Width="115" Height="18.9" Text="[DT1.IncomePIT]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
      <TextObject Name="txtData7" Left="600" Width="118" Height="18.9" Text="[DT1.AmountPIT]" Format="Number" Format.DecimalDigits="0" HorzAlign="Right"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES ('FRHI4201', 'DT1', 'SELECT * FROM [z@OutputName_HI_rptPitYearly] ORDER BY BranchID, DepartID, EmpID', 1);
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow) VALUES
('FRHI4301', 'HI43', N'Danh sách người phụ thuộc', 'Dependants', N'DANH SÁCH NGƯỜI PHỤ THUỘC', 'DEPENDANTS', 'HI', 'HI_tmpPitFamily2.frx', N'<?xml version="1.0" encoding="utf-8"?>
<Report ReportInfo.Name="HI_tmpPitFamily2">
  <Dictionary>
    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>
  </Dictionary>
  <ReportPage Name="Page1">
    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">
      <TextObject Name="txtTitle" Width="718.2" Height="28.35" Text="DANH SÁCH NGƯỜI PHỤ THUỘC" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>
    </ReportTitleBand>
    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">
      <TextObject Name="txtHead1" Width="70" Height="18.9" Text="Mã NV" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead2" Left="70" Width="140" Height="18.9" Text="Nhân viên" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead3" Left="210" Width="140" Height="18.9" Text="Người phụ thuộc" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead4" Left="350" Width="80" Height="18.9" Text="Quan hệ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead5" Left="430" Width="80" Height="18.9" Text="MST" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead6" Left="510" Width="100" Height="18.9" Text="Phường/Xã" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead7" Left="610" Width="54" Height="18.9" Text="Từ kỳ" Font="Tahoma, 8pt, style=Bold"/>
      <TextObject Name="txtHead8" Left="664" Width="54" Height="18.9" Text="Đến kỳ" Font="Tahoma, 8pt, style=Bold"/>
    </ColumnHeaderBand>
    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">
      <TextObject Name="txtData1" Width="70" Height="18.9" Text="[DT1.EmpID]"/>
      <TextObject Name="txtData2" Left="70" Width="140" Height="18.9" Text="[DT1.EmpName]"/>
      <TextObject Name="txtData3" Left="210" Width="140" Height="18.9" Text="[DT1.FullName]"/>
      <TextObject Name="txtData4" Left="350" Width="80" Height="18.9" Text="[DT1.Relative]"/>
      <TextObject Name="txtData5" Left="430" Width="80" Height="18.9" Text="[DT1.TaxNo]"/>
      <TextObject Name="txtData6" Left="510" Width="100" Height="18.9" Text="[DT1.WardsName]"/>
      <TextObject Name="txtData7" Left="610" Width="54" Height="18.9" Text="[DT1.PeriodID1]"/>
      <TextObject Name="txtData8" Left="664" Width="54" Height="18.9" Text="[DT1.PeriodID2]"/>
    </DataBand>
  </ReportPage>
</Report>', 1);
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES ('FRHI4301', 'DT1', 'SELECT * FROM [z@OutputName_HI_tmpPitFamily2] ORDER BY BranchID, DepartID, EmpID, FullName', 1);

-- Start-up rows: CL's catalog prints (FR_tblFastReport), one plain template each (title, column heads, one data band), under the
-- ReportID that each print asks for (the catalogs' ListPrint, CLI's label, property and registration prints). Each row below names
-- the report, the query of its rows (the catalog's table, or the z<OutputName>_ table that its print procedure writes) and its
-- columns ('Head:Column;...'); the statements after the list lay each template out as CLA's is, its columns side by side.
CREATE TEMPORARY TABLE CL_tmpPrint (ReportID VARCHAR(20) PRIMARY KEY, ReportName VARCHAR(250), SQLQuery TEXT, Cols TEXT);
INSERT INTO CL_tmpPrint (ReportID, ReportName, SQLQuery, Cols) VALUES
('CLB', N'Danh mục tài khoản ngân hàng', 'SELECT * FROM CL_tblBankAcno ORDER BY BankAcnoID', N'Mã:BankAcnoID;Số tài khoản:BankNo;Ngân hàng:BankName;Chi nhánh:BankBranch;Chủ tài khoản:OwnerName'),
('CLC', N'Danh mục khoản mục chi phí', 'SELECT * FROM CL_tblCostList ORDER BY CostID', N'Mã:CostID;Tên khoản mục:CostName1;Tên tiếng Anh:CostName2'),
('CLF', N'Danh mục đồng tiền', 'SELECT * FROM CL_tblForgList ORDER BY ForgID', N'Mã:ForgID;Tên đồng tiền:ForgName;Tỷ giá:FixedRate'),
('CLJ', N'Danh mục trung tâm chi phí', 'SELECT * FROM CL_tblJobList ORDER BY JobID', N'Mã:JobID;Tên:JobName1;Tên tiếng Anh:JobName2'),
('CLPR', N'Danh mục lý do thu chi', 'SELECT * FROM CL_tblPRTypeList ORDER BY PRTypeID', N'Mã:PRTypeID;Tên lý do:PRTypeName1;Loại:iPRType;Mã LCTT:CFID'),
('CLR', N'Danh mục công trình, dự án', 'SELECT * FROM CL_tblProjectList ORDER BY ProjectID', N'Mã:ProjectID;Tên công trình:ProjectName1;Đối tượng:ObjectID;Từ ngày:Date1;Đến ngày:Date2;Giá trị:Amount'),
('CLV', N'Danh mục thuế suất thuế GTGT', 'SELECT * FROM CL_tblVatList ORDER BY VatID', N'Mã:VatID;Tên thuế suất:VatName1;Tài khoản:VatAcctID;Thuế suất:VatPer'),
('CLT', N'Danh mục phương tiện vận chuyển', 'SELECT * FROM CL_tblTruckList ORDER BY TruckID', N'Mã:TruckID;Tên phương tiện:TruckName1;Biển số:RegisterNo;Lái xe:Driver'),
('CLN', N'Danh mục quốc gia', 'SELECT * FROM CL_tblNationList ORDER BY NationID', N'Mã:NationID;Tên quốc gia:NationName1;Tên tiếng Anh:NationName2'),
('CLZ', N'Danh mục khu vực', 'SELECT * FROM CL_tblZoneList ORDER BY ZoneID', N'Mã:ZoneID;Tên khu vực:ZoneName1;Quốc gia:NationID'),
('CLP', N'Danh mục tỉnh thành', 'SELECT * FROM CL_tblProvinceList ORDER BY ProvinceID', N'Mã:ProvinceID;Tên tỉnh thành:ProvinceName;Khu vực:ZoneID'),
('CLQ', N'Danh mục quận huyện', 'SELECT * FROM CL_tblDistrictList ORDER BY DistrictID', N'Mã:DistrictID;Tên quận huyện:DistrictName;Tỉnh thành:ProvinceID'),
('CLM', N'Danh mục điều khoản thanh toán', 'SELECT * FROM CL_tblPaymentList ORDER BY PaymentID', N'Mã:PaymentID;Tên điều khoản:PaymentName1;Tên tiếng Anh:PaymentName2'),
('CLOG', N'Danh mục nhóm đối tượng', 'SELECT * FROM CL_tblObjectGrp ORDER BY ObjGrpID', N'Mã:ObjGrpID;Tên nhóm:ObjGrpName1;Tên tiếng Anh:ObjGrpName2'),
('CLO', N'Danh mục đối tượng', 'SELECT * FROM [z@OutputName_CL_prtObjectList] ORDER BY ObjectID', N'Mã:ObjectID;Tên đối tượng:ObjectName1;Nhóm:ObjGrpName;Địa chỉ:Address1;Mã số thuế:TaxCode;Điện thoại:Tel'),
('CLG', N'Danh mục mã đánh dấu dữ liệu', 'SELECT * FROM CL_tblSignal ORDER BY SignalID', N'Mã:SignalID;Tên:SignalName1;Tên tiếng Anh:SignalName2'),
('CLXMJ', N'Danh mục công việc thực hiện', 'SELECT * FROM CL_tblPMStep ORDER BY StepID', N'Mã:StepID;Tên công việc:StepName1;Công đoạn:StageID;Đvt:UMID'),
('CLXMS', N'Danh mục công đoạn sản xuất', 'SELECT * FROM CL_tblPMStage ORDER BY StageID', N'Mã:StageID;Tên công đoạn:StageName1;Tên tiếng Anh:StageName2'),
('CLXMV', N'Danh mục phiên bản định mức', 'SELECT * FROM CL_tblPMVer ORDER BY VerID', N'Mã:VerID;Tên phiên bản:VerName1;Tên tiếng Anh:VerName2'),
('CLMP', N'Danh mục tiến độ sản xuất', 'SELECT * FROM CL_tblPMProgr ORDER BY ProgrID', N'Mã:ProgrID;Tên tiến độ:ProgrName1;Tên tiếng Anh:ProgrName2'),
('CLS', N'Danh mục kho', 'SELECT * FROM CL_tblStoreList ORDER BY StoreID', N'Mã:StoreID;Tên kho:StoreName1;Chi nhánh:BranchID;Loại kho:iStore'),
('CLL', N'Danh mục vị trí', 'SELECT * FROM CL_tblLocalList ORDER BY LocalID', N'Mã:LocalID;Tên vị trí:LocalName1;Tên tiếng Anh:LocalName2'),
('CLIA', N'Danh mục phân loại hàng ABC', 'SELECT * FROM CL_tblItemAbc ORDER BY AbcID', N'Mã:AbcID;Tên phân loại:AbcName1;Tên tiếng Anh:AbcName2'),
('CLIP', N'Danh mục mã hàng lập kế hoạch', 'SELECT * FROM CL_tblItemPlan ORDER BY ItemPlanID', N'Mã:ItemPlanID;Tên:ItemPlanName1;Đvt:UMID'),
('CLIZ', N'Danh mục size', 'SELECT * FROM CL_tblItemSize ORDER BY SizeID', N'Mã:SizeID;Tên size:SizeName1;Dài:Length;Rộng:Width;Cao:Height'),
('CLIC', N'Danh mục mã màu', 'SELECT * FROM CL_tblItemColor ORDER BY ColorID', N'Mã:ColorID;Tên màu:ColorName1;Tên tiếng Anh:ColorName2'),
('CLIU', N'Danh mục đơn vị tính', 'SELECT * FROM CL_tblItemUM ORDER BY UMID', N'Mã:UMID;Tên đơn vị tính:UMName1;Tên tiếng Anh:UMName2'),
('CLIG', N'Danh mục nhóm hàng', 'SELECT * FROM CL_tblItemGrp ORDER BY ItemGrpID', N'Mã:ItemGrpID;Tên nhóm hàng:ItemGrpName1;Đvt:UMID1;Kho:StoreID;TK kho:IvmAcctID'),
('CLID', N'Danh mục dòng hàng', 'SELECT * FROM CL_tblItemSeries ORDER BY SeriesID', N'Mã:SeriesID;Tên dòng hàng:SeriesName1;Nhóm hàng:ItemGrpID;Đvt:UMID'),
('CLI', N'Danh mục hàng hóa vật tư', 'SELECT * FROM [z@OutputName_CL_prtItemList] ORDER BY ItemID', N'Mã hàng:ItemID;Tên hàng:ItemName1;Nhóm hàng:ItemGrpName;Đvt:UMID1;Kho:StoreID;TK kho:IvmAcctID'),
('CLIE', N'Danh mục lý do nhập xuất', 'SELECT * FROM CL_tblItemIEMode ORDER BY IEModeID', N'Mã:IEModeID;Tên lý do:IEModeName1;Nhập/xuất:iIEMode;Chứng từ:TransID'),
('CLHS', N'Danh mục giới tính', 'SELECT * FROM CL_tblSexList ORDER BY SexID', N'Mã:SexID;Tên:SexName1;Tên tiếng Anh:SexName2'),
('CLHM', N'Danh mục tình trạng hôn nhân', 'SELECT * FROM CL_tblMaritalList ORDER BY MaritalID', N'Mã:MaritalID;Tên:MaritalName1;Tên tiếng Anh:MaritalName2'),
('CLHR', N'Danh mục tôn giáo', 'SELECT * FROM CL_tblReligionList ORDER BY ReligionID', N'Mã:ReligionID;Tên:ReligionName1;Tên tiếng Anh:ReligionName2'),
('CLHE', N'Danh mục dân tộc', 'SELECT * FROM CL_tblEthnicList ORDER BY EthnicID', N'Mã:EthnicID;Tên:EthnicName1;Tên tiếng Anh:EthnicName2'),
('CLHJ', N'Danh mục chức danh công việc', 'SELECT * FROM CL_tblJobTitle ORDER BY JobTitleID', N'Mã:JobTitleID;Tên chức danh:JobTitleName1;Tên tiếng Anh:JobTitleName2'),
('CLHQ', N'Danh mục lý do nghỉ việc', 'SELECT * FROM CL_tblQuitList ORDER BY QuitID', N'Mã:QuitID;Tên lý do:QuitName1;Tên tiếng Anh:QuitName2'),
('CLHA', N'Danh mục trình độ học vấn', 'SELECT * FROM CL_tblAcademic ORDER BY AcademicID', N'Mã:AcademicID;Tên trình độ:AcademicName1;Tên tiếng Anh:AcademicName2'),
('CLHH', N'Danh mục bệnh viện', 'SELECT * FROM CL_tblHospitalList ORDER BY HospitalID', N'Mã:HospitalID;Tên bệnh viện:HospitalName;Tỉnh thành:ProvinceID'),
('CLW1', N'Danh mục quy tắc tạo mã', 'SELECT * FROM CL_tblAuto ORDER BY AutoID', N'Mã:AutoID;Tên quy tắc:AutoName1;Số nhóm:iGroup;Số ký tự:iChar'),
('CLIBAR', N'Tem mã vạch', 'SELECT * FROM [z@OutputName_CL_prtItemBar] ORDER BY Barcode, iCopy', N'Mã vạch:Barcode;Mã hàng:ItemID;Tên hàng:ItemName1;Đvt:UMID1;Màu:ColorID;Size:SizeID'),
('CLIPR', N'Thuộc tính sản phẩm', 'SELECT * FROM [z@OutputName_CL_prtItemProp] ORDER BY iRow', N'Mã hàng:ItemID;Tên hàng:ItemName1;Thuộc tính:ProperName;Giá trị:ValueID;Tên giá trị:ValueName1'),
('CLIR', N'Đăng ký sản phẩm', 'SELECT * FROM [z@OutputName_CL_spItemReg_Find] ORDER BY ItemID', N'Mã hàng:ItemID;Tên hàng:ItemName1;Số đăng ký:RegNo;Ngày đăng ký:RegDate1;Giá đăng ký:RegPrice;Giá bán:SellPrice');
-- Each template's columns, the i-th 'Head:Column' of its list, side by side across the page's 718.2 points.
CREATE TEMPORARY TABLE CL_tmpPrintCol AS
SELECT p.ReportID, n.i, LENGTH(p.Cols) - LENGTH(REPLACE(p.Cols, ';', '')) + 1 AS nCol,
       SUBSTRING_INDEX(SUBSTRING_INDEX(SUBSTRING_INDEX(p.Cols, ';', n.i), ';', -1), ':', 1) AS Head,
       SUBSTRING_INDEX(SUBSTRING_INDEX(p.Cols, ';', n.i), ':', -1) AS Col
  FROM CL_tmpPrint p JOIN (SELECT 1 AS i UNION ALL SELECT 2 UNION ALL SELECT 3 UNION ALL SELECT 4 UNION ALL SELECT 5 UNION ALL SELECT 6) n
    ON n.i <= LENGTH(p.Cols) - LENGTH(REPLACE(p.Cols, ';', '')) + 1;
INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow)
SELECT CONCAT('FR', p.ReportID, '01'), p.ReportID, p.ReportName, p.ReportID, UPPER(p.ReportName), p.ReportID, 'CL', CONCAT(p.ReportID, '.frx'),
       CONCAT('<?xml version="1.0" encoding="utf-8"?>\n<Report ReportInfo.Name="', p.ReportID, '">\n',
              '  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>\n  <ReportPage Name="Page1">\n',
              '    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="',
              UPPER(p.ReportName), '" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>\n',
              '    <ColumnHeaderBand Name="Head1" Top="32.35" Width="718.2" Height="18.9">',
              GROUP_CONCAT(CONCAT('<TextObject Name="h', c.i, '" Left="', ROUND((c.i - 1) * 718.2 / c.nCol, 1), '" Width="', ROUND(718.2 / c.nCol, 1),
                                  '" Height="18.9" Text="', c.Head, '" Font="Tahoma, 8pt, style=Bold"/>') ORDER BY c.i SEPARATOR ''),
              '</ColumnHeaderBand>\n    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">',
              GROUP_CONCAT(CONCAT('<TextObject Name="d', c.i, '" Left="', ROUND((c.i - 1) * 718.2 / c.nCol, 1), '" Width="', ROUND(718.2 / c.nCol, 1),
                                  '" Height="18.9" Text="[DT1.', c.Col, ']"/>') ORDER BY c.i SEPARATOR ''),
              '</DataBand>\n  </ReportPage>\n</Report>'), 1
  FROM CL_tmpPrint p JOIN CL_tmpPrintCol c ON c.ReportID = p.ReportID
 GROUP BY p.ReportID, p.ReportName;
INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot)
SELECT CONCAT('FR', p.ReportID, '01'), 'DT1', p.SQLQuery, 1 FROM CL_tmpPrint p;

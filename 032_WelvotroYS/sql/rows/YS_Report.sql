-- Start-up rows: the report templates of YS's print buttons (FR_tblFastReport by ReportID, with its data's query), each a
-- title and a table of the columns named below (field:caption:width, widths in px). YS_spTemplate writes them and goes.
DELIMITER //
CREATE PROCEDURE YS_spTemplate(IN MRowID VARCHAR(20), IN ReportID VARCHAR(20), IN Title VARCHAR(250), IN Query TEXT, IN Cols TEXT)
BEGIN
    DECLARE vHead TEXT DEFAULT ''; DECLARE vData TEXT DEFAULT ''; DECLARE vCol VARCHAR(200);
    DECLARE vLeft DECIMAL(9,2) DEFAULT 0; DECLARE vWidth DECIMAL(9,2); DECLARE i INT DEFAULT 1;
    WHILE i <= 1 + LENGTH(Cols) - LENGTH(REPLACE(Cols, ';', '')) DO
        SET vCol = SUBSTRING_INDEX(SUBSTRING_INDEX(Cols, ';', i), ';', -1);
        SET vWidth = SUBSTRING_INDEX(vCol, ':', -1);
        SET vHead = CONCAT(vHead, '      <TextObject Name="txtHead', i, '" Left="', vLeft, '" Width="', vWidth, '" Height="18.9" Text="',
                           SUBSTRING_INDEX(SUBSTRING_INDEX(vCol, ':', 2), ':', -1), '" Font="Tahoma, 8pt, style=Bold"/>\n');
        SET vData = CONCAT(vData, '      <TextObject Name="txtData', i, '" Left="', vLeft, '" Width="', vWidth, '" Height="18.9" Text="[DT1.',
                           SUBSTRING_INDEX(vCol, ':', 1), ']"/>\n');
        SET vLeft = vLeft + vWidth; SET i = i + 1;
    END WHILE;
    INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportTitle1, FolderName, FileName, FileSource, iRow) VALUES
    (MRowID, ReportID, Title, UPPER(Title), 'YS', CONCAT(MRowID, '.frx'), CONCAT('<?xml version="1.0" encoding="utf-8"?>\n<Report ReportInfo.Name="', MRowID,
     '">\n  <Dictionary>\n    <TableDataSource Name="DT1" ReferenceName="Data.DT1" DataType="System.Int32" Enabled="true"/>\n  </Dictionary>\n',
     '  <ReportPage Name="Page1">\n    <ReportTitleBand Name="ReportTitle1" Width="718.2" Height="28.35">\n      <TextObject Name="txtTitle" Width="718.2" ',
     'Height="28.35" Text="', UPPER(Title), '" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/>\n    </ReportTitleBand>\n',
     '    <ColumnHeaderBand Name="ColumnHeader1" Top="32.35" Width="718.2" Height="18.9">\n', vHead, '    </ColumnHeaderBand>\n',
     '    <DataBand Name="Data1" Top="55.25" Width="718.2" Height="18.9" DataSource="DT1">\n', vData, '    </DataBand>\n  </ReportPage>\n</Report>'), 1);
    INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES (MRowID, 'DT1', Query, 1);
END //
DELIMITER ;

CALL YS_spTemplate('FRYSC01', 'YSC', N'Danh mục màu', 'SELECT c.ColorID, c.ColorName1, c.ColorName2, c.Barcode FROM YS_tblColor c ORDER BY c.ColorID',
    N'ColorID:Mã màu:100;ColorName1:Tên màu:250;ColorName2:Tên tiếng Anh:250;Barcode:Mã vạch:110');
CALL YS_spTemplate('FRYSZ01', 'YSZ', N'Danh mục Size', 'SELECT s.SizeID, s.SizeName1, s.SizeName2, s.Barcode FROM YS_tblSize s ORDER BY s.SizeID',
    N'SizeID:Mã Size:100;SizeName1:Tên Size:250;SizeName2:Tên tiếng Anh:250;Barcode:Mã vạch:110');
CALL YS_spTemplate('FRYSI01', 'YSI', N'Danh mục hàng', 'SELECT i.ItemID, i.ItemName1, i.Material, i.UMname, i.Barcode FROM YS_tblItem i ORDER BY i.ItemID',
    N'ItemID:Mã hàng:100;ItemName1:Tên hàng:260;Material:Chất liệu:150;UMname:ĐVT:60;Barcode:Mã vạch:110');
CALL YS_spTemplate('FRYSS01', 'YSS', N'Danh mục kho', 'SELECT s.StoreID, s.StoreName1, s.StoreName2 FROM YS_tblStore s ORDER BY s.StoreID',
    N'StoreID:Mã kho:100;StoreName1:Tên kho:300;StoreName2:Tên tiếng Anh:300');
CALL YS_spTemplate('FRYSO01', 'YSO', N'Danh mục đối tượng', 'SELECT o.ObjectID, o.ObjectName1, o.Address1, o.Tel FROM YS_tblObject o ORDER BY o.ObjectID',
    N'ObjectID:Mã:100;ObjectName1:Tên đối tượng:240;Address1:Địa chỉ:270;Tel:Điện thoại:100');
CALL YS_spTemplate('FRYSB01', 'YSB1', N'Tem mã vạch', 'SELECT * FROM [z@OutputName_YS_prtBarcode1] ORDER BY Barcode',
    N'Barcode:Mã vạch:140;ItemID:Mã hàng:100;ItemName1:Tên hàng:240;ColorName1:Màu:120;SizeName1:Size:110');
CALL YS_spTemplate('FRYSB02', 'YSB2', N'Danh sách mã vạch', 'SELECT * FROM [z@OutputName_YS_prtBarcode1] ORDER BY ItemID, ColorID, SizeID',
    N'ItemID:Mã hàng:100;ItemName1:Tên hàng:240;ColorID:Màu:90;SizeID:Size:80;Barcode:Mã vạch:200');
CALL YS_spTemplate('FRYSP01', 'YSP1', N'Tem thùng', 'SELECT * FROM [z@OutputName_YS_prtPackage1] ORDER BY SONo, PONo, PackNo',
    N'PackID:Mã thùng:110;ObjectName1:Khách hàng:180;SONo:Số SO:80;PONo:Số PO:80;PackNo:Thùng số:60;QtyPair:Số đôi:60;KgNet:Net:60;KgGross:Gross:60');
CALL YS_spTemplate('FRYSP02', 'YSP2', N'Danh sách hàng trong thùng', 'SELECT * FROM [z@OutputName_YS_prtPackage2] ORDER BY PackID, ItemID, ColorID, SizeID',
    N'PackID:Mã thùng:110;ItemID:Mã hàng:90;ItemName1:Tên hàng:220;ColorID:Màu:70;SizeID:Size:60;QtyPair:Số đôi:60;NW:Net:50;GW:Gross:50');
CALL YS_spTemplate('FRYSK01', 'YSK1', N'Packing list', 'SELECT * FROM [z@OutputName_YS_prtPacking2] ORDER BY SONo, PONo, PackNo',
    N'InvoiceNo:Invoice:90;PackID:Mã thùng:110;SONo:Số SO:80;PONo:Số PO:80;PackNo:Thùng:50;QtyPair:Số đôi:60;KgNet:Net:60;KgGross:Gross:60;DimL:Dài:40;DimW:Rộng:40;DimH:Cao:40');
CALL YS_spTemplate('FRYSK02', 'YSK2', N'Invoice', 'SELECT * FROM [z@OutputName_YS_prtPacking3] ORDER BY ItemID, ColorID, SizeID',
    N'InvoiceNo:Invoice:90;ItemID:Mã hàng:90;ItemName1:Tên hàng:240;ColorID:Màu:70;SizeID:Size:60;QtyPair:Số đôi:70;KgNet:Net:60;KgGross:Gross:60');
CALL YS_spTemplate('FRYS101', 'YS1', N'Bảng kê nhập kho sản phẩm (hộp)', 'SELECT * FROM [z@OutputName_YS_tmp1Product1] ORDER BY StoreID, ScanDate, Barcode',
    N'StoreID:Kho:60;ScanDate:Ngày quét:120;Barcode:Mã vạch:110;ItemID:Mã hàng:90;ItemName1:Tên hàng:200;ColorID:Màu:60;SizeID:Size:50;QtyBox:Số hộp:50');
CALL YS_spTemplate('FRYS201', 'YS2', N'Bảng kê xuất kho sản phẩm (hộp)', 'SELECT * FROM [z@OutputName_YS_tmp2Product1] ORDER BY StoreID, ScanDate, Barcode',
    N'StoreID:Kho:60;ScanDate:Ngày quét:120;Barcode:Mã vạch:110;ItemID:Mã hàng:90;ItemName1:Tên hàng:200;ColorID:Màu:60;SizeID:Size:50;QtyBox:Số hộp:50');
CALL YS_spTemplate('FRYS301', 'YS3', N'Bảng kê nhập đóng gói (thùng)', 'SELECT * FROM [z@OutputName_YS_tmp3Package1] ORDER BY StoreID, ScanDate, PackNo',
    N'StoreID:Kho:60;ScanDate:Ngày quét:120;PackID:Mã thùng:110;ObjectName1:Khách hàng:160;SONo:Số SO:80;PONo:Số PO:80;PackNo:Thùng:50;QtyPair:Số đôi:60');
CALL YS_spTemplate('FRYS401', 'YS4', N'Bảng kê xuất đóng gói (thùng)', 'SELECT * FROM [z@OutputName_YS_tmp4Package1] ORDER BY StoreID, ScanDate, PackNo',
    N'StoreID:Kho:60;ScanDate:Ngày quét:120;PackID:Mã thùng:110;ObjectName1:Khách hàng:160;SONo:Số SO:80;PONo:Số PO:80;PackNo:Thùng:50;QtyPair:Số đôi:60');
CALL YS_spTemplate('FRYS501', 'YS5', N'Bảng kê Packing list', 'SELECT * FROM [z@OutputName_YS_tmp5Packing1] ORDER BY InvoiceNo, PackingID, PackNo',
    N'InvoiceNo:Invoice:90;ObjectName1:Khách hàng:160;PackID:Mã thùng:110;SONo:Số SO:80;PONo:Số PO:80;PackNo:Thùng:50;QtyPair:Số đôi:60;KgGross:Gross:60');
CALL YS_spTemplate('FRYS601', 'YS6', N'Báo cáo tồn kho thành phẩm (thùng)', 'SELECT * FROM [z@OutputName_YS_tmp6Package1] ORDER BY StoreID, SONo, PONo, PackNo',
    N'StoreID:Kho:60;PackID:Mã thùng:110;ObjectName1:Khách hàng:170;SONo:Số SO:80;PONo:Số PO:80;PackNo:Thùng:50;QtyPair:Số đôi:60;DateIn:Ngày nhập:100');
CALL YS_spTemplate('FRYS801', 'YS8', N'Bảng kê hàng chưa nhập kho (thùng)', 'SELECT * FROM [z@OutputName_YS_tmp8Package1] ORDER BY SONo, PONo, PackNo',
    N'PackID:Mã thùng:110;ObjectName1:Khách hàng:180;SONo:Số SO:80;PONo:Số PO:80;PackNo:Thùng:50;QtyPair:Số đôi:60;KgGross:Gross:60;CreatedDate:Ngày đóng:100');
CALL YS_spTemplate('FRYSZ101', 'YSZ1', N'Tổng hợp giao hàng theo đơn (thùng)', 'SELECT * FROM [z@OutputName_YS_tmpZDelivery1] ORDER BY ObjectID, SONo, PONo',
    N'ObjectName1:Khách hàng:170;SONo:Số SO:80;PONo:Số PO:80;QtyPack:Đóng gói:65;QtyIn:Nhập kho:65;QtyOut:Xuất kho:65;QtyStock:Tồn kho:65;QtyLeft:Chưa giao:65');
CALL YS_spTemplate('FRYSZ201', 'YSZ2', N'Tổng hợp nhập xuất tồn sản phẩm (đôi)', 'SELECT * FROM [z@OutputName_YS_tmpZProduct1] ORDER BY ItemID, ColorID, SizeID',
    N'ItemID:Mã hàng:90;ItemName1:Tên hàng:220;ColorID:Màu:60;SizeID:Size:50;QtyOpen:Đầu kỳ:70;QtyIn:Nhập:70;QtyOut:Xuất:70;QtyClose:Cuối kỳ:70');
CALL YS_spTemplate('FRYSZ301', 'YSZ3', N'Tổng hợp vật tư đóng gói (thùng)', 'SELECT * FROM [z@OutputName_YS_tmpZMaterial1] ORDER BY DimL, DimW, DimH',
    N'DimL:Dài (cm):100;DimW:Rộng (cm):100;DimH:Cao (cm):100;QtyPack:Số thùng:100;KgBag:Trọng lượng thùng:150');
DROP PROCEDURE YS_spTemplate;

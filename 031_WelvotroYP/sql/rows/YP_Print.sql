-- Start-up rows: the reports' prints (FR_tblFastReport, ReportID = menu code, MRowID 'FR<code>01'), each a plain template over the
-- table that its procedure writes, z<OutputName>_YP_tmp<name>: a title, the column headers and one data band. Written through a
-- helper that is dropped again: Cols lists 'Field:Caption' or 'Field:Caption:R' (right-aligned), comma-separated. YPVW's tickets
-- (SS_prtWeighing) are printed by their ReportID from its print window and, weighed in or out, straight from the MRowID it names.
DELIMITER //
CREATE FUNCTION YP_fnRowsBand(Cols TEXT, DT VARCHAR(5), Top DECIMAL(8, 2)) RETURNS TEXT DETERMINISTIC
BEGIN
    DECLARE i INT DEFAULT 1;
    DECLARE n INT DEFAULT 1 + LENGTH(Cols) - LENGTH(REPLACE(Cols, ',', ''));
    DECLARE w DECIMAL(6, 1) DEFAULT ROUND(718.2 / n, 1);
    DECLARE tok, fld, cap, al, heads, datas TEXT DEFAULT '';
    WHILE i <= n DO
        SET tok = TRIM(SUBSTRING_INDEX(SUBSTRING_INDEX(Cols, ',', i), ',', -1));
        SET fld = SUBSTRING_INDEX(tok, ':', 1);
        SET cap = SUBSTRING_INDEX(SUBSTRING_INDEX(tok, ':', 2), ':', -1);
        SET al = IF(LENGTH(tok) - LENGTH(REPLACE(tok, ':', '')) = 2, ' HorzAlign="Right"', '');
        SET heads = CONCAT(heads, '<TextObject Name="', DT, 'h', i, '" Left="', (i - 1) * w, '" Width="', w, '" Height="18.9" Text="', cap, '"', al,
                           ' Font="Tahoma, 8pt, style=Bold"/>');
        SET datas = CONCAT(datas, '<TextObject Name="', DT, 'd', i, '" Left="', (i - 1) * w, '" Width="', w, '" Height="18.9" Text="[', DT, '.', fld, ']"', al, '/>');
        SET i = i + 1;
    END WHILE;
    RETURN CONCAT('    <ColumnHeaderBand Name="Head', DT, '" Top="', Top, '" Width="718.2" Height="18.9">', heads, '</ColumnHeaderBand>\n',
        '    <DataBand Name="Data', DT, '" Top="', Top + 22.9, '" Width="718.2" Height="18.9" DataSource="', DT, '">', datas, '</DataBand>\n');
END //
CREATE PROCEDURE YP_spRowsPrint(IN ReportID VARCHAR(20), IN Title VARCHAR(250), IN SQLQuery TEXT, IN Cols TEXT)
BEGIN
    INSERT INTO FR_tblFastReport (MRowID, ReportID, ReportName1, ReportName2, ReportTitle1, ReportTitle2, FolderName, FileName, FileSource, iRow)
    VALUES (CONCAT('FR', ReportID, '01'), ReportID, Title, ReportID, UPPER(Title), ReportID, 'YP', CONCAT(ReportID, '.frx'), CONCAT(
        '<?xml version="1.0" encoding="utf-8"?>\n<Report ReportInfo.Name="', ReportID, '">\n',
        '  <Dictionary><TableDataSource Name="DT1" ReferenceName="Data.DT1" Enabled="true"/></Dictionary>\n  <ReportPage Name="Page1">\n',
        '    <ReportTitleBand Name="Title1" Width="718.2" Height="28.35"><TextObject Name="t1" Width="718.2" Height="28.35" Text="', UPPER(Title),
        '" HorzAlign="Center" Font="Tahoma, 12pt, style=Bold"/></ReportTitleBand>\n', YP_fnRowsBand(Cols, 'DT1', 32.35), '  </ReportPage>\n</Report>'), 1);
    INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES (CONCAT('FR', ReportID, '01'), 'DT1', SQLQuery, 1);
END //
-- A second table (DT2) printed below the first one's rows.
CREATE PROCEDURE YP_spRowsPrint2(IN ReportID VARCHAR(20), IN SQLQuery TEXT, IN Cols TEXT)
BEGIN
    UPDATE FR_tblFastReport f
       SET f.FileSource = REPLACE(REPLACE(f.FileSource, '</Dictionary>', '<TableDataSource Name="DT2" ReferenceName="Data.DT2" Enabled="true"/></Dictionary>'),
                                  '  </ReportPage>', CONCAT(YP_fnRowsBand(Cols, 'DT2', 78.15), '  </ReportPage>'))
     WHERE f.MRowID = CONCAT('FR', ReportID, '01');
    INSERT INTO FR_tblFastReportSQL (MRowID, DataID, SQLQuery, IsPivot) VALUES (CONCAT('FR', ReportID, '01'), 'DT2', SQLQuery, 0);
END //
DELIMITER ;

-- The production reports' machine lines (YP_spRptWork): the period's (32), the day's (31), the identity list (YPE33), the comparison
-- (YPE38), the products' wage check (38) and the quantity check (YPZ82).
SET @Work = 'WorkDate:Ngày,ShiftSub:Ca,MachineID:Máy,MachineName1:Tên máy,ItemID:Mã hàng,ItemName1:Tên hàng,UMID1:ĐVT,QtyUM1IV:SL nhập kho:R,AdjQty1:Điều chỉnh:R,SalaQty1:SL tính lương:R,HourRun:Giờ chạy:R';
CALL YP_spRowsPrint('YPY32', N'Báo cáo sản xuất: Sợi', 'SELECT * FROM [z@OutputName_YP_tmp32Yarn1] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPW31', N'Lịch sản xuất: Máy dệt', 'SELECT * FROM [z@OutputName_YP_tmp31Weave1] ORDER BY MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint2('YPW31', 'SELECT * FROM [z@OutputName_YP_tmp31Weave2] ORDER BY ShiftSub, EmpID',
    'ShiftSub:Ca,ProdLineID:Dây chuyền,MachineID:Máy,EmpID:Mã NV,EmpName:Họ tên,KindID:Loại công,StepID:Công đoạn,SalaHour:Giờ công:R');
CALL YP_spRowsPrint('YPW32', N'Báo cáo sản xuất: Dệt', 'SELECT * FROM [z@OutputName_YP_tmp32Weave1] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPC32', N'Báo cáo sản xuất: Tráng ghép', 'SELECT * FROM [z@OutputName_YP_tmp32Coated1] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPF32', N'Báo cáo sản xuất: In flexo', 'SELECT * FROM [z@OutputName_YP_tmp32Flexo1] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPM31', N'Lịch sản xuất: In màng', 'SELECT * FROM [z@OutputName_YP_tmp31Mbrane] ORDER BY MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPP31', N'Lịch chạy sản xuất: Đóng gói', 'SELECT * FROM [z@OutputName_YP_tmp31Package] ORDER BY MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPE33', N'Bảng kê mã định danh', 'SELECT * FROM [z@OutputName_YP_tmp33Ended1] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPE38', N'Đối chiếu báo cáo sản xuất', 'SELECT * FROM [z@OutputName_YP_tmp38Ended1] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPY38', N'Kiểm tra công sản phẩm', 'SELECT * FROM [z@OutputName_YP_tmp38Group] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPC38', N'Kiểm tra công sản phẩm', 'SELECT * FROM [z@OutputName_YP_tmp38Group] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPF38', N'Kiểm tra công sản phẩm', 'SELECT * FROM [z@OutputName_YP_tmp38Group] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPM38', N'Kiểm tra công sản phẩm', 'SELECT * FROM [z@OutputName_YP_tmp38Group] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPR38', N'Kiểm tra công sản phẩm', 'SELECT * FROM [z@OutputName_YP_tmp38Group] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPZ82', N'Kiểm tra sản lượng', 'SELECT * FROM [z@OutputName_YP_tmp82General1] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);

-- The day's machine lines (31 of the other lines), the period's (32 of the other lines) and every line's (YPZ81).
CALL YP_spRowsPrint('YPY31', N'Lịch sản xuất: Sợi', 'SELECT * FROM [z@OutputName_YP_tmp31Yarn] ORDER BY MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPC31', N'Lịch sản xuất: Tráng ghép', 'SELECT * FROM [z@OutputName_YP_tmp31Coated] ORDER BY MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPF31', N'Lịch sản xuất: In flexo', 'SELECT * FROM [z@OutputName_YP_tmp31Flexo] ORDER BY MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPS31', N'Lịch sản xuất: Hàng cắt, lộn và PE', 'SELECT * FROM [z@OutputName_YP_tmp31Split] ORDER BY MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPE31', N'Lịch sản xuất: Hoàn tất', 'SELECT * FROM [z@OutputName_YP_tmp31Ended] ORDER BY MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPR31', N'Lịch sản xuất: Tái chế', 'SELECT * FROM [z@OutputName_YP_tmp31Recycle] ORDER BY MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPM32', N'Báo cáo sản xuất: In màng', 'SELECT * FROM [z@OutputName_YP_tmp32Mbrane1] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPS32', N'Báo cáo sản xuất: Hàng cắt, lộn và PE', 'SELECT * FROM [z@OutputName_YP_tmp32Split1] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPE32', N'Báo cáo sản xuất: Hoàn tất', 'SELECT * FROM [z@OutputName_YP_tmp32Ended1] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPP32', N'Báo cáo sản xuất: Đóng gói', 'SELECT * FROM [z@OutputName_YP_tmp32Package1] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPR32', N'Báo cáo sản xuất: Tái chế', 'SELECT * FROM [z@OutputName_YP_tmp32Recycle1] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);
CALL YP_spRowsPrint('YPZ81', N'Báo cáo sản xuất tổng hợp', 'SELECT * FROM [z@OutputName_YP_tmp81General2] ORDER BY WorkDate, MachineID, ShiftSub, ItemID', @Work);

-- The wage by worker (33) and by worker and day (YPE39).
SET @Sum = 'DepartID:Bộ phận,DepartName:Tên bộ phận,EmpID:Mã NV,EmpName:Họ tên,SalaQty:SL tính lương:R,SalaHour:Giờ công:R,SalaAmt:Tiền lương:R';
CALL YP_spRowsPrint('YPY33', N'Kiểm công tính lương', 'SELECT * FROM [z@OutputName_YP_tmp33Group] ORDER BY DepartID, EmpID', @Sum);
CALL YP_spRowsPrint('YPC33', N'Kiểm công tính lương', 'SELECT * FROM [z@OutputName_YP_tmp33Group] ORDER BY DepartID, EmpID', @Sum);
CALL YP_spRowsPrint('YPF33', N'Kiểm công tính lương', 'SELECT * FROM [z@OutputName_YP_tmp33Group] ORDER BY DepartID, EmpID', @Sum);
CALL YP_spRowsPrint('YPM33', N'Kiểm công tính lương', 'SELECT * FROM [z@OutputName_YP_tmp33Group] ORDER BY DepartID, EmpID', @Sum);
CALL YP_spRowsPrint('YPR33', N'Kiểm công tính lương', 'SELECT * FROM [z@OutputName_YP_tmp33Group] ORDER BY DepartID, EmpID', @Sum);
CALL YP_spRowsPrint('YPE39', N'Báo cáo tổng lương: Hoàn tất', 'SELECT * FROM [z@OutputName_YP_tmp39Weave] ORDER BY DepartID, EmpID, WorkDate', CONCAT('WorkDate:Ngày,', @Sum));

-- The wage by worker and day of the other lines (39).
SET @Day = CONCAT('WorkDate:Ngày,', @Sum);
CALL YP_spRowsPrint('YPY39', N'Báo cáo tổng lương', 'SELECT * FROM [z@OutputName_YP_tmp39Group] ORDER BY DepartID, EmpID, WorkDate', @Day);
CALL YP_spRowsPrint('YPC39', N'Báo cáo tổng lương', 'SELECT * FROM [z@OutputName_YP_tmp39Group] ORDER BY DepartID, EmpID, WorkDate', @Day);
CALL YP_spRowsPrint('YPF39', N'Báo cáo tổng lương', 'SELECT * FROM [z@OutputName_YP_tmp39Group] ORDER BY DepartID, EmpID, WorkDate', @Day);
CALL YP_spRowsPrint('YPM39', N'Báo cáo tổng lương', 'SELECT * FROM [z@OutputName_YP_tmp39Group] ORDER BY DepartID, EmpID, WorkDate', @Day);
CALL YP_spRowsPrint('YPR39', N'Báo cáo tổng lương', 'SELECT * FROM [z@OutputName_YP_tmp39Group] ORDER BY DepartID, EmpID, WorkDate', @Day);
CALL YP_spRowsPrint('YPW39', N'Báo cáo tổng lương: Dệt', 'SELECT * FROM [z@OutputName_YP_tmp39Weave] ORDER BY DepartID, EmpID, WorkDate', @Day);
CALL YP_spRowsPrint('YPS39', N'Báo cáo tổng lương: Hàng cắt, lộn và PE', 'SELECT * FROM [z@OutputName_YP_tmp39Weave] ORDER BY DepartID, EmpID, WorkDate', @Day);
CALL YP_spRowsPrint('YPP39', N'Báo cáo tổng lương: Đóng gói', 'SELECT * FROM [z@OutputName_YP_tmp39Weave] ORDER BY DepartID, EmpID, WorkDate', @Day);

-- The wage by worker, day and machine line (36, YPW44, YPZ83).
SET @Wage = 'WorkDate:Ngày,ShiftSub:Ca,MachineID:Máy,ItemID:Mã hàng,ItemName1:Tên hàng,EmpID:Mã NV,EmpName:Họ tên,SalaQty:SL tính lương:R,Price:Đơn giá:R,SalaHour:Giờ công:R,SalaAmt:Tiền lương:R';
CALL YP_spRowsPrint('YPW36', N'Báo cáo chi tiết lương SX (Dệt)', 'SELECT * FROM [z@OutputName_YP_tmp36Weave] ORDER BY WorkDate, EmpID, MachineID', @Wage);
CALL YP_spRowsPrint('YPW44', N'Báo cáo tổng hợp lương SX (Dệt)', 'SELECT * FROM [z@OutputName_YP_tmp44Weave] ORDER BY WorkDate, EmpID, MachineID', @Wage);
CALL YP_spRowsPrint('YPS36', N'Báo cáo lương sản xuất: Hàng cắt, lộn và PE', 'SELECT * FROM [z@OutputName_YP_tmp36Split1] ORDER BY WorkDate, EmpID, MachineID', @Wage);
CALL YP_spRowsPrint('YPE36', N'Báo cáo lương sản xuất: Hoàn tất', 'SELECT * FROM [z@OutputName_YP_tmp36Ended1] ORDER BY WorkDate, EmpID, MachineID', @Wage);
CALL YP_spRowsPrint('YPP36', N'Báo cáo lương sản xuất: Đóng gói', 'SELECT * FROM [z@OutputName_YP_tmp36Package1] ORDER BY WorkDate, EmpID, MachineID', @Wage);
CALL YP_spRowsPrint('YPZ83', N'Báo cáo lương tổng hợp', 'SELECT * FROM [z@OutputName_YP_tmp83General] ORDER BY WorkDate, EmpID, MachineID', @Wage);

CALL YP_spRowsPrint('YPY36', N'Báo cáo chi tiết lương SX', 'SELECT * FROM [z@OutputName_YP_tmp36Group] ORDER BY WorkDate, EmpID, MachineID', @Wage);
CALL YP_spRowsPrint('YPC36', N'Báo cáo chi tiết lương SX', 'SELECT * FROM [z@OutputName_YP_tmp36Group] ORDER BY WorkDate, EmpID, MachineID', @Wage);
CALL YP_spRowsPrint('YPF36', N'Báo cáo chi tiết lương SX', 'SELECT * FROM [z@OutputName_YP_tmp36Group] ORDER BY WorkDate, EmpID, MachineID', @Wage);
CALL YP_spRowsPrint('YPM36', N'Báo cáo chi tiết lương SX', 'SELECT * FROM [z@OutputName_YP_tmp36Group] ORDER BY WorkDate, EmpID, MachineID', @Wage);
CALL YP_spRowsPrint('YPR36', N'Báo cáo chi tiết lương SX', 'SELECT * FROM [z@OutputName_YP_tmp36Group] ORDER BY WorkDate, EmpID, MachineID', @Wage);

-- The other work sheets' lines and workers (37).
SET @Other = 'WorkDate:Ngày,ShiftSub:Ca,DepartID:Bộ phận,MachineID:Máy,ItemID:Mã hàng,ItemName1:Tên hàng,StepID:Công đoạn,SalaQty:SL tính lương:R,EmpID:Mã NV,EmpName:Họ tên,EmpHour:Giờ công:R';
CALL YP_spRowsPrint('YPY37', N'Bảng kê công việc khác', 'SELECT * FROM [z@OutputName_YP_tmp37Other] ORDER BY WorkDate, DepartID, MachineID, EmpID', @Other);
CALL YP_spRowsPrint('YPW37', N'Bảng kê công việc khác', 'SELECT * FROM [z@OutputName_YP_tmp37Other] ORDER BY WorkDate, DepartID, MachineID, EmpID', @Other);
CALL YP_spRowsPrint('YPC37', N'Bảng kê công việc khác', 'SELECT * FROM [z@OutputName_YP_tmp37Other] ORDER BY WorkDate, DepartID, MachineID, EmpID', @Other);
CALL YP_spRowsPrint('YPF37', N'Bảng kê công việc khác', 'SELECT * FROM [z@OutputName_YP_tmp37Other] ORDER BY WorkDate, DepartID, MachineID, EmpID', @Other);
CALL YP_spRowsPrint('YPM37', N'Bảng kê công việc khác', 'SELECT * FROM [z@OutputName_YP_tmp37Other] ORDER BY WorkDate, DepartID, MachineID, EmpID', @Other);
CALL YP_spRowsPrint('YPS37', N'Bảng kê công việc khác', 'SELECT * FROM [z@OutputName_YP_tmp37Other] ORDER BY WorkDate, DepartID, MachineID, EmpID', @Other);
CALL YP_spRowsPrint('YPE37', N'Bảng kê công việc khác', 'SELECT * FROM [z@OutputName_YP_tmp37Other] ORDER BY WorkDate, DepartID, MachineID, EmpID', @Other);
CALL YP_spRowsPrint('YPP37', N'Bảng kê công việc khác', 'SELECT * FROM [z@OutputName_YP_tmp37Other] ORDER BY WorkDate, DepartID, MachineID, EmpID', @Other);
CALL YP_spRowsPrint('YPR37', N'Bảng kê công việc khác', 'SELECT * FROM [z@OutputName_YP_tmp37Other] ORDER BY WorkDate, DepartID, MachineID, EmpID', @Other);

-- The wage rates in force (34).
SET @Rate = 'DepartID:Bộ phận,DepartName:Tên bộ phận,ApplyDate:Ngày áp dụng,ModelID:Kiểu máy,ProdLineID:Dây chuyền,MachineID:Máy,KindID:Loại,EmpID:Mã NV,EmpName:Họ tên,EmpRate:Hệ số:R';
CALL YP_spRowsPrint('YPY34', N'Bảng kê hệ số lương', 'SELECT * FROM [z@OutputName_YP_tmp34Rate] ORDER BY DepartID, ModelID, ProdLineID, MachineID, EmpID', @Rate);
CALL YP_spRowsPrint('YPW34', N'Bảng kê hệ số lương', 'SELECT * FROM [z@OutputName_YP_tmp34Rate] ORDER BY DepartID, ModelID, ProdLineID, MachineID, EmpID', @Rate);
CALL YP_spRowsPrint('YPC34', N'Bảng kê hệ số lương', 'SELECT * FROM [z@OutputName_YP_tmp34Rate] ORDER BY DepartID, ModelID, ProdLineID, MachineID, EmpID', @Rate);
CALL YP_spRowsPrint('YPF34', N'Bảng kê hệ số lương', 'SELECT * FROM [z@OutputName_YP_tmp34Rate] ORDER BY DepartID, ModelID, ProdLineID, MachineID, EmpID', @Rate);
CALL YP_spRowsPrint('YPM34', N'Bảng kê hệ số lương', 'SELECT * FROM [z@OutputName_YP_tmp34Rate] ORDER BY DepartID, ModelID, ProdLineID, MachineID, EmpID', @Rate);
CALL YP_spRowsPrint('YPS34', N'Bảng kê hệ số lương', 'SELECT * FROM [z@OutputName_YP_tmp34Rate] ORDER BY DepartID, ModelID, ProdLineID, MachineID, EmpID', @Rate);
CALL YP_spRowsPrint('YPE34', N'Bảng kê hệ số lương', 'SELECT * FROM [z@OutputName_YP_tmp34Rate] ORDER BY DepartID, ModelID, ProdLineID, MachineID, EmpID', @Rate);
CALL YP_spRowsPrint('YPP34', N'Bảng kê hệ số lương', 'SELECT * FROM [z@OutputName_YP_tmp34Rate] ORDER BY DepartID, ModelID, ProdLineID, MachineID, EmpID', @Rate);
CALL YP_spRowsPrint('YPR34', N'Bảng kê hệ số lương', 'SELECT * FROM [z@OutputName_YP_tmp34Rate] ORDER BY DepartID, ModelID, ProdLineID, MachineID, EmpID', @Rate);

-- The wage prices in force (35).
SET @Price = 'ApplyDate:Ngày áp dụng,ModelID:Kiểu máy,ProdLineID:Dây chuyền,MachineID:Máy,MachineName1:Tên máy,KindID:Loại,SeriesID:Series,ItemID:Mã hàng,StepID:Công đoạn,UMID:ĐVT,PriceStd:Đơn giá chuẩn:R,PriceRate:Hệ số:R,PriceOver:Đơn giá vượt:R';
CALL YP_spRowsPrint('YPY35', N'Bảng kê đơn giá tính lương', 'SELECT * FROM [z@OutputName_YP_tmp35Price] ORDER BY ModelID, MachineID, ItemID', @Price);
CALL YP_spRowsPrint('YPW35', N'Bảng kê đơn giá tính lương', 'SELECT * FROM [z@OutputName_YP_tmp35Price] ORDER BY ModelID, MachineID, ItemID', @Price);
CALL YP_spRowsPrint('YPC35', N'Bảng kê đơn giá tính lương', 'SELECT * FROM [z@OutputName_YP_tmp35Price] ORDER BY ModelID, MachineID, ItemID', @Price);
CALL YP_spRowsPrint('YPF35', N'Bảng kê đơn giá tính lương', 'SELECT * FROM [z@OutputName_YP_tmp35Price] ORDER BY ModelID, MachineID, ItemID', @Price);
CALL YP_spRowsPrint('YPM35', N'Bảng kê đơn giá tính lương', 'SELECT * FROM [z@OutputName_YP_tmp35Price] ORDER BY ModelID, MachineID, ItemID', @Price);
CALL YP_spRowsPrint('YPS35', N'Bảng kê đơn giá tính lương', 'SELECT * FROM [z@OutputName_YP_tmp35Price] ORDER BY ModelID, MachineID, ItemID', @Price);
CALL YP_spRowsPrint('YPE35', N'Bảng kê đơn giá tính lương', 'SELECT * FROM [z@OutputName_YP_tmp35Price] ORDER BY ModelID, MachineID, ItemID', @Price);
CALL YP_spRowsPrint('YPP35', N'Bảng kê đơn giá tính lương', 'SELECT * FROM [z@OutputName_YP_tmp35Price] ORDER BY ModelID, MachineID, ItemID', @Price);
CALL YP_spRowsPrint('YPR35', N'Bảng kê đơn giá tính lương', 'SELECT * FROM [z@OutputName_YP_tmp35Price] ORDER BY ModelID, MachineID, ItemID', @Price);

-- What waits for the next stage (61, YPZ91 what production owes: the order lines by stage; 62 the plans by stage) and for the
-- stage before (YPW63).
SET @Plan = 'ObjectName1:Khách hàng,SOID:Đơn bán,OrderID:Lệnh SX,StageID:Công đoạn,ItemID:Mã hàng,ItemName1:Tên hàng,QtyOrder:SL đặt:R,QtySche:SL kế hoạch:R,QtyDone:SL đã làm:R,QtyLeft:SL còn:R';
CALL YP_spRowsPrint('YPW61', N'Hàng chờ công đoạn sau (1)', 'SELECT * FROM [z@OutputName_YP_tmp61General2] ORDER BY ObjectID, OrderID, RItemID, StageID, FItemID', @Plan);
CALL YP_spRowsPrint('YPC61', N'Hàng chờ công đoạn sau (1)', 'SELECT * FROM [z@OutputName_YP_tmp61General2] ORDER BY ObjectID, OrderID, RItemID, StageID, FItemID', @Plan);
CALL YP_spRowsPrint('YPF61', N'Hàng chờ công đoạn sau (1)', 'SELECT * FROM [z@OutputName_YP_tmp61General2] ORDER BY ObjectID, OrderID, RItemID, StageID, FItemID', @Plan);
CALL YP_spRowsPrint('YPM61', N'Hàng chờ công đoạn sau (1)', 'SELECT * FROM [z@OutputName_YP_tmp61General2] ORDER BY ObjectID, OrderID, RItemID, StageID, FItemID', @Plan);
CALL YP_spRowsPrint('YPS61', N'Hàng chờ công đoạn sau (1)', 'SELECT * FROM [z@OutputName_YP_tmp61General2] ORDER BY ObjectID, OrderID, RItemID, StageID, FItemID', @Plan);
CALL YP_spRowsPrint('YPZ91', N'Tình hình nợ sản xuất', 'SELECT * FROM [z@OutputName_YP_tmp91General2] ORDER BY ObjectID, OrderID, RItemID, StageID, ItemID', @Plan);
SET @Sche = 'StageID:Công đoạn,WorkDate:Ngày,ShiftCode:Ca,MachineID:Máy,OrderID:Lệnh SX,ItemID:Mã hàng,ItemName1:Tên hàng,QtyOrder:SL đặt:R,QtySche:SL kế hoạch:R,QtyDone:SL đã làm:R,Remark:Ghi chú';
CALL YP_spRowsPrint('YPW62', N'Hàng chờ công đoạn sau (2)', 'SELECT * FROM [z@OutputName_YP_tmp62General2] ORDER BY StageID, OrderID, ItemID', @Sche);
CALL YP_spRowsPrint('YPC62', N'Hàng chờ công đoạn sau (2)', 'SELECT * FROM [z@OutputName_YP_tmp62General2] ORDER BY StageID, OrderID, ItemID', @Sche);
CALL YP_spRowsPrint('YPF62', N'Hàng chờ công đoạn sau (2)', 'SELECT * FROM [z@OutputName_YP_tmp62General2] ORDER BY StageID, OrderID, ItemID', @Sche);
CALL YP_spRowsPrint('YPM62', N'Hàng chờ công đoạn sau (2)', 'SELECT * FROM [z@OutputName_YP_tmp62General2] ORDER BY StageID, OrderID, ItemID', @Sche);
CALL YP_spRowsPrint('YPS62', N'Hàng chờ công đoạn sau (2)', 'SELECT * FROM [z@OutputName_YP_tmp62General2] ORDER BY StageID, OrderID, ItemID', @Sche);
CALL YP_spRowsPrint('YPW63', N'Hàng đợi công đoạn trước', 'SELECT * FROM [z@OutputName_YP_tmp63General] ORDER BY OrderID, ItemID',
    'OrderID:Lệnh SX,ItemID:Mã hàng,ItemName1:Tên hàng,QtyOrder:SL đặt:R,QtySche:SL kế hoạch:R,QtyLeft:SL còn:R');

-- What the coating line still owes of the open production orders (41-43).
SET @Owed = 'OrderID:Lệnh SX,OrderDate:Ngày lệnh,ItemID:Mã hàng,ItemName1:Tên hàng,QtyOrder:SL đặt:R,QtyDone:SL đã làm:R,QtyOwed:SL còn nợ:R';
CALL YP_spRowsPrint('YPC41', N'Tình hình nợ sản xuất: Tráng ghép (1)', 'SELECT * FROM [z@OutputName_YP_tmp41Coated] ORDER BY OrderDate, OrderID, ItemID', @Owed);
CALL YP_spRowsPrint('YPC42', N'Tình hình nợ sản xuất: Tráng ghép (2)', 'SELECT * FROM [z@OutputName_YP_tmp42Coated] ORDER BY OrderDate, OrderID, ItemID', @Owed);
CALL YP_spRowsPrint('YPC43', N'Tình hình nợ sản xuất: Tráng ghép (3)', 'SELECT * FROM [z@OutputName_YP_tmp43Coated] ORDER BY OrderDate, OrderID, ItemID', @Owed);

-- The containers' packing lists: packages weighed once (YPP71), pallets and packages (YPP72), the sum by order and item (YPP73).
CALL YP_spRowsPrint('YPP71', N'Bảng kê đóng Cont hàng cân 1 lần', 'SELECT * FROM [z@OutputName_YP_tmp71Packing1] ORDER BY PackNo',
    'PackNo:Số kiện:R,IdentityID:Mã định danh,ContNo:Số Cont,OrderID:Đơn hàng,ItemID:Mã hàng,ItemName1:Tên hàng,QtyUM1:SL (1):R,QtyUM2:SL (2):R,KgNet:Kg tịnh:R,KgGross:Kg tổng:R');
CALL YP_spRowsPrint('YPP72', N'Bảng kê đóng Cont hàng cân 2 lần', 'SELECT * FROM [z@OutputName_YP_tmp72Packing1] ORDER BY PackNo',
    'PackNo:Số kiện:R,IdentityID:Mã định danh,ContNo:Số Cont,OrderID:Đơn hàng,ItemID:Mã hàng,ItemName1:Tên hàng,PackCount:Số gói:R,QtyUM1:SL (1):R,KgNet:Kg tịnh:R,KgGross:Kg tổng:R');
CALL YP_spRowsPrint('YPP73', N'Bảng tổng hợp đóng Cont', 'SELECT * FROM [z@OutputName_YP_tmp73Packing1] ORDER BY ContNo, OrderID, ItemID',
    'ContNo:Số Cont,ContType:Loại Cont,ObjectName1:Khách hàng,OrderID:Đơn hàng,ItemID:Mã hàng,ItemName1:Tên hàng,PackCount:Số kiện:R,PalletCount:Số pallet:R,QtyUM1:SL (1):R,KgNet:Kg tịnh:R,KgGross:Kg tổng:R');

-- The trucks' deliveries (YPV41).
CALL YP_spRowsPrint('YPV41', N'Báo cáo xe vận chuyển', 'SELECT * FROM [z@OutputName_YP_tmp41Truck1] ORDER BY DevDate, DevTruckID, DevShipNo, EntryID',
    'DevDate:Ngày giao,DevTruckID:Xe,DevShipNo:Chuyến,EntryID:Phiếu,ObjectName1:Khách hàng,ItemID:Mã hàng,ItemName1:Tên hàng,QtyUM1:SL (1):R,QtyUM2:SL (2):R,DevAddr:Nơi giao');

-- The delivery orders' prints (YPVR): the day's delivery orders (YPVR1, the print bar's Grid button) and a trip's dispatch order
-- (YPVR2, the action bar's Print), both over the lines the screen loads for printing.
SET @Dev = 'DevDate:Ngày giao,DevTruckID:Xe,DevShipNo:Chuyến,EntryID:Phiếu,ObjectName1:Khách hàng,ItemID:Mã hàng,ItemName1:Tên hàng,QtyUM1:SL (1):R,QtyUM2:SL (2):R,DevAddr:Nơi giao';
CALL YP_spRowsPrint('YPVR1', N'Lệnh giao hàng', 'SELECT * FROM [z@OutputName_YP_tmpDeliveryRequire] ORDER BY DevDate, DevTruckID, EntryID, RowID', @Dev);
CALL YP_spRowsPrint('YPVR2', N'Lệnh xuất hàng', 'SELECT * FROM [z@OutputName_YP_tmpDeliveryRequire] ORDER BY DevDate, DevTruckID, EntryID, RowID', @Dev);

-- The truck scale ticket (YPVW1-5; the weigh-in and weigh-out tickets also under the MRowID their windows print straight from).
SET @Scale = 'DevCode:Loại phiếu,DevDate:Ngày,DevTruckID:Số xe,Driver:Tài xế,ObjectName1:Khách hàng,Weight1:KL cân vào:R,Weight2:KL cân ra:R,Weight:KL hàng:R,Remark:Ghi chú';
CALL YP_spRowsPrint('YPVW1', N'Lệnh ra cổng', 'SELECT * FROM [z@OutputName_SS_prtWeighing] ORDER BY iPaper', @Scale);
CALL YP_spRowsPrint('YPVW2', N'Phiếu vận chuyển', 'SELECT * FROM [z@OutputName_SS_prtWeighing] ORDER BY iPaper', @Scale);
CALL YP_spRowsPrint('YPVW3', N'Báo cáo xuất hàng', 'SELECT * FROM [z@OutputName_SS_prtWeighing] ORDER BY iPaper', @Scale);
CALL YP_spRowsPrint('YPVW4', N'Phiếu cân xe vào', 'SELECT * FROM [z@OutputName_SS_prtWeighing] ORDER BY iPaper', @Scale);
CALL YP_spRowsPrint('YPVW5', N'Phiếu cân xe ra', 'SELECT * FROM [z@OutputName_SS_prtWeighing] ORDER BY iPaper', @Scale);
UPDATE FR_tblFastReport f SET f.MRowID = IF(f.ReportID = 'YPVW4', '201007160844040C52F2', '201007161427A288E624') WHERE f.MRowID IN ('FRYPVW401', 'FRYPVW501');
UPDATE FR_tblFastReportSQL q SET q.MRowID = IF(q.MRowID = 'FRYPVW401', '201007160844040C52F2', '201007161427A288E624') WHERE q.MRowID IN ('FRYPVW401', 'FRYPVW501');

-- The wage price and rate sheets' prints (YP?P, YP?R: YP_clsWagePrice's and YP_clsWageRate's ListPrint), the lines of the sheets that
-- the print's selection (CZ_tblSelectedList under @SessionID) names, in the columns of the prices and rates in force (35, 34).
SET @PriceSheet = 'SELECT w.ApplyDate, d.ModelID, d.ProdLineID, d.MachineID, IFNULL(c.MachineName1, '''') AS MachineName1, d.KindID, d.SeriesID, d.ItemID, d.StepID, d.UMID, d.PriceStd, d.PriceRate, d.PriceOver FROM YP_tblWagePrice w JOIN CZ_tblSelectedList s ON s.SessionID = @SessionID AND s.MRowID = w.MRowID JOIN YP_tblWagePriceItem d ON d.MRowID = w.MRowID LEFT JOIN EM_tblMachine c ON c.MachineID = d.MachineID ORDER BY w.ApplyDate, d.ModelID, d.ProdLineID, d.MachineID, d.ItemID, d.StepID';
SET @RateSheet = 'SELECT w.DepartID, IFNULL(o.ObjectName1, '''') AS DepartName, w.ApplyDate, d.ModelID, d.ProdLineID, d.MachineID, d.KindID, IFNULL(e.EmpID, '''') AS EmpID, IFNULL(e.EmpName, '''') AS EmpName, d.EmpRate FROM YP_tblWageRate w JOIN CZ_tblSelectedList s ON s.SessionID = @SessionID AND s.MRowID = w.MRowID JOIN YP_tblWageRateDetail d ON d.MRowID = w.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = w.DepartID LEFT JOIN HR_tblEmpList e ON e.EmpRowID = d.EmpRowID ORDER BY w.ApplyDate, w.DepartID, d.ModelID, d.ProdLineID, d.MachineID, e.EmpID';
CALL YP_spRowsPrint('YPYP', N'Bảng giá lương', @PriceSheet, @Price);
CALL YP_spRowsPrint('YPWP', N'Bảng giá lương', @PriceSheet, @Price);
CALL YP_spRowsPrint('YPCP', N'Bảng giá lương', @PriceSheet, @Price);
CALL YP_spRowsPrint('YPFP', N'Bảng giá lương', @PriceSheet, @Price);
CALL YP_spRowsPrint('YPMP', N'Bảng giá lương', @PriceSheet, @Price);
CALL YP_spRowsPrint('YPSP', N'Bảng giá lương', @PriceSheet, @Price);
CALL YP_spRowsPrint('YPEP', N'Bảng giá lương', @PriceSheet, @Price);
CALL YP_spRowsPrint('YPPP', N'Bảng giá lương', @PriceSheet, @Price);
CALL YP_spRowsPrint('YPRP', N'Bảng giá lương', @PriceSheet, @Price);
CALL YP_spRowsPrint('YPYR', N'Hệ số tính lương', @RateSheet, @Rate);
CALL YP_spRowsPrint('YPCR', N'Hệ số tính lương', @RateSheet, @Rate);
CALL YP_spRowsPrint('YPFR', N'Hệ số tính lương', @RateSheet, @Rate);
CALL YP_spRowsPrint('YPMR', N'Hệ số tính lương', @RateSheet, @Rate);
CALL YP_spRowsPrint('YPSR', N'Hệ số tính lương', @RateSheet, @Rate);
CALL YP_spRowsPrint('YPRR', N'Hệ số tính lương', @RateSheet, @Rate);

DROP PROCEDURE YP_spRowsPrint;
DROP PROCEDURE YP_spRowsPrint2;
DROP FUNCTION YP_fnRowsBand;

-- Start-up rows: the grid layouts of YP's entry screens (AP_tblGridList, AP_tblGridColu), written through a helper that
-- is dropped again: each column 'Name' or 'Name:Editor' (6 combo, 10 search, 1 number, 5 check, 3 date) or
-- 'Name:Editor:Type' (1 integer, 2 decimal, 3 date, 4 text); editable columns are those with an editor; the captions by name.
-- GridIDs: the daily reports by menu code (YP?W) with their workers (YPW?E), the wage price sheets (YPP, YPPI items,
-- YPPE workers), the other work sheets (YPO list, YPOD/YPLD/YPGD lines, YPGE workers), the delivery orders (YPVR),
-- the shift schedule (YPI, YPB, YPA), the wage calculation (YPX9), the reports with day columns (YP611, YP612, YPZ81).
DELIMITER //
CREATE PROCEDURE YP_spRowsGrid(IN GridID VARCHAR(50), IN GridName VARCHAR(200), IN IsReadOnly BOOLEAN, IN Cols TEXT)
BEGIN
    DECLARE i INT DEFAULT 1;
    DECLARE n INT DEFAULT 1 + LENGTH(Cols) - LENGTH(REPLACE(Cols, ',', ''));
    DECLARE tok, nm VARCHAR(100);
    DECLARE ed, ty INT;
    INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly) VALUES (GridID, GridName, IsReadOnly);
    WHILE i <= n DO
        SET tok = TRIM(SUBSTRING_INDEX(SUBSTRING_INDEX(Cols, ',', i), ',', -1));
        SET nm = SUBSTRING_INDEX(tok, ':', 1);
        SET ed = IF(LOCATE(':', tok) > 0, CAST(SUBSTRING_INDEX(SUBSTRING_INDEX(tok, ':', 2), ':', -1) AS INT), 0);
        SET ty = IF(LENGTH(tok) - LENGTH(REPLACE(tok, ':', '')) = 2, CAST(SUBSTRING_INDEX(tok, ':', -1) AS INT),
                 CASE ed WHEN 1 THEN 2 WHEN 3 THEN 3 WHEN 5 THEN 1 ELSE 4 END);
        INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsVisible, IsSum, IsAllowEdit)
        VALUES (GridID, nm, nm, CASE nm
                 WHEN 'MachineID' THEN N'Máy' WHEN 'MachineName1' THEN N'Tên máy' WHEN 'ItemID' THEN N'Mã hàng' WHEN 'ItemName1' THEN N'Tên hàng'
                 WHEN 'StepID' THEN N'Công đoạn' WHEN 'StepName1' THEN N'Tên công đoạn' WHEN 'UMID1' THEN N'ĐVT 1' WHEN 'UMID2' THEN N'ĐVT 2'
                 WHEN 'UMID' THEN N'ĐVT' WHEN 'DenierStd' THEN N'Denier chuẩn' WHEN 'DenierWrk' THEN N'Denier thực tế' WHEN 'QtyUM1MF' THEN N'SL SX (1)'
                 WHEN 'QtyUM2MF' THEN N'SL SX (2)' WHEN 'QtyUM1IV' THEN N'SL nhập kho (1)' WHEN 'QtyUM2IV' THEN N'SL nhập kho (2)' WHEN 'AdjQty1' THEN N'Điều chỉnh (1)'
                 WHEN 'AdjQty2' THEN N'Điều chỉnh (2)' WHEN 'SalaQty1' THEN N'SL tính lương (1)' WHEN 'SalaQty2' THEN N'SL tính lương (2)' WHEN 'SpeedMac' THEN N'Tốc độ máy'
                 WHEN 'SpeedRoll' THEN N'Tốc độ cuộn' WHEN 'HourRun' THEN N'Giờ chạy' WHEN 'HourStop' THEN N'Giờ dừng' WHEN 'YarnThrd' THEN N'Số sợi'
                 WHEN 'AdjNote' THEN N'Lý do điều chỉnh' WHEN 'Remark' THEN N'Ghi chú' WHEN 'Remark1' THEN N'Ghi chú' WHEN 'ProdLineID' THEN N'Dây chuyền' WHEN 'ProdLineName1' THEN N'Tên dây chuyền'
                 WHEN 'EmpID' THEN N'Mã NV' WHEN 'EmpName' THEN N'Họ tên' WHEN 'KindID' THEN N'Loại công' WHEN 'SalaHour' THEN N'Giờ công'
                 WHEN 'ModelID' THEN N'Kiểu máy' WHEN 'ModelName1' THEN N'Tên kiểu máy' WHEN 'SeriesID' THEN N'Series' WHEN 'SeriesName1' THEN N'Tên series'
                 WHEN 'PriceStd' THEN N'Đơn giá chuẩn' WHEN 'MacEmp' THEN N'Số người/máy' WHEN 'ShiftAvg' THEN N'BQ/ca' WHEN 'DepartID' THEN N'Bộ phận' WHEN 'DepartName' THEN N'Tên bộ phận' WHEN 'ApplyDate' THEN N'Ngày áp dụng'
                 WHEN 'Memo1' THEN N'Diễn giải' WHEN 'CreatorID' THEN N'Người tạo' WHEN 'WorkDate' THEN N'Ngày' WHEN 'SalaUMID' THEN N'ĐVT lương'
                 WHEN 'SalaQty' THEN N'SL tính lương' WHEN 'PrevProdID' THEN N'Công đoạn trước' WHEN 'DevDate' THEN N'Ngày giao' WHEN 'DevTruckID' THEN N'Xe giao'
                 WHEN 'QtyUM1' THEN N'Số lượng (1)' WHEN 'QtyUM2' THEN N'Số lượng (2)' WHEN 'Noted1' THEN N'Ghi chú 1' WHEN 'Noted2' THEN N'Ghi chú 2'
                 WHEN 'SalaAmt' THEN N'Tiền lương' WHEN 'Emp1ID' THEN N'Mã NV 1' WHEN 'Emp1Name' THEN N'Họ tên 1' WHEN 'Kind1ID' THEN N'Loại công 1'
                 WHEN 'Step1ID' THEN N'Công đoạn 1' WHEN 'Emp2ID' THEN N'Mã NV 2' WHEN 'Emp2Name' THEN N'Họ tên 2' WHEN 'Kind2ID' THEN N'Loại công 2'
                 WHEN 'Step2ID' THEN N'Công đoạn 2' WHEN 'Emp3ID' THEN N'Mã NV 3' WHEN 'Emp3Name' THEN N'Họ tên 3' WHEN 'Kind3ID' THEN N'Loại công 3'
                 WHEN 'Step3ID' THEN N'Công đoạn 3' WHEN 'Emp4ID' THEN N'Mã NV 4' WHEN 'Emp4Name' THEN N'Họ tên 4' WHEN 'Kind4ID' THEN N'Loại công 4'
                 WHEN 'Step4ID' THEN N'Công đoạn 4' WHEN 'Emp01ID' THEN N'NV 1' WHEN 'Emp02ID' THEN N'NV 2' WHEN 'Emp03ID' THEN N'NV 3'
                 WHEN 'Emp04ID' THEN N'NV 4' WHEN 'Emp05ID' THEN N'NV 5' WHEN 'Emp06ID' THEN N'NV 6' WHEN 'Emp07ID' THEN N'NV 7'
                 WHEN 'Emp08ID' THEN N'NV 8' WHEN 'Emp09ID' THEN N'NV 9' WHEN 'Emp10ID' THEN N'NV 10' WHEN 'Emp11ID' THEN N'NV 11'
                 WHEN 'Emp12ID' THEN N'NV 12' WHEN 'Emp13ID' THEN N'NV 13' WHEN 'Emp14ID' THEN N'NV 14' WHEN 'Emp15ID' THEN N'NV 15'
                 WHEN 'Emp16ID' THEN N'NV 16' WHEN 'Emp17ID' THEN N'NV 17' WHEN 'Emp18ID' THEN N'NV 18' WHEN 'Emp19ID' THEN N'NV 19'
                 WHEN 'Emp20ID' THEN N'NV 20'
                 WHEN 'QtyUM1SS' THEN N'SL đầu ca (1)' WHEN 'QtyUM2SS' THEN N'SL đầu ca (2)' WHEN 'QtyUM1EB' THEN N'SL cuối ca (1)' WHEN 'QtyUM2EB' THEN N'SL cuối ca (2)'
                 WHEN 'StageID' THEN N'Công đoạn' WHEN 'ObjectID' THEN N'Khách hàng' WHEN 'ObjectName1' THEN N'Tên khách hàng' WHEN 'SOID' THEN N'Đơn bán'
                 WHEN 'OrderID' THEN N'Lệnh SX' WHEN 'QtyOrder' THEN N'SL đặt' WHEN 'QtySche' THEN N'SL kế hoạch' WHEN 'QtyDone' THEN N'SL đã làm'
                 WHEN 'QtyLeft' THEN N'SL còn' WHEN 'ShiftSub' THEN N'Ca'
                 ELSE nm END,
                IF(ty = 4, 110, 80), ty, ed, IF(ty = 2, 'N2', ''), i, IF(nm IN ('RowID', 'MRowID', 'EmpRowID'), 0, 1),
                IF(ty = 2, 1, 0), IF(ed IN (0, 5), 0, 1));
        SET i = i + 1;
    END WHILE;
END //
DELIMITER ;

-- The daily reports of the lines with a worker grid: machine lines, and the workers of the report.
CALL YP_spRowsGrid('YPYW', N'Báo cáo sản xuất: Sợi', 0, 'MachineID,MachineName1,ItemID,ItemName1,StepID:10,StepName1,UMID1,UMID2,DenierStd:1,DenierWrk:1,QtyUM1MF:0:2,QtyUM2MF:0:2,QtyUM1IV:1,QtyUM2IV:1,AdjQty1:1,AdjQty2:1,SalaQty1:0:2,SalaQty2:0:2,SpeedMac:1,SpeedRoll:1,HourRun:1,HourStop:1,YarnThrd:1,AdjNote:4,Remark:4,RowID,MRowID');
CALL YP_spRowsGrid('YPCW', N'Báo cáo sản xuất: Tráng ghép', 0, 'MachineID,MachineName1,ItemID,ItemName1,StepID:10,StepName1,UMID1,UMID2,QtyUM1MF:0:2,QtyUM2MF:0:2,QtyUM1IV:1,QtyUM2IV:1,AdjQty1:1,AdjQty2:1,SalaQty1:0:2,SalaQty2:0:2,HourRun:1,HourStop:1,AdjNote:4,Remark:4,RowID,MRowID');
CALL YP_spRowsGrid('YPFW', N'Báo cáo sản xuất: In flexo', 0, 'MachineID,MachineName1,ItemID,ItemName1,StepID:10,StepName1,UMID1,UMID2,QtyUM1MF:0:2,QtyUM2MF:0:2,QtyUM1IV:1,QtyUM2IV:1,AdjQty1:1,AdjQty2:1,SalaQty1:0:2,SalaQty2:0:2,HourRun:1,HourStop:1,AdjNote:4,Remark:4,RowID,MRowID');
CALL YP_spRowsGrid('YPMW', N'Báo cáo sản xuất: In màng', 0, 'MachineID,MachineName1,ItemID,ItemName1,StepID:10,StepName1,UMID1,UMID2,QtyUM1MF:0:2,QtyUM2MF:0:2,QtyUM1IV:1,QtyUM2IV:1,AdjQty1:1,AdjQty2:1,SalaQty1:0:2,SalaQty2:0:2,HourRun:1,HourStop:1,AdjNote:4,Remark:4,RowID,MRowID');
CALL YP_spRowsGrid('YPRW', N'Báo cáo sản xuất: Tạo hạt', 0, 'MachineID,MachineName1,ItemID,ItemName1,StepID:10,StepName1,UMID1,UMID2,QtyUM1MF:0:2,QtyUM2MF:0:2,QtyUM1IV:1,QtyUM2IV:1,AdjQty1:1,AdjQty2:1,SalaQty1:0:2,SalaQty2:0:2,HourRun:1,HourStop:1,AdjNote:4,Remark:4,RowID,MRowID');
CALL YP_spRowsGrid('YPWYE', N'Công nhân: Sợi', 0, 'ProdLineID:10,ProdLineName1,MachineID,EmpID:10,EmpName,KindID:6,StepID,SalaHour:1,EmpRowID,RowID,MRowID');
CALL YP_spRowsGrid('YPWCE', N'Công nhân: Tráng ghép', 0, 'ProdLineID:10,ProdLineName1,MachineID,EmpID:10,EmpName,KindID:6,StepID,SalaHour:1,EmpRowID,RowID,MRowID');
CALL YP_spRowsGrid('YPWFE', N'Công nhân: In flexo', 0, 'ProdLineID:10,ProdLineName1,MachineID,EmpID:10,EmpName,KindID:6,StepID,SalaHour:1,EmpRowID,RowID,MRowID');
CALL YP_spRowsGrid('YPWME', N'Công nhân: In màng', 0, 'ProdLineID:10,ProdLineName1,MachineID,EmpID:10,EmpName,KindID:6,StepID,SalaHour:1,EmpRowID,RowID,MRowID');
CALL YP_spRowsGrid('YPWRE', N'Công nhân: Tạo hạt', 0, 'ProdLineID:10,ProdLineName1,MachineID,EmpID:10,EmpName,KindID:6,StepID,SalaHour:1,EmpRowID,RowID,MRowID');
-- The daily reports with up to four workers on each line.
CALL YP_spRowsGrid('YPWW', N'Báo cáo sản xuất: Dệt', 0, 'MachineID,MachineName1,ItemID,ItemName1,UMID1,UMID2,QtyUM1SS:1,QtyUM2SS:1,QtyUM1EB:1,QtyUM2EB:1,AdjQty1:1,AdjQty2:1,SalaQty1:0:2,SalaQty2:0:2,Emp1ID:10,Emp1Name,Kind1ID:6,Step1ID:10,Emp2ID:10,Emp2Name,Kind2ID:6,Step2ID:10,Emp3ID:10,Emp3Name,Kind3ID:6,Step3ID:10,Emp4ID:10,Emp4Name,Kind4ID:6,Step4ID:10,Remark:4,RowID,MRowID');
CALL YP_spRowsGrid('YPSW', N'Báo cáo sản xuất: Cắt', 0, 'MachineID,MachineName1,ItemID,ItemName1,UMID1,UMID2,QtyUM1IV:1,QtyUM2IV:1,AdjQty1:1,AdjQty2:1,SalaQty1:0:2,SalaQty2:0:2,Emp1ID:10,Emp1Name,Kind1ID:6,Step1ID:10,Emp2ID:10,Emp2Name,Kind2ID:6,Step2ID:10,Emp3ID:10,Emp3Name,Kind3ID:6,Step3ID:10,Emp4ID:10,Emp4Name,Kind4ID:6,Step4ID:10,Remark:4,RowID,MRowID');
CALL YP_spRowsGrid('YPEW', N'Báo cáo sản xuất: Hoàn tất', 0, 'MachineID,MachineName1,ItemID,ItemName1,UMID1,UMID2,QtyUM1IV:1,QtyUM2IV:1,AdjQty1:1,AdjQty2:1,SalaQty1:0:2,SalaQty2:0:2,Emp1ID:10,Emp1Name,Kind1ID:6,Step1ID:10,Emp2ID:10,Emp2Name,Kind2ID:6,Step2ID:10,Emp3ID:10,Emp3Name,Kind3ID:6,Step3ID:10,Emp4ID:10,Emp4Name,Kind4ID:6,Step4ID:10,Remark:4,RowID,MRowID');
CALL YP_spRowsGrid('YPPW', N'Báo cáo sản xuất: Đóng gói', 0, 'MachineID,MachineName1,ItemID,ItemName1,UMID1,UMID2,QtyUM1IV:1,QtyUM2IV:1,AdjQty1:1,AdjQty2:1,SalaQty1:0:2,SalaQty2:0:2,Emp1ID:10,Emp1Name,Kind1ID:6,Step1ID:10,Emp2ID:10,Emp2Name,Kind2ID:6,Step2ID:10,Emp3ID:10,Emp3Name,Kind3ID:6,Step3ID:10,Emp4ID:10,Emp4Name,Kind4ID:6,Step4ID:10,Remark:4,RowID,MRowID');
-- The wage price sheets.
CALL YP_spRowsGrid('YPP', N'Bảng giá lương', 1, 'ApplyDate:0:3,Memo1,CreatorID,MRowID');
CALL YP_spRowsGrid('YPPI', N'Chi tiết bảng giá lương', 0, 'ModelID:10,ModelName1,ProdLineID:10,ProdLineName1,MachineID:10,MachineName1,KindID:6,SeriesID:10,SeriesName1,ItemID:10,ItemName1,StepID:10,StepName1,UMID:6,MacEmp:1,ShiftAvg:1,PriceStd:1,PriceRate:1,PriceOver:1,PriceDff:1,Price11:1,Price12:1,Price21:1,Price22:1,RowID');
CALL YP_spRowsGrid('YPPE', N'Giá lương theo nhân viên', 0, 'DepartID,EmpID:10,EmpName,EmpRowID,RowID');
-- The other work sheets (one worker a line, twenty workers a line, one sheet of workers).
CALL YP_spRowsGrid('YPO', N'Công sản phẩm khác', 1, 'WorkDate:0:3,DepartID,DepartName,Memo1,CreatorID,MRowID');
CALL YP_spRowsGrid('YPOD', N'Chi tiết công sản phẩm khác', 0, 'ModelID:10,ModelName1,ProdLineID:10,ProdLineName1,MachineID:10,MachineName1,SeriesID:10,SeriesName1,ItemID:10,ItemName1,PrevProdID,StepID:10,StepName1,SalaUMID:6,SalaQty:1,Emp01ID:10,EmpName,T01:1,T02:1,T21:1,T24:1,L01:1,L04:1,RowID');
CALL YP_spRowsGrid('YPLD', N'Chi tiết công sản phẩm khác (chung dòng)', 0, 'ModelID:10,ModelName1,ProdLineID:10,ProdLineName1,MachineID:10,MachineName1,SeriesID:10,SeriesName1,ItemID:10,ItemName1,PrevProdID,StepID:10,StepName1,SalaUMID:6,SalaQty:1,Emp01ID:10,Emp02ID:10,Emp03ID:10,Emp04ID:10,Emp05ID:10,Emp06ID:10,Emp07ID:10,Emp08ID:10,Emp09ID:10,Emp10ID:10,Emp11ID:10,Emp12ID:10,Emp13ID:10,Emp14ID:10,Emp15ID:10,Emp16ID:10,Emp17ID:10,Emp18ID:10,Emp19ID:10,Emp20ID:10,RowID');
CALL YP_spRowsGrid('YPGD', N'Chi tiết công sản phẩm khác (chung phiếu)', 0, 'ModelID:10,ModelName1,ProdLineID:10,ProdLineName1,MachineID:10,MachineName1,SeriesID:10,SeriesName1,ItemID:10,ItemName1,StepID:10,StepName1,SalaUMID:6,SalaQty:1,RowID');
CALL YP_spRowsGrid('YPGE', N'Công nhân công sản phẩm khác', 0, 'EmpID:10,EmpName,SalaHour:1,EmpRowID,RowID');
-- The delivery orders, the shift schedule and the wage calculation's view.
CALL YP_spRowsGrid('YPVR', N'Lệnh xuất hàng', 0, 'DevDate:3,DevTruckID:10,ItemID,ItemName1,QtyUM1:0:2,QtyUM2:0:2,Remark1:4,RowID');
CALL YP_spRowsGrid('YPI', N'Lịch sản xuất theo ca', 0, 'MachineID,MachineName1,ItemID,ItemName1,UMID1,QtyUM1:0:2,QtyUM2:0:2,Noted1:4,Noted2:4,RowID');
CALL YP_spRowsGrid('YPB', N'Tồn lệnh sản xuất', 1, 'ItemID,ItemName1,QtyUM1:0:2,QtyUM2:0:2');
CALL YP_spRowsGrid('YPA', N'Thêm lịch sản xuất', 0, 'MachineID,MachineName1,ItemID,ItemName1,QtyUM1:1,QtyUM2:1,RowID');
CALL YP_spRowsGrid('YPERR', N'Lịch trùng', 1, 'MachineID,MachineName1,ItemID,ItemName1,Time1,Time2,QtyUM1:0:2');
CALL YP_spRowsGrid('YPX9', N'Tính lương', 1, 'EmpID,EmpName,SalaAmt:0:2');
-- The reports with a column a day (YP_rpt61General, YP_rpt81General add the days after these): what waits for the next stage by
-- stage (YP611) and by order line (YP612), and every line's production (YPZ81).
CALL YP_spRowsGrid('YP611', N'Hàng chờ công đoạn sau: theo công đoạn', 1, 'StageID,QtySche:0:2,QtyDone:0:2,QtyLeft:0:2');
CALL YP_spRowsGrid('YP612', N'Hàng chờ công đoạn sau: theo lệnh', 1, 'ObjectID,ObjectName1,SOID,OrderID,StageID,ItemID,ItemName1,QtyOrder:0:2,QtySche:0:2,QtyDone:0:2,QtyLeft:0:2');
CALL YP_spRowsGrid('YPZ81', N'Báo cáo sản xuất tổng hợp', 1, 'DepartID,DepartName,ShiftSub,MachineID,MachineName1,ItemID,ItemName1,StepID,UMID1,QtyUM1IV:0:2');

DROP PROCEDURE YP_spRowsGrid;

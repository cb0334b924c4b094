-- The plan lines that the request's and order's pickers offer (PM_frmRequestGMP: MP2PR, PM_frmOrderGMP: MP2PO, PM_frmRequestGIP: IP2PR),
-- as PM_spGet_Plan returns them; the sales orders' materials (PM_frmOrderCSO: SOCPO, PM_frmRequestCSO: SOCPR), as PM_spGet_CSO.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('MP2PR', N'Kế hoạch triển khai: mặt hàng để yêu cầu mua', 1, 0, 1, 0, 1), ('MP2PO', N'Kế hoạch triển khai: mặt hàng để đặt mua', 1, 0, 1, 0, 1),
('IP2PR', N'Kế hoạch vật tư: mặt hàng để yêu cầu mua', 1, 0, 1, 0, 1), ('SOCPO', N'Đơn hàng bán: vật tư để đặt mua', 1, 0, 1, 0, 1),
('SOCPR', N'Đơn hàng bán: vật tư để yêu cầu mua', 1, 0, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsAllowEdit, IsVisible)
SELECT x.GridID, x.ColName, x.ColName, x.GridCaption, x.ColWidth, x.ColType, 0, x.ColFormat, x.ColIndex, x.IsSum, 0, 1
  FROM (SELECT g.GridID, CASE WHEN g.GridID = 'IP2PR' AND c.ColName = 'MPID' THEN 'IPID' WHEN g.GridID LIKE 'SO%' AND c.ColName = 'MPID' THEN 'SOID'
               WHEN g.GridID LIKE 'SO%' AND c.ColName = 'MasterDate' THEN 'OrderDate' ELSE c.ColName END AS ColName,
       c.GridCaption, c.ColWidth, c.ColType, c.ColFormat, c.ColIndex, c.IsSum
  FROM (SELECT 'MP2PR' AS GridID UNION ALL SELECT 'MP2PO' UNION ALL SELECT 'IP2PR' UNION ALL SELECT 'SOCPO' UNION ALL SELECT 'SOCPR') g
 CROSS JOIN (SELECT 'MPID' AS ColName, N'Số kế hoạch' AS GridCaption, 90 AS ColWidth, 4 AS ColType, '' AS ColFormat, 0 AS ColIndex, 0 AS IsSum
             UNION ALL SELECT 'MasterDate', N'Ngày', 80, 3, '', 1, 0 UNION ALL SELECT 'ItemID', N'Mặt hàng', 90, 4, '', 2, 0
             UNION ALL SELECT 'ItemName1', N'Tên mặt hàng', 200, 4, '', 3, 0 UNION ALL SELECT 'UMID1', N'Đvt', 50, 4, '', 4, 0
             UNION ALL SELECT 'QtyUM1', N'Kế hoạch', 90, 2, 'Q', 5, 1 UNION ALL SELECT 'QtyUM1RQ', N'Đã lấy', 90, 2, 'Q', 6, 1
             UNION ALL SELECT 'QtyUM1RM', N'Còn lại', 90, 2, 'Q', 7, 1 UNION ALL SELECT 'DevDate', N'Ngày cần hàng', 80, 3, '', 8, 0) c) x;

-- The sales order's type (SM_frmOrder's cmbiSOType, FilterID iSOType): 0 a trade order, 1 a production order the customer
-- placed (the only type SM_frmOrder lets be a processing order, IsWO); MM's screens take the orders of type > 0.
INSERT INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES
('iSOType', '0', N'Đơn hàng thương mại', 'Trade order', 1),
('iSOType', '1', N'Đơn hàng SX khách đặt', 'Production order', 2);

-- System lists of IM's screens: the offset of a transfer's or adjustment's debt (iOffsetIT, iOffsetIA: 0 none, 1 the receiving
-- object's, 2 the issuing object's) and the progress filters of the requisition and transfer reports (RS, IX).
INSERT INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES
('iOffsetIT', '0', N'Không bù trừ', 'No offset', 1), ('iOffsetIT', '1', N'Bù trừ công nợ đối tượng nhận', 'Offset receiver debt', 2),
('iOffsetIT', '2', N'Bù trừ công nợ đối tượng xuất', 'Offset issuer debt', 3),
('iOffsetIA', '0', N'Không bù trừ', 'No offset', 1), ('iOffsetIA', '1', N'Bù trừ công nợ', 'Offset debt', 2),
('RS', '0', N'Chưa thực hiện', 'Not started', 1), ('RS', '1', N'Đang thực hiện', 'In progress', 2), ('RS', '2', N'Hoàn thành', 'Done', 3),
('IX', '0', N'Chưa nhận', 'Not received', 1), ('IX', '1', N'Đang nhận', 'Partly received', 2), ('IX', '2', N'Đã nhận đủ', 'Received', 3);

-- Grid layouts of the general ledger reports (GridID = menu code), bound to their procedures' columns.
INSERT INTO AP_tblGridList (GridID, GridName, IsReadOnly, IsCount, IsFilterRow, IsGroupPanel, IsShowFooter) VALUES
('GA11', N'Cân đối tài khoản', 1, 0, 1, 0, 1);
INSERT INTO AP_tblGridColu (GridID, ColName, ColField, GridCaption, ColWidth, ColType, ColEditor, ColFormat, ColIndex, IsSum, IsFixed, IsVisible) VALUES
('GA11', 'AccountID', 'AccountID', N'Tài khoản', 80, 4, 0, '', 0, 0, 1, 1),
('GA11', 'AccountName1', 'AccountName1', N'Tên tài khoản', 220, 4, 0, '', 1, 0, 1, 1),
('GA11', 'BaseDebA', 'BaseDebA', N'Nợ', 110, 2, 0, 'B', 2, 1, 0, 1),
('GA11', 'BaseCrdA', 'BaseCrdA', N'Có', 110, 2, 0, 'B', 3, 1, 0, 1),
('GA11', 'BaseDebB', 'BaseDebB', N'Nợ', 110, 2, 0, 'B', 4, 1, 0, 1),
('GA11', 'BaseCrdB', 'BaseCrdB', N'Có', 110, 2, 0, 'B', 5, 1, 0, 1),
('GA11', 'BaseDebC', 'BaseDebC', N'Nợ', 110, 2, 0, 'B', 6, 1, 0, 1),
('GA11', 'BaseCrdC', 'BaseCrdC', N'Có', 110, 2, 0, 'B', 7, 1, 0, 1);

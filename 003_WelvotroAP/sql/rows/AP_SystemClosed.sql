-- iClosed 2: a document closed from its entry bar (AP_EntryBar.btnCL, AP_clsEntryBar.SetClosed(2)), which the screens' iClosed combos show.
INSERT INTO AP_tblSystemList (FilterID, CodeID, CodeName1, CodeName2, iRow) VALUES ('iClosed', '2', N'Khóa chứng từ', 'Locked', 3);

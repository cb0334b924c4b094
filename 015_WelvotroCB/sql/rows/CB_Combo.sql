-- The payment order's bank box (CB_prtVoucherBP, ComboID BankID over CB_tblListUNC): the bank's code, which names its layout, and name.
INSERT INTO AP_tblCombo (ComboID, ColField, ColCaption, ColWidth, ColIndex) VALUES
('BankID', 'BankID', N'Mã', 80, 0), ('BankID', 'BankName', N'Ngân hàng', 200, 1);

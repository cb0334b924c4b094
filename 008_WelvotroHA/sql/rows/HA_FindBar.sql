-- The find bars of HA's entry screens (JS_FindBar FindID = menu code): DataField is the name the screen's default names, DataFind the column of its _Find procedure (HAP's batch is H).
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('HAS', 'ShiftID', 'ShiftID', 4, N'Mã ca', 'Shift', 'Like', 1), ('HAS', 'ShiftName1', 'ShiftName1', 4, N'Tên ca', 'Name', 'Like', 2),
('HAS', 'AuditID', 'AuditID', 4, N'Mã chấm công', 'Audit code', 'Like', 3), ('HAS', 'iShift', 'iShift', 1, N'Loại ca', 'Kind', '=', 4),
('HAP', 'H.PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('HAP', 'H.BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 2),
('HAP', 'H.BankObjID', 'BankObjID', 4, N'Ngân hàng', 'Bank', 'Like', 3), ('HAP', 'H.Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 4);

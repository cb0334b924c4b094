-- The find bars of EM's lists (JS_FindBar FindID = menu code; EO's also serves the get-from dialogs that load FindID EO): the code
-- and the name of a catalog, and a document's number, date and status, as the screens' _Find procedures list them and their
-- default finds name them (EWL IsLocked; EM PeriodID or iClosed; EO iClosed; ER iResult).
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('EEL', 'MachineID', 'MachineID', 4, N'Mã', 'Code', 'Like', 1), ('EEL', 'MachineName1', 'MachineName1', 4, N'Tên', 'Name', 'Like', 2),
('EJL', 'ServiceID', 'ServiceID', 4, N'Mã', 'Code', 'Like', 1), ('EJL', 'ServiceName1', 'ServiceName1', 4, N'Tên', 'Name', 'Like', 2),
('EMC', 'MacCateID', 'MacCateID', 4, N'Mã', 'Code', 'Like', 1), ('EMC', 'MacCateName1', 'MacCateName1', 4, N'Tên', 'Name', 'Like', 2),
('EMG', 'ProdLineID', 'ProdLineID', 4, N'Mã', 'Code', 'Like', 1), ('EMG', 'ProdLineName1', 'ProdLineName1', 4, N'Tên', 'Name', 'Like', 2),
('EML', 'ModelID', 'ModelID', 4, N'Mã', 'Code', 'Like', 1), ('EML', 'ModelName1', 'ModelName1', 4, N'Tên', 'Name', 'Like', 2),
('ESL', 'SpotID', 'SpotID', 4, N'Mã', 'Code', 'Like', 1), ('ESL', 'SpotName1', 'SpotName1', 4, N'Tên', 'Name', 'Like', 2),
('EWL', 'WorkID', 'WorkID', 4, N'Mã', 'Code', 'Like', 1), ('EWL', 'WorkName1', 'WorkName1', 4, N'Tên', 'Name', 'Like', 2),
('EWL', 'IsLocked', 'IsLocked', 5, N'Khóa', 'Locked', '=', 3),
('EM', 'PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('EM', 'MasterID', 'MasterID', 4, N'Số chứng từ', 'Number', 'Like', 2),
('EM', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 3),
('EO', 'OrderID', 'OrderID', 4, N'Số chứng từ', 'Number', 'Like', 1), ('EO', 'OrderDate', 'OrderDate', 3, N'Ngày', 'Date', '=', 2),
('EO', 'iClosed', 'iClosed', 1, N'Đã đóng', 'Closed', '=', 3),
('ER', 'ResultID', 'ResultID', 4, N'Số chứng từ', 'Number', 'Like', 1), ('ER', 'ResultDate', 'ResultDate', 3, N'Ngày', 'Date', '=', 2),
('ER', 'iResult', 'iResult', 1, N'Kết quả', 'Result', '=', 3);

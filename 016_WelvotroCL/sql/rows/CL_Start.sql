-- Start-up rows of the catalogs that only the vendor maintains (sexes, CLHS) and the item property slots (CLIPR: L list, T text, N number, B yes/no),
-- and the home currency, VND, that the documents' currency boxes take from their customer or vendor.
INSERT INTO CL_tblSexList (SexID, SexName1, SexName2) VALUES ('NAM', N'Nam', 'Male'), ('NU', N'Nữ', 'Female');
INSERT INTO CL_tblItemPro (ProperID, ProperName1, ProperName2) VALUES
('L1', N'Danh sách 1', 'List 1'), ('L2', N'Danh sách 2', 'List 2'), ('L3', N'Danh sách 3', 'List 3'), ('L4', N'Danh sách 4', 'List 4'), ('L5', N'Danh sách 5', 'List 5'),
('T1', N'Văn bản 1', 'Text 1'), ('T2', N'Văn bản 2', 'Text 2'), ('N1', N'Số 1', 'Number 1'), ('N2', N'Số 2', 'Number 2'), ('B1', N'Có/Không 1', 'Yes/No 1');
INSERT INTO CL_tblForgList (ForgID, ForgName, FixedRate) VALUES ('VND', N'Việt Nam đồng', 1);

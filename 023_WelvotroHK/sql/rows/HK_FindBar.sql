-- Start-up rows: the find bars of HK's list screens, on the columns of each list's procedure (its alias): the catalogs by code and
-- name (HKAZ ranks, HKC groups, HKI1-HKI4 indicators), the rating and bonus sheets (HKP, HKB) and the bonus lines (HKS) by branch.
INSERT INTO AP_tblFindBar (FindID, DataFind, DataField, DataType, DataCaption1, DataCaption2, DataFunc, iRow) VALUES
('HKAZ', 'R.RankID', 'RankID', 4, N'Mã xếp loại', 'Code', 'Like', 1), ('HKAZ', 'R.RankName', 'RankName', 4, N'Tên xếp loại', 'Name', 'Like', 2),
('HKAZ', 'R.ClassID', 'ClassID', 4, N'Nhóm', 'Group', 'Like', 3),
('HKC', 'C.ClassID', 'ClassID', 4, N'Mã nhóm', 'Code', 'Like', 1), ('HKC', 'C.ClassName1', 'ClassName1', 4, N'Tên nhóm', 'Name', 'Like', 2),
('HKI1', 'I1.Index1ID', 'Index1ID', 4, N'Mã chỉ tiêu', 'Code', 'Like', 1), ('HKI1', 'I1.Index1Name1', 'Index1Name1', 4, N'Tên chỉ tiêu', 'Name', 'Like', 2),
('HKI2', 'I2.Index2ID', 'Index2ID', 4, N'Mã chỉ tiêu', 'Code', 'Like', 1), ('HKI2', 'I2.Index2Name1', 'Index2Name1', 4, N'Tên chỉ tiêu', 'Name', 'Like', 2),
('HKI2', 'I2.Index1ID', 'Index1ID', 4, N'Chỉ tiêu cấp 1', 'Level 1', 'Like', 3),
('HKI3', 'I3.Index3ID', 'Index3ID', 4, N'Mã chỉ tiêu', 'Code', 'Like', 1), ('HKI3', 'I3.Index3Name1', 'Index3Name1', 4, N'Tên chỉ tiêu', 'Name', 'Like', 2),
('HKI3', 'I3.Index2ID', 'Index2ID', 4, N'Chỉ tiêu cấp 2', 'Level 2', 'Like', 3),
('HKI4', 'I4.Index4ID', 'Index4ID', 4, N'Mã chỉ tiêu', 'Code', 'Like', 1), ('HKI4', 'I4.Index4Name1', 'Index4Name1', 4, N'Tên chỉ tiêu', 'Name', 'Like', 2),
('HKI4', 'I4.Index3ID', 'Index3ID', 4, N'Chỉ tiêu cấp 3', 'Level 3', 'Like', 3),
('HKP', 'K.PeriodID', 'PeriodID', 4, N'Kỳ', 'Period', 'Like', 1), ('HKP', 'K.BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 2),
('HKP', 'K.DepartID', 'DepartID', 4, N'Bộ phận', 'Department', 'Like', 3), ('HKP', 'K.Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 4),
('HKB', 'K.PeriodID1', 'PeriodID1', 4, N'Từ kỳ', 'From period', 'Like', 1), ('HKB', 'K.BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 2),
('HKB', 'K.DepartID', 'DepartID', 4, N'Bộ phận', 'Department', 'Like', 3), ('HKB', 'K.Memo1', 'Memo1', 4, N'Diễn giải', 'Memo', 'Like', 4),
('HKS', 'Q.BranchID', 'BranchID', 4, N'Đơn vị', 'Branch', 'Like', 1), ('HKS', 'Q.DepartID', 'DepartID', 4, N'Bộ phận', 'Department', 'Like', 2),
('HKS', 'Q.EmpID', 'EmpID', 4, N'Mã NV', 'Code', 'Like', 3), ('HKS', 'Q.EmpName', 'EmpName', 4, N'Họ và tên', 'Name', 'Like', 4);

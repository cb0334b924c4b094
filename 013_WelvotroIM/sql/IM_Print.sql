-- Print rows of IM's documents picked under SessionID (CZ_tblSelectedList, Func.ListPrt; or the document whose MRowID is the
-- SessionID): z<OutputName>_IM_tmpMove (transfers, and MM's and OM's material transfers), _IM_tmpInvoice (stock lines of any
-- voucher: II, IE, IA, and the delivery invoice), _IM_tmpConfirm (confirmations), _IM_tmpMaster (material plans), _IM_tmpRecord (counts).

DELIMITER //

-- Makes z<OutputName>_<Name> from Query, whose one ? is SessionID.
CREATE PROCEDURE IM_spPrt_Make(IN OutputName VARCHAR(100), IN Name VARCHAR(50), IN Query TEXT, IN SessionID VARCHAR(20))
BEGIN
    SET @IM_sid = SessionID;
    SET @IM_t = CONCAT('`z', REPLACE(IFNULL(OutputName, ''), '`', '``'), '_', Name, '`');
    SET @IM_sql = CONCAT('DROP TABLE IF EXISTS ', @IM_t);
    PREPARE IM_stmt FROM @IM_sql; EXECUTE IM_stmt; DEALLOCATE PREPARE IM_stmt;
    SET @IM_sql = CONCAT('CREATE TABLE ', @IM_t, ' AS ', Query);
    PREPARE IM_stmt FROM @IM_sql; EXECUTE IM_stmt USING @IM_sid, @IM_sid; DEALLOCATE PREPARE IM_stmt;
END //

CREATE PROCEDURE IM_prtMove(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spPrt_Make(OutputName, 'IM_tmpMove', CONCAT('SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.Memo1, e.Memo2, e.ObjectID, ',
        'IFNULL(o.ObjectName1, '''') AS ObjectName1, m.ObjectID2, e.BranchID, m.BranchID2, m.IEModeID, i.RowID, i.ItemID, ',
        'IFNULL(c.ItemName1, '''') AS ItemName1, i.ColorID, i.SizeID, i.LotID, i.StoreID1, i.StoreID2, IFNULL(c.UMID1, '''') AS UMID1, i.QtyUM1, ',
        'IFNULL(c.UMID2, '''') AS UMID2, i.QtyUM2, i.CostAmt, IF(i.QtyUM1 = 0, 0, i.CostAmt / i.QtyUM1) AS CostUM1, i.Remark1, i.iRow ',
        'FROM GA_tblEntry e JOIN IM_tblMove m ON m.MRowID = e.MRowID JOIN IM_tblMoveItem i ON i.MRowID = e.MRowID ',
        'LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID ',
        'WHERE e.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?) OR e.MRowID = ? ORDER BY e.DocumentID, i.iRow'), SessionID);
END //

CREATE PROCEDURE IM_prtInvoice(IN TransIV VARCHAR(10), IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spPrt_Make(OutputName, 'IM_tmpInvoice', CONCAT('SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.Memo1, e.ObjectID, ',
        'IFNULL(o.ObjectName1, '''') AS ObjectName1, e.BranchID, i.RowID, i.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, i.ColorID, i.SizeID, ',
        'i.StoreID, IFNULL(c.UMID1, '''') AS UMID1, i.QtyUM1, i.CostAmt, i.IsInput, i.Remark1, i.iRow ',
        'FROM GA_tblEntry e JOIN IM_tblEntryItem i ON i.MRowID = e.MRowID LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID ',
        'LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID ',
        'WHERE e.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?) OR e.MRowID = ? ORDER BY e.DocumentID, i.iRow'), SessionID);
END //

CREATE PROCEDURE IM_prtConfirm(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spPrt_Make(OutputName, 'IM_tmpConfirm', CONCAT('SELECT f.MRowID, f.EntryID, f.EntryDate, f.TransID, f.TransIV, f.StoreID, f.ObjectID, ',
        'f.Memo1, q.RowID, IFNULL(e.DocumentID, '''') AS DocumentID, IFNULL(i.ItemID, '''') AS ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, ',
        'IFNULL(c.UMID1, '''') AS UMID1, IFNULL(i.QtyUM1, 0) AS QtyIV1, q.QtyUM1, q.CostAmt, q.Remark1, q.iRow ',
        'FROM IM_tblConfirm f JOIN IM_tblConfirmItem q ON q.MRowID = f.MRowID LEFT JOIN IM_tblEntryItem i ON i.RowID = q.IVDRowID ',
        'LEFT JOIN GA_tblEntry e ON e.MRowID = q.IVmRowID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID ',
        'WHERE f.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?) OR f.MRowID = ? ORDER BY f.EntryID, q.iRow'), SessionID);
END //

CREATE PROCEDURE IM_prtMaster(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spPrt_Make(OutputName, 'IM_tmpMaster', CONCAT('SELECT m.MRowID, m.MasterID, m.MasterDate, m.Memo1, m.BranchID, i.RowID, i.DepartID, ',
        'i.StaffID, i.MachineID, i.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, i.StoreID, IFNULL(c.UMID1, '''') AS UMID1, i.QtyUM1, i.QtyBA1, ',
        'i.DevDate, i.Remark1, i.iRow FROM IM_tblMaster m JOIN IM_tblMasterItem i ON i.MRowID = m.MRowID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID ',
        'WHERE m.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?) OR m.MRowID = ? ORDER BY m.MasterID, i.iRow'), SessionID);
END //

DELIMITER ;

DELIMITER //

-- Requisitions (TransIV: the voucher kind they ask for): z<OutputName>_IM_tmpRequire.
CREATE PROCEDURE IM_prtRequire(IN TransIV VARCHAR(10), IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spPrt_Make(OutputName, 'IM_tmpRequire', CONCAT('SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, q.TransIV, e.Memo1, ',
        'e.ObjectID, IFNULL(o.ObjectName1, '''') AS ObjectName1, q.DevDate, q.DevAddr, i.RowID, i.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, ',
        'i.ColorID, i.SizeID, i.StoreID, IFNULL(c.UMID1, '''') AS UMID1, i.QtyUM1, IM_fnQtyRS(i.RowID) AS QtyUM1RS, i.Remark1, i.iRow ',
        'FROM GA_tblEntry e JOIN IM_tblRequire q ON q.MRowID = e.MRowID JOIN IM_tblRequireItem i ON i.MRowID = e.MRowID ',
        'LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID ',
        'WHERE e.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?) OR e.MRowID = ? ORDER BY e.DocumentID, i.iRow'), SessionID);
END //

-- Counts (IST): z<OutputName>_IM_tmpRecord, the count's store and its counted lines.
CREATE PROCEDURE IM_prtRecord(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spPrt_Make(OutputName, 'IM_tmpRecord', CONCAT('SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.Memo1, r.StoreID, ',
        'IFNULL(s.StoreName1, '''') AS StoreName1, i.RowID, i.ItemID, IFNULL(c.ItemName1, '''') AS ItemName1, i.ColorID, i.SizeID, i.LotID, ',
        'i.IdentityID, IFNULL(c.UMID1, '''') AS UMID1, i.QtyUM1, i.Remark1, i.iRow ',
        'FROM GA_tblEntry e JOIN IM_tblRecord r ON r.MRowID = e.MRowID JOIN IM_tblRecordItem i ON i.MRowID = e.MRowID ',
        'LEFT JOIN CL_tblStoreList s ON s.StoreID = r.StoreID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID ',
        'WHERE e.MRowID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = ?) OR e.MRowID = ? ORDER BY e.DocumentID, i.iRow'), SessionID);
END //

-- Safety-stock sheets (IML): z<OutputName>_IM_tmpSafetyStock, the sheet's store and dates above its item lines, then its item groups' lines.
CREATE PROCEDURE IM_prtSafetyStock(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL IM_spPrt_Make(OutputName, 'IM_tmpSafetyStock', CONCAT('SELECT f.MRowID, f.StoreID, IFNULL(s.StoreName1, '''') AS StoreName1, f.BranchID, ',
        'f.Date1, f.Date2, f.Memo1, IF(i.ItemID = '''', i.ItemGrpID, i.ItemID) AS ItemID, ',
        'IFNULL(IF(i.ItemID = '''', g.ItemGrpName1, c.ItemName1), '''') AS ItemName1, i.ColorID, i.SizeID, i.UMID, i.MinQty, i.MaxQty, i.MinAmt, i.MaxAmt ',
        'FROM IM_tblSafetyStock f JOIN IM_tblSafetyStockItem i ON i.MRowID = f.MRowID AND i.SessionID = '''' ',
        'LEFT JOIN CL_tblStoreList s ON s.StoreID = f.StoreID LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID ',
        'LEFT JOIN CL_tblItemGrp g ON g.ItemGrpID = i.ItemGrpID ',
        'WHERE f.MRowID IN (SELECT x.MRowID FROM CZ_tblSelectedList x WHERE x.SessionID = ?) OR f.MRowID = ? ',
        'ORDER BY f.Date1, f.StoreID, i.ItemID = '''', i.ItemID, i.ItemGrpID'), SessionID);
END //

DELIMITER ;

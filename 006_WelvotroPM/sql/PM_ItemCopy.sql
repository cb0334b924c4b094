-- Lines that PM's entry screens take over whole: another document's lines (the "inherit" tool, *_IHR: the document numbered or keyed
-- EntryID in data set DataID: '' this database, else the one CS_fnDataBase names) as new lines, and the lines of an Excel sheet that AP_ImportExcel saved as
-- z<OutputName>_<the screen's staging table> (*_Imp), with the item's names and units. Also the order's tools and request data, and
-- the receipt's cash payment.

DELIMITER //

-- The lines (PM_tmpCopy, as table Item holds them) of the document numbered (Head's column NoCol) or keyed EntryID in data set DataID,
-- whose head h also meets Cond.
CREATE PROCEDURE PM_spItem_IHR(IN DataID VARCHAR(20), IN Item VARCHAR(64), IN Head VARCHAR(64), IN NoCol VARCHAR(64), IN EntryID VARCHAR(50),
    IN Cond VARCHAR(200))
BEGIN
    DECLARE vDb VARCHAR(70) DEFAULT IF(IFNULL(DataID, '') = '', '', CONCAT('`', CS_fnDataBase(DataID), '`.'));
    DROP TEMPORARY TABLE IF EXISTS PM_tmpCopy;
    SET @PM_sql = CONCAT('CREATE TEMPORARY TABLE PM_tmpCopy AS SELECT i.* FROM ', vDb, Item, ' i JOIN ', vDb, Head,
        ' h ON h.MRowID = i.MRowID WHERE (h.', NoCol, ' = ? OR h.MRowID = ?)', Cond);
    SET @PM_id = IFNULL(EntryID, '');
    PREPARE PM_stmt FROM @PM_sql; EXECUTE PM_stmt USING @PM_id, @PM_id; DEALLOCATE PREPARE PM_stmt;
END //

CREATE PROCEDURE PM_spReceiveItem_IHR(IN DataID VARCHAR(20), IN EntryID VARCHAR(50), IN TransID2 VARCHAR(10))
BEGIN
    DECLARE vKey VARCHAR(20) DEFAULT CONCAT('H', RIGHT(PM_fnNewID(), 19));
    CALL PM_spItem_IHR(DataID, 'PM_tblReceiveItem', 'GA_tblEntry', 'DocumentID', EntryID, ' AND h.TransID IN (''PI'', ''PT'')');
    UPDATE PM_tmpCopy c SET c.RowID = PM_fnNewID(), c.MRowID = '';
    INSERT INTO PM_tmpReceiveItem SELECT vKey, c.*, 0 FROM PM_tmpCopy c;
    CALL PM_spReceiveItem_Load('', TransID2, vKey, TRUE);
    DELETE t FROM PM_tmpReceiveItem t WHERE t.SessionID = vKey;
    DROP TEMPORARY TABLE PM_tmpCopy;
END //

CREATE PROCEDURE PM_spOrderItem_IHR(IN DataID VARCHAR(20), IN EntryID VARCHAR(50))
BEGIN
    DECLARE vKey VARCHAR(20) DEFAULT CONCAT('H', RIGHT(PM_fnNewID(), 19));
    CALL PM_spItem_IHR(DataID, 'PM_tblOrderItem', 'PM_tblOrder', 'OrderID', EntryID, '');
    UPDATE PM_tmpCopy c SET c.RowID = PM_fnNewID(), c.MRowID = '';
    INSERT INTO PM_tmpOrderItem SELECT vKey, c.*, 0 FROM PM_tmpCopy c;
    CALL PM_spOrderItem_Load('', vKey, TRUE);
    DELETE t FROM PM_tmpOrderItem t WHERE t.SessionID = vKey;
    DROP TEMPORARY TABLE PM_tmpCopy;
END //

CREATE PROCEDURE PM_spRequestItem_IHR(IN DataID VARCHAR(20), IN EntryID VARCHAR(50))
BEGIN
    DECLARE vKey VARCHAR(20) DEFAULT CONCAT('H', RIGHT(PM_fnNewID(), 19));
    CALL PM_spItem_IHR(DataID, 'PM_tblRequestItem', 'PM_tblRequest', 'RequestID', EntryID, '');
    INSERT INTO PM_tmpRequestItem (SessionID, RowID, MRowID, SOMRowID, MPMRowID, IPMRowID, SODRowID, DevDate, StoreID, ItemID, ColorID, SizeID,
           AbcID, MarginPer, QtyUM1, QtyUM2, QtyUM3, CostUM1, CostAmt, Remark1, Remark2, SignalID, iRow)
    SELECT vKey, PM_fnNewID(), '', i.SOMRowID, i.MPMRowID, i.IPMRowID, i.SODRowID, i.DevDate, i.StoreID, i.ItemID, i.ColorID, i.SizeID,
           i.AbcID, i.MarginPer, i.QtyUM1, i.QtyUM2, i.QtyUM3, i.CostUM1, i.CostAmt, i.Remark1, i.Remark2, i.SignalID, i.iRow
      FROM PM_tmpCopy i;
    CALL PM_spRequestItem_Load('', vKey, TRUE);
    DELETE t FROM PM_tmpRequestItem t WHERE t.SessionID = vKey;
    DROP TEMPORARY TABLE PM_tmpCopy;
END //

CREATE PROCEDURE PM_spPriceMatrixItem_IHR(IN DataID VARCHAR(20), IN EntryID VARCHAR(50))
BEGIN
    DECLARE vKey VARCHAR(20) DEFAULT CONCAT('H', RIGHT(PM_fnNewID(), 19));
    CALL PM_spItem_IHR(DataID, 'PM_tblPriceMatrixItem', 'PM_tblPriceMatrix', 'MatrixID', EntryID, '');
    INSERT INTO PM_tmpPriceMatrixItem (SessionID, RowID, ItemID, ColorID, SizeID, UMID, QtyUM, UnitUM)
    SELECT vKey, PM_fnNewID(), i.ItemID, i.ColorID, i.SizeID, i.UMID, i.QtyUM, i.UnitUM FROM PM_tmpCopy i;
    CALL PM_spPriceMatrixItem_Load(vKey, TRUE);
    DELETE t FROM PM_tmpPriceMatrixItem t WHERE t.SessionID = vKey;
    DROP TEMPORARY TABLE PM_tmpCopy;
END //

-- The sheet z<OutputName>_<Name> with each line's item name and units (a new line: no RowID).
CREATE PROCEDURE PM_spItem_Imp(IN OutputName VARCHAR(100), IN Name VARCHAR(50))
BEGIN
    SET @PM_sql = CONCAT('SELECT s.*, IFNULL(c.ItemName1, '''') AS ItemName1, IFNULL(c.ItemName1, '''') AS CellHint, IFNULL(c.iItem, 0) AS iItem, ',
        'IFNULL(c.UMID1, '''') AS UMID1, IFNULL(c.UMID2, '''') AS UMID2, IFNULL(c.UMID3, '''') AS UMID3, IFNULL(c.Factor, 1) AS Factor, ',
        'IFNULL(c.Factor1, 1) AS Factor1, IFNULL(c.Factor3, 1) AS Factor3 FROM `', REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_', Name), '`', '``'),
        '` s LEFT JOIN CL_tblItemList c ON c.ItemID = s.ItemID');
    PREPARE PM_stmt FROM @PM_sql;
    EXECUTE PM_stmt;
    DEALLOCATE PREPARE PM_stmt;
END //

CREATE PROCEDURE PM_spReceiveItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spItem_Imp(OutputName, 'PM_tmpReceiveItem');
END //

CREATE PROCEDURE PM_spOrderItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spItem_Imp(OutputName, 'PM_tmpOrderItem');
END //

CREATE PROCEDURE PM_spRequestItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spItem_Imp(OutputName, 'PM_tmpRequestItem');
END //

CREATE PROCEDURE PM_spPriceMatrixItem_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL PM_spItem_Imp(OutputName, 'PM_tmpPriceMatrixItem');
END //

DELIMITER ;

-- The order's tools (PM_frmOrderTools): each line's tool (ToolsID), as the request's.
DELIMITER //

CREATE PROCEDURE PM_spOrderTools_Load(IN MRowID VARCHAR(20))
BEGIN
    SELECT i.RowID, i.ItemID, c.ItemName1, i.ColorID, i.SizeID, i.UMID, i.QtyUM, c.UMID1, i.QtyUM1, i.ToolsID
      FROM PM_tblOrderItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE i.MRowID = MRowID
     ORDER BY i.iRow;
END //

CREATE PROCEDURE PM_spOrderTools_Save(IN RowID VARCHAR(20), IN ToolsID VARCHAR(25))
BEGIN
    UPDATE PM_tblOrderItem i SET i.ToolsID = IFNULL(ToolsID, '') WHERE i.RowID = RowID;
END //

-- What an order takes over from the request (PRID) or price comparison (PCID, its requests) it is made from.
CREATE PROCEDURE PM_spOrder_Info(IN PRID VARCHAR(50), IN PCID VARCHAR(50))
BEGIN
    SELECT q.BranchID, q.IsOSS, q.DevReceiver, q.DevMobile
      FROM PM_tblRequest q
     WHERE q.RequestID = PRID
        OR q.MRowID IN (SELECT r.MRowID FROM PM_tblCompare p JOIN PM_tblCompareItem d ON d.MRowID = p.MRowID
                          JOIN PM_tblRequestItem r ON r.RowID = d.PRDRowID WHERE p.EntryID = PCID)
     LIMIT 1;
END //

DELIMITER ;

-- The receipt's cash payment (PM_frmReceiveCP): a cash voucher of TransCB (CP) dated CPDate, numbered CPID (or, with IsAutoID and none
-- given, the next on FixedID), that pays BaseAmt of receipt PIMRowID's debt: the debt account of its vendor on the debit side, on the
-- receipt's own debt document (DebtID its MRowID, as GA_spEntry_Post posts it), and CashAcctID on the credit side; its cash fields
-- (payer, amount) in CB_tblVoucher, as CB_spVoucher_Save keeps them. Returns MRowID, DocumentID, IsReturn.
DELIMITER //

CREATE PROCEDURE PM_spReceive_CP(IN TransCB VARCHAR(10), IN PIMRowID VARCHAR(20), IN CashAcctID VARCHAR(50), IN CPID VARCHAR(50), IN CPDate DATE,
    IN BaseAmt DECIMAL(18,4), IN PRTypeID VARCHAR(50), IN PayerID VARCHAR(50), IN Payer VARCHAR(250), IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN FixedID VARCHAR(50), IN LenNo TINYINT, IN IsFront BOOLEAN, IN IsAutoID BOOLEAN)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT PM_fnNewID();
    DECLARE vNo VARCHAR(100) DEFAULT IFNULL(CPID, '');
    IF vNo = '' AND IFNULL(IsAutoID, 0) THEN
        CALL AD_spTransCode_Get('GA_tblEntry', 'DocumentID', TransCB, FixedID, LenNo, IsFront, vNo);
    END IF;
    INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, EntryTime, Memo1, Memo2, ObjectID, BranchID, TransID, iData, OrglID, OrglRate,
           PRTypeID, iApp, SysID, CreatorID)
    SELECT vID, vNo, CPDate, NOW(), IFNULL(Memo1, ''), IFNULL(Memo2, ''), IFNULL(NULLIF(PayerID, ''), r.DebtObjID), e.BranchID, IFNULL(TransCB, 'CP'),
           e.iData, 'VND', 1, IFNULL(PRTypeID, ''), 3, 'PI', IFNULL(CreatorID, '')
      FROM GA_tblEntry e JOIN PM_tblReceive r ON r.MRowID = e.MRowID WHERE e.MRowID = PIMRowID;
    INSERT INTO GA_tblEntryDetail (RowID, MRowID, SessionID, AccountID, Debit, Credit, OrglAmt, DebtObjID, DebtID, OrglID, OrglRate, Remark1, iRow)
    SELECT PM_fnNewID(), vID, '', r.DebtAcctID, IFNULL(BaseAmt, 0), 0, IFNULL(BaseAmt, 0), IF(r.DebtObjID <> '', r.DebtObjID, e.ObjectID), e.MRowID,
           'VND', 1, IFNULL(Memo1, ''), 1
      FROM GA_tblEntry e JOIN PM_tblReceive r ON r.MRowID = e.MRowID WHERE e.MRowID = PIMRowID
    UNION ALL
    SELECT PM_fnNewID(), vID, '', IFNULL(CashAcctID, ''), 0, IFNULL(BaseAmt, 0), IFNULL(BaseAmt, 0), '', '', 'VND', 1, IFNULL(Memo1, ''), 2
      FROM GA_tblEntry e WHERE e.MRowID = PIMRowID;
    INSERT INTO CB_tblVoucher (MRowID, CashAcctID, Payer, OrglAmt, BaseAmt)
    SELECT vID, IFNULL(CashAcctID, ''), IFNULL(Payer, ''), IFNULL(BaseAmt, 0), IFNULL(BaseAmt, 0) FROM GA_tblEntry e WHERE e.MRowID = vID;
    SELECT vID AS MRowID, vNo AS DocumentID, EXISTS (SELECT 1 FROM GA_tblEntry e WHERE e.MRowID = vID) AS IsReturn;
END //

DELIMITER ;

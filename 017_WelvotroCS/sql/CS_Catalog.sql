-- Inheriting catalogs from a data set (CS_frmColorList ... CS_frmObjectList): each Get lists the data set's rows whose code this
-- database lacks; each Save copies the codes ticked under SessionID (CZ_tblSelectedList.EntryID), or the one row passed.

DELIMITER //

CREATE PROCEDURE CS_spColorList_Get(IN DataID VARCHAR(10))
BEGIN
    CALL CS_spDataGet(DataID, 'CL_tblItemColor', 'NOT EXISTS (SELECT 1 FROM CL_tblItemColor t WHERE t.ColorID = s.ColorID) ORDER BY s.ColorID', NULL);
END //

CREATE PROCEDURE CS_spColorList_Save(IN SessionID VARCHAR(20), IN DataID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    CALL CS_spDataCopy(DataID, 'CL_tblItemColor', 's.ColorID IN (SELECT l.EntryID FROM CZ_tblSelectedList l WHERE l.SessionID = ?)', SessionID);
END //

CREATE PROCEDURE CS_spCostList_Get(IN DataID VARCHAR(10))
BEGIN
    CALL CS_spDataGet(DataID, 'CL_tblCostList', 'NOT EXISTS (SELECT 1 FROM CL_tblCostList t WHERE t.CostID = s.CostID) ORDER BY s.CostID', NULL);
END //

CREATE PROCEDURE CS_spCostList_Save(IN SessionID VARCHAR(20), IN DataID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    CALL CS_spDataCopy(DataID, 'CL_tblCostList', 's.CostID IN (SELECT l.EntryID FROM CZ_tblSelectedList l WHERE l.SessionID = ?)', SessionID);
END //

CREATE PROCEDURE CS_spJobList_Get(IN DataID VARCHAR(10))
BEGIN
    CALL CS_spDataGet(DataID, 'CL_tblJobList', 'NOT EXISTS (SELECT 1 FROM CL_tblJobList t WHERE t.JobID = s.JobID) ORDER BY s.JobID', NULL);
END //

CREATE PROCEDURE CS_spJobList_Save(IN SessionID VARCHAR(20), IN DataID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    CALL CS_spDataCopy(DataID, 'CL_tblJobList', 's.JobID IN (SELECT l.EntryID FROM CZ_tblSelectedList l WHERE l.SessionID = ?)', SessionID);
END //

CREATE PROCEDURE CS_spStageList_Get(IN DataID VARCHAR(10))
BEGIN
    CALL CS_spDataGet(DataID, 'CL_tblPMStage', 'NOT EXISTS (SELECT 1 FROM CL_tblPMStage t WHERE t.StageID = s.StageID) ORDER BY s.StageID', NULL);
END //

CREATE PROCEDURE CS_spStageList_Save(IN SessionID VARCHAR(20), IN DataID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    CALL CS_spDataCopy(DataID, 'CL_tblPMStage', 's.StageID IN (SELECT l.EntryID FROM CZ_tblSelectedList l WHERE l.SessionID = ?)', SessionID);
END //

CREATE PROCEDURE CS_spSizeList_Get(IN DataID VARCHAR(10))
BEGIN
    CALL CS_spDataGet(DataID, 'CL_tblItemSize', 'NOT EXISTS (SELECT 1 FROM CL_tblItemSize t WHERE t.SizeID = s.SizeID) ORDER BY s.SizeID', NULL);
END //

CREATE PROCEDURE CS_spSizeList_Save(IN SessionID VARCHAR(20), IN DataID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    CALL CS_spDataCopy(DataID, 'CL_tblItemSize', 's.SizeID IN (SELECT l.EntryID FROM CZ_tblSelectedList l WHERE l.SessionID = ?)', SessionID);
END //

CREATE PROCEDURE CS_spItemUM_Get(IN DataID VARCHAR(10))
BEGIN
    CALL CS_spDataGet(DataID, 'CL_tblItemUM', 'NOT EXISTS (SELECT 1 FROM CL_tblItemUM t WHERE t.UMID = s.UMID) ORDER BY s.UMID', NULL);
END //

CREATE PROCEDURE CS_spItemUM_Save(IN SessionID VARCHAR(20), IN DataID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    CALL CS_spDataCopy(DataID, 'CL_tblItemUM', 's.UMID IN (SELECT l.EntryID FROM CZ_tblSelectedList l WHERE l.SessionID = ?)', SessionID);
END //

CREATE PROCEDURE CS_spObjectGrp_Get(IN DataID VARCHAR(10))
BEGIN
    CALL CS_spDataGet(DataID, 'CL_tblObjectGrp', 'NOT EXISTS (SELECT 1 FROM CL_tblObjectGrp t WHERE t.ObjGrpID = s.ObjGrpID) ORDER BY s.ObjGrpID', NULL);
END //

CREATE PROCEDURE CS_spObjectGrp_Save(IN SessionID VARCHAR(20), IN DataID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    CALL CS_spDataCopy(DataID, 'CL_tblObjectGrp', 's.ObjGrpID IN (SELECT l.EntryID FROM CZ_tblSelectedList l WHERE l.SessionID = ?)', SessionID);
END //

-- ItemID narrows the list to the codes holding it.
CREATE PROCEDURE CS_spItemList_Get(IN DataID VARCHAR(10), IN ItemID VARCHAR(50))
BEGIN
    CALL CS_spDataGet(DataID, 'CL_tblItemList',
        'NOT EXISTS (SELECT 1 FROM CL_tblItemList t WHERE t.ItemID = s.ItemID) AND s.ItemID LIKE CONCAT(''%'', ?, ''%'') ORDER BY s.ItemID', IFNULL(ItemID, ''));
END //

-- Also what CS_frmNorm's missing-item button runs: the codes CS_spNorm_Calc staged under SessionID.
CREATE PROCEDURE CS_spItemList_Save(IN SessionID VARCHAR(20), IN DataID VARCHAR(10), IN CreatorID VARCHAR(20))
BEGIN
    CALL CS_spDataCopy(DataID, 'CL_tblItemList', 's.ItemID IN (SELECT l.EntryID FROM CZ_tblSelectedList l WHERE l.SessionID = ?)', SessionID);
END //

CREATE PROCEDURE CS_spItemGrp_Get(IN DataID VARCHAR(10))
BEGIN
    CALL CS_spDataGet(DataID, 'CL_tblItemGrp', 'NOT EXISTS (SELECT 1 FROM CL_tblItemGrp t WHERE t.ItemGrpID = s.ItemGrpID) ORDER BY s.ItemGrpID', NULL);
END //

-- One ticked group, with the store, accounts, job and stage of this database that the user set on its row.
CREATE PROCEDURE CS_spItemGrp_Save(IN DataID VARCHAR(10), IN ItemGrpID VARCHAR(50), IN IvmAcctID VARCHAR(50), IN OffAcctID VARCHAR(50),
    IN CostAcctID VARCHAR(50), IN SaleAcctID VARCHAR(50), IN StoreID VARCHAR(50), IN StageID VARCHAR(50), IN JobID VARCHAR(50), IN CreatorID VARCHAR(20))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblItemGrp g WHERE g.ItemGrpID = ItemGrpID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã nhóm hàng đã có.';
    END IF;
    CALL CS_spDataCopy(DataID, 'CL_tblItemGrp', 's.ItemGrpID = ?', ItemGrpID);
    UPDATE CL_tblItemGrp g
       SET g.IvmAcctID = IFNULL(IvmAcctID, ''), g.OffAcctID = IFNULL(OffAcctID, ''), g.CostAcctID = IFNULL(CostAcctID, ''),
           g.SaleAcctID = IFNULL(SaleAcctID, ''), g.StoreID = IFNULL(StoreID, ''), g.StageID = IFNULL(StageID, ''), g.JobID = IFNULL(JobID, ''),
           g.CreatorID = IFNULL(CreatorID, ''), g.CreatedDate = NOW()
     WHERE g.ItemGrpID = ItemGrpID;
END //

CREATE PROCEDURE CS_spObjectList_Get(IN DataID VARCHAR(10))
BEGIN
    CALL CS_spDataGet(DataID, 'CL_tblObjectList', 'NOT EXISTS (SELECT 1 FROM CL_tblObjectList t WHERE t.ObjectID = s.ObjectID) ORDER BY s.ObjectID', NULL);
END //

-- One ticked object, with the staff and payment term of this database that the user set on its row.
CREATE PROCEDURE CS_spObjectList_Save(IN DataID VARCHAR(10), IN ObjectID VARCHAR(50), IN StaffID VARCHAR(50), IN PaymentID VARCHAR(50), IN CreatorID VARCHAR(20))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblObjectList o WHERE o.ObjectID = ObjectID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã đối tượng đã có.';
    END IF;
    CALL CS_spDataCopy(DataID, 'CL_tblObjectList', 's.ObjectID = ?', ObjectID);
    UPDATE CL_tblObjectList o
       SET o.StaffID = IFNULL(StaffID, ''), o.PaymentID = IFNULL(PaymentID, ''), o.CreatorID = IFNULL(CreatorID, ''), o.CreatedDate = NOW()
     WHERE o.ObjectID = ObjectID;
END //

DELIMITER ;

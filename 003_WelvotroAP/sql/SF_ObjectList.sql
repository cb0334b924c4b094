-- The accounts that SF_Accounts fetches from the order-exchange web API, saved into CL's object list and its addresses
-- (iSave 2 = created there, 3 = changed there: both add the object when it is new and then write its fields).

DELIMITER //

CREATE PROCEDURE SF_spObjectList_Save(IN ObjectID VARCHAR(50), IN ObjGrpID VARCHAR(50), IN ObjectName1 VARCHAR(250),
    IN ObjectName2 VARCHAR(250), IN DebtRecAcctID VARCHAR(50), IN DebtPayAcctID VARCHAR(50), IN StaffID VARCHAR(50),
    IN OrglID VARCHAR(50), IN PaymentID VARCHAR(50), IN IsCustomer BOOLEAN, IN IsVendor BOOLEAN, IN IsBank BOOLEAN,
    IN IsEmployee BOOLEAN, IN IsDepartment BOOLEAN, IN IsDenySelling BOOLEAN, IN IsDenyPayment BOOLEAN, IN IsOversea BOOLEAN,
    IN IsNoneVat BOOLEAN, IN IsBorrow BOOLEAN, IN IsFixed BOOLEAN, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20),
    IN CreatedDate DATETIME, IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblObjectList x WHERE x.ObjectID = ObjectID) THEN
        INSERT INTO CL_tblObjectList (ObjectID, CreatorID, CreatedDate)
        VALUES (ObjectID, IFNULL(CreatorID, ''), IF(CreatedDate IS NULL OR CreatedDate < '1753-01-01', NOW(), CreatedDate));
    END IF;
    UPDATE CL_tblObjectList t
       SET t.ObjGrpID = IFNULL(ObjGrpID, ''), t.ObjectName1 = IFNULL(ObjectName1, ''), t.ObjectName2 = IFNULL(ObjectName2, ''),
           t.DebtRecAcctID = IFNULL(DebtRecAcctID, ''), t.DebtPayAcctID = IFNULL(DebtPayAcctID, ''), t.StaffID = IFNULL(StaffID, ''),
           t.OrglID = IFNULL(OrglID, ''), t.PaymentID = IFNULL(PaymentID, ''), t.IsCustomer = IFNULL(IsCustomer, 0),
           t.IsVendor = IFNULL(IsVendor, 0), t.IsBank = IFNULL(IsBank, 0), t.IsEmployee = IFNULL(IsEmployee, 0),
           t.IsDepartment = IFNULL(IsDepartment, 0), t.IsDenySelling = IFNULL(IsDenySelling, 0),
           t.IsDenyPayment = IFNULL(IsDenyPayment, 0), t.IsOversea = IFNULL(IsOversea, 0), t.IsNoneVat = IFNULL(IsNoneVat, 0),
           t.IsBorrow = IFNULL(IsBorrow, 0), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ObjectID = ObjectID;
END //

CREATE PROCEDURE SF_spObjectAddr_Save(IN MRowID VARCHAR(50), IN ObjectID VARCHAR(50), IN Name VARCHAR(250), IN Addr VARCHAR(500),
    IN Contact VARCHAR(250), IN Tel VARCHAR(50), IN Fax VARCHAR(50), IN Remark VARCHAR(500), IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblObjectAddr x WHERE x.MRowID = MRowID) THEN
        INSERT INTO CL_tblObjectAddr (MRowID, CreatorID) VALUES (MRowID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblObjectAddr t
       SET t.ObjectID = IFNULL(ObjectID, ''), t.Name = IFNULL(Name, ''), t.Addr = IFNULL(Addr, ''), t.Contact = IFNULL(Contact, ''),
           t.Tel = IFNULL(Tel, ''), t.Fax = IFNULL(Fax, '')
     WHERE t.MRowID = MRowID;
END //

DELIMITER ;

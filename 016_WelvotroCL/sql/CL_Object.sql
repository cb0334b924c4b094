-- Objects (customers, suppliers, staff) with their groups, addresses, banks, signers and departments.

CREATE TABLE CL_tblObjectGrp (
    ObjGrpID       VARCHAR(50) NOT NULL PRIMARY KEY,
    ObjGrpName1    VARCHAR(250) NOT NULL DEFAULT '',
    ObjGrpName2    VARCHAR(250) NOT NULL DEFAULT '',
    AutoID         VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblObjectAddr (
    MRowID         VARCHAR(50) NOT NULL DEFAULT (REPLACE(UUID(), '-', '')) PRIMARY KEY,
    ObjectID       VARCHAR(50) NOT NULL DEFAULT '',
    Name           VARCHAR(250) NOT NULL DEFAULT '',
    Addr           VARCHAR(500) NOT NULL DEFAULT '',
    Tel            VARCHAR(50) NOT NULL DEFAULT '',
    Fax            VARCHAR(50) NOT NULL DEFAULT '',
    Contact        VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblObjectBank (
    MRowID         VARCHAR(50) NOT NULL DEFAULT (REPLACE(UUID(), '-', '')) PRIMARY KEY,
    ObjectID       VARCHAR(50) NOT NULL DEFAULT '',
    BankNo         VARCHAR(50) NOT NULL DEFAULT '',
    BankSwift      VARCHAR(50) NOT NULL DEFAULT '',
    BankName       VARCHAR(250) NOT NULL DEFAULT '',
    BankBranch     VARCHAR(50) NOT NULL DEFAULT '',
    BankCity       VARCHAR(50) NOT NULL DEFAULT '',
    BankAddr       VARCHAR(500) NOT NULL DEFAULT '',
    OwnerName      VARCHAR(250) NOT NULL DEFAULT '',
    OwnerCode      VARCHAR(250) NOT NULL DEFAULT '',
    OwnerAddr      VARCHAR(250) NOT NULL DEFAULT '',
    OwnerTel       VARCHAR(250) NOT NULL DEFAULT '',
    IsDefault      BOOLEAN NOT NULL DEFAULT 0,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblObjectSigner (
    RowID          VARCHAR(50) NOT NULL DEFAULT (REPLACE(UUID(), '-', '')) PRIMARY KEY,
    ObjectID       VARCHAR(50) NOT NULL DEFAULT '',
    SNSigner       VARCHAR(250) NOT NULL DEFAULT '',
    SNTitle        VARCHAR(250) NOT NULL DEFAULT '',
    SNGender       VARCHAR(50) NOT NULL DEFAULT '',
    SNRemark       VARCHAR(500) NOT NULL DEFAULT '',
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblObjectDepart (
    ObjectID       VARCHAR(50) NOT NULL PRIMARY KEY,
    BranchID       VARCHAR(50) NOT NULL DEFAULT '',
    SalaryAcctID   VARCHAR(50) NOT NULL DEFAULT '',
    ExpAcctID      VARCHAR(50) NOT NULL DEFAULT '',
    ProjID         VARCHAR(50) NOT NULL DEFAULT '',
    JobID          VARCHAR(50) NOT NULL DEFAULT '',
    CostID         VARCHAR(50) NOT NULL DEFAULT '',
    iEmpMin        INT NOT NULL DEFAULT 0,
    iEmpMax        INT NOT NULL DEFAULT 0,
    iEmpAVG        INT NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblObjectList (
    ObjectID       VARCHAR(50) NOT NULL PRIMARY KEY,
    ObjGrpID       VARCHAR(50) NOT NULL DEFAULT '',
    ObjectName1    VARCHAR(250) NOT NULL DEFAULT '',
    ObjectName2    VARCHAR(250) NOT NULL DEFAULT '',
    Address1       VARCHAR(500) NOT NULL DEFAULT '',
    Address2       VARCHAR(500) NOT NULL DEFAULT '',
    TaxCode        VARCHAR(50) NOT NULL DEFAULT '',
    IDNumber       VARCHAR(50) NOT NULL DEFAULT '',  -- the customer's identity card number, which the sales note's invoice takes (SM_frmDelivery)
    Tel            VARCHAR(50) NOT NULL DEFAULT '',
    Fax            VARCHAR(50) NOT NULL DEFAULT '',
    Email          VARCHAR(100) NOT NULL DEFAULT '',
    Contact        VARCHAR(250) NOT NULL DEFAULT '',
    Title          VARCHAR(250) NOT NULL DEFAULT '',
    Mobile         VARCHAR(50) NOT NULL DEFAULT '',
    OrglID         VARCHAR(50) NOT NULL DEFAULT '',
    DebtRecAcctID  VARCHAR(50) NOT NULL DEFAULT '',
    DebtPayAcctID  VARCHAR(50) NOT NULL DEFAULT '',
    StaffID        VARCHAR(50) NOT NULL DEFAULT '',
    PaymentID      VARCHAR(50) NOT NULL DEFAULT '',
    DistrictID     VARCHAR(50) NOT NULL DEFAULT '',
    ProvinceID     VARCHAR(50) NOT NULL DEFAULT '',
    ZoneID         VARCHAR(50) NOT NULL DEFAULT '',
    NationID       VARCHAR(50) NOT NULL DEFAULT '',
    InvForm        VARCHAR(50) NOT NULL DEFAULT '',
    InvSeri        VARCHAR(50) NOT NULL DEFAULT '',
    Buyer          VARCHAR(250) NOT NULL DEFAULT '',
    BuyMobile      VARCHAR(50) NOT NULL DEFAULT '',
    BuyEmail       VARCHAR(100) NOT NULL DEFAULT '',
    Remark         VARCHAR(500) NOT NULL DEFAULT '',
    IsCustomer     BOOLEAN NOT NULL DEFAULT 0,
    IsVendor       BOOLEAN NOT NULL DEFAULT 0,
    IsBank         BOOLEAN NOT NULL DEFAULT 0,
    IsEmployee     BOOLEAN NOT NULL DEFAULT 0,
    IsDepartment   BOOLEAN NOT NULL DEFAULT 0,
    IsDenyPayment  BOOLEAN NOT NULL DEFAULT 0,
    IsDenySelling  BOOLEAN NOT NULL DEFAULT 0,
    IsOversea      BOOLEAN NOT NULL DEFAULT 0,
    IsNoneVat      BOOLEAN NOT NULL DEFAULT 0,
    IsBorrow       BOOLEAN NOT NULL DEFAULT 0,
    CodeID         VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE PROCEDURE CL_spObjectGrp_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblObjectGrp t) q ', CL_fnWhere(`Where`), ' ORDER BY q.ObjGrpID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spObjectGrp_Save(IN ObjGrpID VARCHAR(50), IN ObjGrpName1 VARCHAR(250), IN ObjGrpName2 VARCHAR(250), IN AutoID VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblObjectGrp x WHERE x.ObjGrpID = ObjGrpID) THEN
        INSERT INTO CL_tblObjectGrp (ObjGrpID, CreatorID) VALUES (ObjGrpID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblObjectGrp t
       SET t.ObjGrpName1 = IFNULL(ObjGrpName1, ''), t.ObjGrpName2 = IFNULL(ObjGrpName2, ''),
           t.AutoID = IFNULL(AutoID, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ObjGrpID = ObjGrpID;
END //

CREATE PROCEDURE CL_spObjectGrp_Del(IN ObjGrpID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblObjectList u WHERE u.ObjGrpID = ObjGrpID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblObjectGrp t WHERE t.ObjGrpID = ObjGrpID;
END //

CREATE PROCEDURE CL_spObjectGrp_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblObjectGrp', 'ObjGrpID', CreatorID, OutputName);
END //

-- With the object's nation and remark, which the documents' address buttons (SO, SI, IS, IR) take along with the address.
CREATE PROCEDURE CL_spObjectAddr_Get(IN ObjectID VARCHAR(50))
BEGIN
    SELECT t.*, IFNULL(o.NationID, '') AS NationID, IFNULL(o.Remark, '') AS Remark
      FROM CL_tblObjectAddr t LEFT JOIN CL_tblObjectList o ON o.ObjectID = t.ObjectID WHERE t.ObjectID = ObjectID ORDER BY t.MRowID;
END //

CREATE PROCEDURE CL_spObjectAddr_Save(IN ObjectID VARCHAR(50), IN MRowID VARCHAR(50), IN Name VARCHAR(250), IN Addr VARCHAR(500), IN Tel VARCHAR(50), IN Fax VARCHAR(50), IN Contact VARCHAR(250))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblObjectAddr x WHERE x.MRowID = MRowID) THEN
        INSERT INTO CL_tblObjectAddr (MRowID) VALUES (MRowID);
    END IF;
    UPDATE CL_tblObjectAddr t
       SET t.ObjectID = IFNULL(ObjectID, ''), t.Name = IFNULL(Name, ''), t.Addr = IFNULL(Addr, ''),
           t.Tel = IFNULL(Tel, ''), t.Fax = IFNULL(Fax, ''), t.Contact = IFNULL(Contact, '')
     WHERE t.MRowID = MRowID;
END //

CREATE PROCEDURE CL_spObjectAddr_Del(IN MRowID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblObjectAddr t WHERE t.MRowID = MRowID;
END //

CREATE PROCEDURE CL_spObjectAddr_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblObjectAddr', 'MRowID', '', OutputName);
END //

CREATE PROCEDURE CL_spObjectBank_Get(IN ObjectID VARCHAR(50))
BEGIN
    SELECT t.* FROM CL_tblObjectBank t WHERE t.ObjectID = ObjectID ORDER BY t.MRowID;
END //

CREATE PROCEDURE CL_spObjectBank_Save(IN ObjectID VARCHAR(50), IN MRowID VARCHAR(50), IN BankNo VARCHAR(50), IN BankSwift VARCHAR(50), IN BankName VARCHAR(250), IN BankBranch VARCHAR(50), IN BankCity VARCHAR(50), IN BankAddr VARCHAR(500), IN OwnerName VARCHAR(250), IN OwnerCode VARCHAR(250), IN OwnerAddr VARCHAR(250), IN OwnerTel VARCHAR(250), IN IsDefault BOOLEAN, IN IsLocked BOOLEAN)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblObjectBank x WHERE x.MRowID = MRowID) THEN
        INSERT INTO CL_tblObjectBank (MRowID) VALUES (MRowID);
    END IF;
    UPDATE CL_tblObjectBank t
       SET t.ObjectID = IFNULL(ObjectID, ''), t.BankNo = IFNULL(BankNo, ''), t.BankSwift = IFNULL(BankSwift, ''),
           t.BankName = IFNULL(BankName, ''), t.BankBranch = IFNULL(BankBranch, ''), t.BankCity = IFNULL(BankCity, ''),
           t.BankAddr = IFNULL(BankAddr, ''), t.OwnerName = IFNULL(OwnerName, ''), t.OwnerCode = IFNULL(OwnerCode, ''),
           t.OwnerAddr = IFNULL(OwnerAddr, ''), t.OwnerTel = IFNULL(OwnerTel, ''), t.IsDefault = IFNULL(IsDefault, 0),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.MRowID = MRowID;
END //

CREATE PROCEDURE CL_spObjectBank_Del(IN MRowID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblObjectBank t WHERE t.MRowID = MRowID;
END //

CREATE PROCEDURE CL_spObjectBank_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblObjectBank', 'MRowID', '', OutputName);
END //

CREATE PROCEDURE CL_spObjectSigner_Get(IN ObjectID VARCHAR(50))
BEGIN
    SELECT t.* FROM CL_tblObjectSigner t WHERE t.ObjectID = ObjectID ORDER BY t.RowID;
END //

CREATE PROCEDURE CL_spObjectSigner_Save(IN ObjectID VARCHAR(50), IN RowID VARCHAR(50), IN SNSigner VARCHAR(250), IN SNTitle VARCHAR(250), IN SNGender VARCHAR(50), IN SNRemark VARCHAR(500))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblObjectSigner x WHERE x.RowID = RowID) THEN
        INSERT INTO CL_tblObjectSigner (RowID) VALUES (RowID);
    END IF;
    UPDATE CL_tblObjectSigner t
       SET t.ObjectID = IFNULL(ObjectID, ''), t.SNSigner = IFNULL(SNSigner, ''), t.SNTitle = IFNULL(SNTitle, ''),
           t.SNGender = IFNULL(SNGender, ''), t.SNRemark = IFNULL(SNRemark, '')
     WHERE t.RowID = RowID;
END //

CREATE PROCEDURE CL_spObjectSigner_Del(IN RowID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblObjectSigner t WHERE t.RowID = RowID;
END //

CREATE PROCEDURE CL_spObjectSigner_Imp(IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblObjectSigner', 'RowID', '', OutputName);
END //

-- The object's one row (its name, and its settings or empty ones before the first save).
CREATE PROCEDURE CL_spObjectDepart_Get(IN ObjectID VARCHAR(50))
BEGIN
    SELECT o.ObjectID, o.ObjectName1, IFNULL(t.BranchID, '') AS BranchID, IFNULL(t.SalaryAcctID, '') AS SalaryAcctID,
           IFNULL(t.ExpAcctID, '') AS ExpAcctID, IFNULL(t.ProjID, '') AS ProjID, IFNULL(t.JobID, '') AS JobID, IFNULL(t.CostID, '') AS CostID,
           IFNULL(t.iEmpMin, 0) AS iEmpMin, IFNULL(t.iEmpMax, 0) AS iEmpMax, IFNULL(t.iEmpAVG, 0) AS iEmpAVG
      FROM CL_tblObjectList o LEFT JOIN CL_tblObjectDepart t ON t.ObjectID = o.ObjectID
     WHERE o.ObjectID = ObjectID;
END //

CREATE PROCEDURE CL_spObjectDepart_Save(IN ObjectID VARCHAR(50), IN BranchID VARCHAR(50), IN SalaryAcctID VARCHAR(50), IN ExpAcctID VARCHAR(50), IN ProjID VARCHAR(50), IN JobID VARCHAR(50), IN CostID VARCHAR(50), IN iEmpMin INT, IN iEmpMax INT, IN iEmpAVG INT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblObjectDepart x WHERE x.ObjectID = ObjectID) THEN
        INSERT INTO CL_tblObjectDepart (ObjectID) VALUES (ObjectID);
    END IF;
    UPDATE CL_tblObjectDepart t
       SET t.BranchID = IFNULL(BranchID, ''), t.SalaryAcctID = IFNULL(SalaryAcctID, ''),
           t.ExpAcctID = IFNULL(ExpAcctID, ''), t.ProjID = IFNULL(ProjID, ''), t.JobID = IFNULL(JobID, ''),
           t.CostID = IFNULL(CostID, ''), t.iEmpMin = IFNULL(iEmpMin, 0), t.iEmpMax = IFNULL(iEmpMax, 0),
           t.iEmpAVG = IFNULL(iEmpAVG, 0)
     WHERE t.ObjectID = ObjectID;
END //

CREATE PROCEDURE CL_spObjectList_Find(IN iSPC TINYINT UNSIGNED, IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.*, g.ObjGrpName1 AS ObjGrpName FROM CL_tblObjectList t ',
                         'LEFT JOIN CL_tblObjectGrp g ON g.ObjGrpID = t.ObjGrpID) q ', CL_fnWhere(`Where`), ' ORDER BY q.ObjectID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spObjectList_Save(IN ObjGrpID VARCHAR(50), IN ObjectID VARCHAR(50), IN ObjectName1 VARCHAR(250), IN ObjectName2 VARCHAR(250), IN Address1 VARCHAR(500), IN Address2 VARCHAR(500), IN TaxCode VARCHAR(50), IN Tel VARCHAR(50), IN Fax VARCHAR(50), IN Email VARCHAR(100), IN Contact VARCHAR(250), IN Title VARCHAR(250), IN Mobile VARCHAR(50), IN OrglID VARCHAR(50), IN DebtRecAcctID VARCHAR(50), IN DebtPayAcctID VARCHAR(50), IN StaffID VARCHAR(50), IN PaymentID VARCHAR(50), IN DistrictID VARCHAR(50), IN ProvinceID VARCHAR(50), IN ZoneID VARCHAR(50), IN NationID VARCHAR(50), IN InvForm VARCHAR(50), IN InvSeri VARCHAR(50), IN Buyer VARCHAR(250), IN BuyMobile VARCHAR(50), IN BuyEmail VARCHAR(100), IN Remark VARCHAR(500), IN IsCustomer BOOLEAN, IN IsVendor BOOLEAN, IN IsBank BOOLEAN, IN IsEmployee BOOLEAN, IN IsDepartment BOOLEAN, IN IsDenyPayment BOOLEAN, IN IsDenySelling BOOLEAN, IN IsOversea BOOLEAN, IN IsNoneVat BOOLEAN, IN IsBorrow BOOLEAN, IN CodeID VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblObjectList x WHERE x.ObjectID = ObjectID) THEN
        INSERT INTO CL_tblObjectList (ObjectID, CreatorID) VALUES (ObjectID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblObjectList t
       SET t.ObjGrpID = IFNULL(ObjGrpID, ''), t.ObjectName1 = IFNULL(ObjectName1, ''),
           t.ObjectName2 = IFNULL(ObjectName2, ''), t.Address1 = IFNULL(Address1, ''),
           t.Address2 = IFNULL(Address2, ''), t.TaxCode = IFNULL(TaxCode, ''), t.Tel = IFNULL(Tel, ''),
           t.Fax = IFNULL(Fax, ''), t.Email = IFNULL(Email, ''), t.Contact = IFNULL(Contact, ''),
           t.Title = IFNULL(Title, ''), t.Mobile = IFNULL(Mobile, ''), t.OrglID = IFNULL(OrglID, ''),
           t.DebtRecAcctID = IFNULL(DebtRecAcctID, ''), t.DebtPayAcctID = IFNULL(DebtPayAcctID, ''),
           t.StaffID = IFNULL(StaffID, ''), t.PaymentID = IFNULL(PaymentID, ''), t.DistrictID = IFNULL(DistrictID, ''),
           t.ProvinceID = IFNULL(ProvinceID, ''), t.ZoneID = IFNULL(ZoneID, ''), t.NationID = IFNULL(NationID, ''),
           t.InvForm = IFNULL(InvForm, ''), t.InvSeri = IFNULL(InvSeri, ''), t.Buyer = IFNULL(Buyer, ''),
           t.BuyMobile = IFNULL(BuyMobile, ''), t.BuyEmail = IFNULL(BuyEmail, ''), t.Remark = IFNULL(Remark, ''),
           t.IsCustomer = IFNULL(IsCustomer, 0), t.IsVendor = IFNULL(IsVendor, 0), t.IsBank = IFNULL(IsBank, 0),
           t.IsEmployee = IFNULL(IsEmployee, 0), t.IsDepartment = IFNULL(IsDepartment, 0),
           t.IsDenyPayment = IFNULL(IsDenyPayment, 0), t.IsDenySelling = IFNULL(IsDenySelling, 0),
           t.IsOversea = IFNULL(IsOversea, 0), t.IsNoneVat = IFNULL(IsNoneVat, 0), t.IsBorrow = IFNULL(IsBorrow, 0),
           t.CodeID = IFNULL(CodeID, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ObjectID = ObjectID;
END //

CREATE PROCEDURE CL_spObjectList_Del(IN ObjectID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblLocalList u WHERE u.ObjectID = ObjectID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblProjectList u WHERE u.ObjectID = ObjectID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblObjectList t WHERE t.ObjectID = ObjectID;
END //

CREATE PROCEDURE CL_spObjectList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblObjectList', 'ObjectID', CreatorID, OutputName);
END //

-- The other objects that hold the same code or the same tax code.
CREATE PROCEDURE CL_spObjectList_Dup(IN ObjectID VARCHAR(50), IN TaxCode VARCHAR(50))
BEGIN
    SELECT t.ObjectID, t.ObjectName1, t.TaxCode, t.Address1 FROM CL_tblObjectList t
     WHERE t.ObjectID <> ObjectID AND IFNULL(TaxCode, '') <> '' AND t.TaxCode = TaxCode;
END //

DELIMITER ;

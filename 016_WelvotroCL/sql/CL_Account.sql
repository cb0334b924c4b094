-- Accounts, VAT, payments, bank accounts, costs, currencies, jobs, projects, receipt/payment types, stores, locals, signals.

CREATE TABLE CL_tblAccountList (
    AccountID      VARCHAR(50) NOT NULL PRIMARY KEY,
    AccountName1   VARCHAR(250) NOT NULL DEFAULT '',
    AccountName2   VARCHAR(250) NOT NULL DEFAULT '',
    ParentID       VARCHAR(50) NOT NULL DEFAULT '',
    IsParent       BOOLEAN NOT NULL DEFAULT 0,
    iAccount       TINYINT UNSIGNED NOT NULL DEFAULT 0,
    IsProj         BOOLEAN NOT NULL DEFAULT 0,
    IsJob          BOOLEAN NOT NULL DEFAULT 0,
    IsCost         BOOLEAN NOT NULL DEFAULT 0,
    BranchID       VARCHAR(50) NOT NULL DEFAULT '',
    OrglID         VARCHAR(50) NOT NULL DEFAULT '',
    BankAcNoID     VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblVatList (
    VatID          VARCHAR(50) NOT NULL PRIMARY KEY,
    VatName1       VARCHAR(250) NOT NULL DEFAULT '',
    VatName2       VARCHAR(250) NOT NULL DEFAULT '',
    VatAcctID      VARCHAR(50) NOT NULL DEFAULT '',
    VatPer         DECIMAL(18,4) NOT NULL DEFAULT 0,
    PrintText      VARCHAR(500) NOT NULL DEFAULT '',
    FormID         VARCHAR(50) NOT NULL DEFAULT '',
    GroupID        VARCHAR(50) NOT NULL DEFAULT '',
    IsAftVat       BOOLEAN NOT NULL DEFAULT 0,
    IsOutput       BOOLEAN NOT NULL DEFAULT 0,
    IsPrint        BOOLEAN NOT NULL DEFAULT 0,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblPaymentList (
    PaymentID      VARCHAR(50) NOT NULL PRIMARY KEY,
    PaymentName1   VARCHAR(250) NOT NULL DEFAULT '',
    PaymentName2   VARCHAR(250) NOT NULL DEFAULT '',
    DueDayCode     VARCHAR(50) NOT NULL DEFAULT '',
    DueDayValue    DECIMAL(18,4) NOT NULL DEFAULT 0,
    DebtDayCode    VARCHAR(50) NOT NULL DEFAULT '',
    DebtDayValue   DECIMAL(18,4) NOT NULL DEFAULT 0,
    DisDay         DECIMAL(18,4) NOT NULL DEFAULT 0,
    DisPer         DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblBankAcno (
    BankAcnoID     VARCHAR(50) NOT NULL PRIMARY KEY,
    CodeID         VARCHAR(50) NOT NULL DEFAULT '',
    BankNo         VARCHAR(50) NOT NULL DEFAULT '',
    BankName       VARCHAR(250) NOT NULL DEFAULT '',
    BankBranch     VARCHAR(50) NOT NULL DEFAULT '',
    BankCity       VARCHAR(50) NOT NULL DEFAULT '',
    BankAddress    VARCHAR(500) NOT NULL DEFAULT '',
    OwnerName      VARCHAR(250) NOT NULL DEFAULT '',
    OwnerCode      VARCHAR(250) NOT NULL DEFAULT '',
    OwnerAddr      VARCHAR(250) NOT NULL DEFAULT '',
    OwnerTel       VARCHAR(250) NOT NULL DEFAULT '',
    ContractNo     VARCHAR(50) NOT NULL DEFAULT '',
    ContractDate   DATETIME NULL,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblCostList (
    CostID         VARCHAR(50) NOT NULL PRIMARY KEY,
    CostName1      VARCHAR(250) NOT NULL DEFAULT '',
    CostName2      VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblForgList (
    ForgID         VARCHAR(50) NOT NULL PRIMARY KEY,
    ForgName       VARCHAR(250) NOT NULL DEFAULT '',
    FixedRate      DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsMultiply     BOOLEAN NOT NULL DEFAULT 0,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblJobList (
    JobID          VARCHAR(50) NOT NULL PRIMARY KEY,
    JobName1       VARCHAR(250) NOT NULL DEFAULT '',
    JobName2       VARCHAR(250) NOT NULL DEFAULT '',
    IsProduct      BOOLEAN NOT NULL DEFAULT 0,
    SOMRowID       VARCHAR(50)  NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblProjectList (
    ProjectID      VARCHAR(50) NOT NULL PRIMARY KEY,
    ProjectName1   VARCHAR(250) NOT NULL DEFAULT '',
    ProjectName2   VARCHAR(250) NOT NULL DEFAULT '',
    ObjectID       VARCHAR(50) NOT NULL DEFAULT '',
    Date1          DATETIME NULL,
    Date2          DATETIME NULL,
    Amount         DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblPRTypeList (
    PRTypeID       VARCHAR(50) NOT NULL PRIMARY KEY,
    PRTypeName1    VARCHAR(250) NOT NULL DEFAULT '',
    PRTypeName2    VARCHAR(250) NOT NULL DEFAULT '',
    iPRType        TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CFID           VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblStoreList (
    StoreID        VARCHAR(50) NOT NULL PRIMARY KEY,
    StoreName1     VARCHAR(250) NOT NULL DEFAULT '',
    StoreName2     VARCHAR(250) NOT NULL DEFAULT '',
    BranchID       VARCHAR(50) NOT NULL DEFAULT '',
    iStore         TINYINT UNSIGNED NOT NULL DEFAULT 0,
    IsLocal        BOOLEAN NOT NULL DEFAULT 0,
    IsAlerts       BOOLEAN NOT NULL DEFAULT 0,
    IsConfirm      BOOLEAN NOT NULL DEFAULT 0,
    IsNoneAvg      BOOLEAN NOT NULL DEFAULT 0,
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblLocalList (
    LocalID        VARCHAR(50) NOT NULL PRIMARY KEY,
    LocalName1     VARCHAR(250) NOT NULL DEFAULT '',
    LocalName2     VARCHAR(250) NOT NULL DEFAULT '',
    ObjectID       VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblSignal (
    SignalID       VARCHAR(50) NOT NULL PRIMARY KEY,
    SignalName1    VARCHAR(250) NOT NULL DEFAULT '',
    SignalName2    VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE PROCEDURE CL_spAccountList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblAccountList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.AccountID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spAccountList_Save(IN AccountID VARCHAR(50), IN AccountName1 VARCHAR(250), IN AccountName2 VARCHAR(250), IN ParentID VARCHAR(50), IN IsParent BOOLEAN, IN iAccount TINYINT UNSIGNED, IN IsProj BOOLEAN, IN IsJob BOOLEAN, IN IsCost BOOLEAN, IN BranchID VARCHAR(50), IN OrglID VARCHAR(50), IN BankAcNoID VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblAccountList x WHERE x.AccountID = AccountID) THEN
        INSERT INTO CL_tblAccountList (AccountID, CreatorID) VALUES (AccountID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblAccountList t
       SET t.AccountName1 = IFNULL(AccountName1, ''), t.AccountName2 = IFNULL(AccountName2, ''),
           t.ParentID = IFNULL(ParentID, ''), t.IsParent = IFNULL(IsParent, 0), t.iAccount = IFNULL(iAccount, 0),
           t.IsProj = IFNULL(IsProj, 0), t.IsJob = IFNULL(IsJob, 0), t.IsCost = IFNULL(IsCost, 0),
           t.BranchID = IFNULL(BranchID, ''), t.OrglID = IFNULL(OrglID, ''), t.BankAcNoID = IFNULL(BankAcNoID, ''),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.AccountID = AccountID;
END //

CREATE PROCEDURE CL_spAccountList_Del(IN AccountID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblAccountList u WHERE u.ParentID = AccountID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblItemList u WHERE u.IvmAcctID = AccountID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblItemGrp u WHERE u.IvmAcctID = AccountID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblVatList u WHERE u.VatAcctID = AccountID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblAccountList t WHERE t.AccountID = AccountID;
END //

CREATE PROCEDURE CL_spAccountList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblAccountList', 'AccountID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spVatList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblVatList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.VatID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spVatList_Save(IN VatID VARCHAR(50), IN VatName1 VARCHAR(250), IN VatName2 VARCHAR(250), IN VatAcctID VARCHAR(50), IN VatPer DECIMAL(18,4), IN PrintText VARCHAR(500), IN FormID VARCHAR(50), IN GroupID VARCHAR(50), IN IsAftVat BOOLEAN, IN IsOutput BOOLEAN, IN IsPrint BOOLEAN, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblVatList x WHERE x.VatID = VatID) THEN
        INSERT INTO CL_tblVatList (VatID, CreatorID) VALUES (VatID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblVatList t
       SET t.VatName1 = IFNULL(VatName1, ''), t.VatName2 = IFNULL(VatName2, ''), t.VatAcctID = IFNULL(VatAcctID, ''),
           t.VatPer = IFNULL(VatPer, 0), t.PrintText = IFNULL(PrintText, ''), t.FormID = IFNULL(FormID, ''),
           t.GroupID = IFNULL(GroupID, ''), t.IsAftVat = IFNULL(IsAftVat, 0), t.IsOutput = IFNULL(IsOutput, 0),
           t.IsPrint = IFNULL(IsPrint, 0), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.VatID = VatID;
END //

CREATE PROCEDURE CL_spVatList_Del(IN VatID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblItemList u WHERE u.VatID1 = VatID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblItemList u WHERE u.VatID2 = VatID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblVatList t WHERE t.VatID = VatID;
END //

CREATE PROCEDURE CL_spVatList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblVatList', 'VatID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spPaymentList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblPaymentList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.PaymentID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spPaymentList_Save(IN PaymentID VARCHAR(50), IN PaymentName1 VARCHAR(250), IN PaymentName2 VARCHAR(250), IN DueDayCode VARCHAR(50), IN DueDayValue DECIMAL(18,4), IN DebtDayCode VARCHAR(50), IN DebtDayValue DECIMAL(18,4), IN DisDay DECIMAL(18,4), IN DisPer DECIMAL(18,4), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblPaymentList x WHERE x.PaymentID = PaymentID) THEN
        INSERT INTO CL_tblPaymentList (PaymentID, CreatorID) VALUES (PaymentID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblPaymentList t
       SET t.PaymentName1 = IFNULL(PaymentName1, ''), t.PaymentName2 = IFNULL(PaymentName2, ''),
           t.DueDayCode = IFNULL(DueDayCode, ''), t.DueDayValue = IFNULL(DueDayValue, 0),
           t.DebtDayCode = IFNULL(DebtDayCode, ''), t.DebtDayValue = IFNULL(DebtDayValue, 0),
           t.DisDay = IFNULL(DisDay, 0), t.DisPer = IFNULL(DisPer, 0), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.PaymentID = PaymentID;
END //

CREATE PROCEDURE CL_spPaymentList_Del(IN PaymentID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblObjectList u WHERE u.PaymentID = PaymentID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblPaymentList t WHERE t.PaymentID = PaymentID;
END //

CREATE PROCEDURE CL_spBankAcno_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblBankAcno t) q ', CL_fnWhere(`Where`), ' ORDER BY q.BankAcnoID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spBankAcno_Save(IN BankAcnoID VARCHAR(50), IN CodeID VARCHAR(50), IN BankNo VARCHAR(50), IN BankName VARCHAR(250), IN BankBranch VARCHAR(50), IN BankCity VARCHAR(50), IN BankAddress VARCHAR(500), IN OwnerName VARCHAR(250), IN OwnerCode VARCHAR(250), IN OwnerAddr VARCHAR(250), IN OwnerTel VARCHAR(250), IN ContractNo VARCHAR(50), IN ContractDate DATETIME, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblBankAcno x WHERE x.BankAcnoID = BankAcnoID) THEN
        INSERT INTO CL_tblBankAcno (BankAcnoID, CreatorID) VALUES (BankAcnoID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblBankAcno t
       SET t.CodeID = IFNULL(CodeID, ''), t.BankNo = IFNULL(BankNo, ''), t.BankName = IFNULL(BankName, ''),
           t.BankBranch = IFNULL(BankBranch, ''), t.BankCity = IFNULL(BankCity, ''),
           t.BankAddress = IFNULL(BankAddress, ''), t.OwnerName = IFNULL(OwnerName, ''),
           t.OwnerCode = IFNULL(OwnerCode, ''), t.OwnerAddr = IFNULL(OwnerAddr, ''), t.OwnerTel = IFNULL(OwnerTel, ''),
           t.ContractNo = IFNULL(ContractNo, ''), t.ContractDate = ContractDate, t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.BankAcnoID = BankAcnoID;
END //

CREATE PROCEDURE CL_spBankAcno_Del(IN BankAcnoID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblBankAcno t WHERE t.BankAcnoID = BankAcnoID;
END //

CREATE PROCEDURE CL_spBankAcno_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblBankAcno', 'BankAcnoID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spCostList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblCostList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.CostID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spCostList_Save(IN CostID VARCHAR(50), IN CostName1 VARCHAR(250), IN CostName2 VARCHAR(250), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblCostList x WHERE x.CostID = CostID) THEN
        INSERT INTO CL_tblCostList (CostID, CreatorID) VALUES (CostID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblCostList t
       SET t.CostName1 = IFNULL(CostName1, ''), t.CostName2 = IFNULL(CostName2, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.CostID = CostID;
END //

CREATE PROCEDURE CL_spCostList_Del(IN CostID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblCostList t WHERE t.CostID = CostID;
END //

CREATE PROCEDURE CL_spCostList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblCostList', 'CostID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spForgList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblForgList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.ForgID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spForgList_Save(IN ForgID VARCHAR(50), IN ForgName VARCHAR(250), IN FixedRate DECIMAL(18,4), IN IsMultiply BOOLEAN, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblForgList x WHERE x.ForgID = ForgID) THEN
        INSERT INTO CL_tblForgList (ForgID, CreatorID) VALUES (ForgID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblForgList t
       SET t.ForgName = IFNULL(ForgName, ''), t.FixedRate = IFNULL(FixedRate, 0), t.IsMultiply = IFNULL(IsMultiply, 0),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ForgID = ForgID;
END //

CREATE PROCEDURE CL_spForgList_Del(IN ForgID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblForgList t WHERE t.ForgID = ForgID;
END //

CREATE PROCEDURE CL_spForgList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblForgList', 'ForgID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spJobList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblJobList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.JobID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spJobList_Save(IN JobID VARCHAR(50), IN JobName1 VARCHAR(250), IN JobName2 VARCHAR(250), IN IsProduct BOOLEAN, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblJobList x WHERE x.JobID = JobID) THEN
        INSERT INTO CL_tblJobList (JobID, CreatorID) VALUES (JobID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblJobList t
       SET t.JobName1 = IFNULL(JobName1, ''), t.JobName2 = IFNULL(JobName2, ''), t.IsProduct = IFNULL(IsProduct, 0),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.JobID = JobID;
END //

CREATE PROCEDURE CL_spJobList_Del(IN JobID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblItemList u WHERE u.JobID = JobID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblJobList t WHERE t.JobID = JobID;
END //

CREATE PROCEDURE CL_spJobList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblJobList', 'JobID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spProjectList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblProjectList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.ProjectID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spProjectList_Save(IN ProjectID VARCHAR(50), IN ProjectName1 VARCHAR(250), IN ProjectName2 VARCHAR(250), IN ObjectID VARCHAR(50), IN Date1 DATETIME, IN Date2 DATETIME, IN Amount DECIMAL(18,4), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblProjectList x WHERE x.ProjectID = ProjectID) THEN
        INSERT INTO CL_tblProjectList (ProjectID, CreatorID) VALUES (ProjectID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblProjectList t
       SET t.ProjectName1 = IFNULL(ProjectName1, ''), t.ProjectName2 = IFNULL(ProjectName2, ''),
           t.ObjectID = IFNULL(ObjectID, ''), t.Date1 = Date1, t.Date2 = Date2, t.Amount = IFNULL(Amount, 0),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ProjectID = ProjectID;
END //

CREATE PROCEDURE CL_spProjectList_Del(IN ProjectID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblProjectList t WHERE t.ProjectID = ProjectID;
END //

CREATE PROCEDURE CL_spProjectList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblProjectList', 'ProjectID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spPRTypeList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.*, CASE t.iPRType WHEN 1 THEN N''Thu nhập'' WHEN 2 THEN N''Chi phí'' ELSE '''' END AS iPRTypeText FROM CL_tblPRTypeList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.PRTypeID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spPRTypeList_Save(IN PRTypeID VARCHAR(50), IN PRTypeName1 VARCHAR(250), IN PRTypeName2 VARCHAR(250), IN iPRType TINYINT UNSIGNED, IN CFID VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblPRTypeList x WHERE x.PRTypeID = PRTypeID) THEN
        INSERT INTO CL_tblPRTypeList (PRTypeID, CreatorID) VALUES (PRTypeID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblPRTypeList t
       SET t.PRTypeName1 = IFNULL(PRTypeName1, ''), t.PRTypeName2 = IFNULL(PRTypeName2, ''),
           t.iPRType = IFNULL(iPRType, 0), t.CFID = IFNULL(CFID, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.PRTypeID = PRTypeID;
END //

CREATE PROCEDURE CL_spPRTypeList_Del(IN PRTypeID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblPRTypeList t WHERE t.PRTypeID = PRTypeID;
END //

CREATE PROCEDURE CL_spPRTypeList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblPRTypeList', 'PRTypeID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spStoreList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblStoreList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.StoreID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spStoreList_Save(IN StoreID VARCHAR(50), IN StoreName1 VARCHAR(250), IN StoreName2 VARCHAR(250), IN BranchID VARCHAR(50), IN iStore TINYINT UNSIGNED, IN IsLocal BOOLEAN, IN IsAlerts BOOLEAN, IN IsConfirm BOOLEAN, IN IsNoneAvg BOOLEAN, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblStoreList x WHERE x.StoreID = StoreID) THEN
        INSERT INTO CL_tblStoreList (StoreID, CreatorID) VALUES (StoreID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblStoreList t
       SET t.StoreName1 = IFNULL(StoreName1, ''), t.StoreName2 = IFNULL(StoreName2, ''),
           t.BranchID = IFNULL(BranchID, ''), t.iStore = IFNULL(iStore, 0), t.IsLocal = IFNULL(IsLocal, 0),
           t.IsAlerts = IFNULL(IsAlerts, 0), t.IsConfirm = IFNULL(IsConfirm, 0), t.IsNoneAvg = IFNULL(IsNoneAvg, 0),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.StoreID = StoreID;
END //

CREATE PROCEDURE CL_spStoreList_Del(IN StoreID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblItemList u WHERE u.StoreID = StoreID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblItemGrp u WHERE u.StoreID = StoreID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblStoreList t WHERE t.StoreID = StoreID;
END //

CREATE PROCEDURE CL_spStoreList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblStoreList', 'StoreID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spLocalList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblLocalList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.LocalID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spLocalList_Save(IN LocalID VARCHAR(50), IN LocalName1 VARCHAR(250), IN LocalName2 VARCHAR(250), IN ObjectID VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblLocalList x WHERE x.LocalID = LocalID) THEN
        INSERT INTO CL_tblLocalList (LocalID, CreatorID) VALUES (LocalID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblLocalList t
       SET t.LocalName1 = IFNULL(LocalName1, ''), t.LocalName2 = IFNULL(LocalName2, ''),
           t.ObjectID = IFNULL(ObjectID, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.LocalID = LocalID;
END //

CREATE PROCEDURE CL_spLocalList_Del(IN LocalID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblLocalList t WHERE t.LocalID = LocalID;
END //

CREATE PROCEDURE CL_spLocalList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblLocalList', 'LocalID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spSignal_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblSignal t) q ', CL_fnWhere(`Where`), ' ORDER BY q.SignalID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spSignal_Save(IN SignalID VARCHAR(50), IN SignalName1 VARCHAR(250), IN SignalName2 VARCHAR(250), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblSignal x WHERE x.SignalID = SignalID) THEN
        INSERT INTO CL_tblSignal (SignalID, CreatorID) VALUES (SignalID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblSignal t
       SET t.SignalName1 = IFNULL(SignalName1, ''), t.SignalName2 = IFNULL(SignalName2, ''),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.SignalID = SignalID;
END //

CREATE PROCEDURE CL_spSignal_Del(IN SignalID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblSignal t WHERE t.SignalID = SignalID;
END //

CREATE PROCEDURE CL_spSignal_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblSignal', 'SignalID', CreatorID, OutputName);
END //

-- A store that keeps no stock by place (IsLocal off) has its lines' places cleared, in every table that holds both
-- (CL_frmStoreList); the stock balances are then to be made again.
CREATE PROCEDURE CL_spStoreLocal_Set(IN StoreID VARCHAR(50))
BEGIN
    DECLARE vDone BOOLEAN DEFAULT FALSE;
    DECLARE vName VARCHAR(64);
    DECLARE cur CURSOR FOR
        SELECT c.TABLE_NAME FROM information_schema.COLUMNS c
          JOIN information_schema.TABLES t ON t.TABLE_SCHEMA = c.TABLE_SCHEMA AND t.TABLE_NAME = c.TABLE_NAME AND t.TABLE_TYPE = 'BASE TABLE'
         WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME LIKE '%!_tbl%' ESCAPE '!' AND c.COLUMN_NAME IN ('StoreID', 'LocalID')
         GROUP BY c.TABLE_NAME HAVING COUNT(*) = 2;
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET vDone = TRUE;
    SET @CL_store = StoreID;
    IF EXISTS (SELECT 1 FROM CL_tblStoreList s WHERE s.StoreID = StoreID AND s.IsLocal = 0) THEN
        OPEN cur;
        tables: LOOP
            FETCH cur INTO vName;
            IF vDone THEN LEAVE tables; END IF;
            SET @CL_sql = CONCAT('UPDATE `', REPLACE(vName, '`', '``'), '` d SET d.LocalID = '''' WHERE d.StoreID = ? AND d.LocalID <> ''''');
            PREPARE CL_stmt FROM @CL_sql; EXECUTE CL_stmt USING @CL_store; DEALLOCATE PREPARE CL_stmt;
        END LOOP;
        CLOSE cur;
    END IF;
END //

DELIMITER ;

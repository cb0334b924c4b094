-- The employee's detail tabs (HR_frmEmpList, HR_clsEmp<Name>): each row by RowID under the employee's EmpRowID; _Get lists the
-- employee's rows with the names the tabs show, _Save adds (a new RowID when blank) or changes, _Del removes one row.

-- labour contracts, each from Date1 (to Date2); iContractDue days
CREATE TABLE HR_tblEmpContract (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    EmpRowID      VARCHAR(20)   NOT NULL,
    DocumentID    VARCHAR(50)   NOT NULL DEFAULT '',
    DocumentDate  DATE          NULL,
    ContractID    VARCHAR(50)   NOT NULL DEFAULT '',
    iContractDue  INT           NOT NULL DEFAULT 0,
    Date1         DATE          NULL,
    Date2         DATE          NULL,
    Scale         VARCHAR(50)   NOT NULL DEFAULT '',
    Ranks         VARCHAR(50)   NOT NULL DEFAULT '',
    Payment       VARCHAR(100)  NOT NULL DEFAULT '',
    Remark1       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2       VARCHAR(250)  NOT NULL DEFAULT '',
    SignID        VARCHAR(50)   NOT NULL DEFAULT '',
    CreatorID     VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate   DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EmpRowID)
);

-- working modes (kind, shift, time) from Date1 to Date2
CREATE TABLE HR_tblEmpMode (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    EmpRowID      VARCHAR(20)   NOT NULL,
    KindID        VARCHAR(20)   NOT NULL DEFAULT '',
    Date1         DATE          NULL,
    Date2         DATE          NULL,
    ShiftID       VARCHAR(20)   NOT NULL DEFAULT '',
    TimeID        VARCHAR(20)   NOT NULL DEFAULT '',
    BonusHour     DECIMAL(18,2) NOT NULL DEFAULT 0,
    Remark        VARCHAR(250)  NOT NULL DEFAULT '',
    CreatorID     VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate   DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EmpRowID)
);

-- lodgings from Date1 (the next one's Date1 ends it); IsRent with RentAmt paid under AllowanceID
CREATE TABLE HR_tblEmpAddr (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    EmpRowID      VARCHAR(20)   NOT NULL,
    Addr          VARCHAR(250)  NOT NULL DEFAULT '',
    Tel           VARCHAR(50)   NOT NULL DEFAULT '',
    Contact       VARCHAR(100)  NOT NULL DEFAULT '',
    RentAmt       DECIMAL(18,2) NOT NULL DEFAULT 0,
    AllowanceID   VARCHAR(20)   NOT NULL DEFAULT '',
    Date1         DATE          NULL,
    Remark1       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2       VARCHAR(250)  NOT NULL DEFAULT '',
    IsRent        BOOLEAN       NOT NULL DEFAULT 0,
    CreatorID     VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate   DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EmpRowID)
);

-- work before joining
CREATE TABLE HR_tblEmpExp (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    EmpRowID      VARCHAR(20)   NOT NULL,
    Date1         DATE          NULL,
    Date2         DATE          NULL,
    Company       VARCHAR(250)  NOT NULL DEFAULT '',
    Addr          VARCHAR(250)  NOT NULL DEFAULT '',
    Title         VARCHAR(100)  NOT NULL DEFAULT '',
    Duty          VARCHAR(250)  NOT NULL DEFAULT '',
    Reason        VARCHAR(250)  NOT NULL DEFAULT '',
    Salary        DECIMAL(18,2) NOT NULL DEFAULT 0,
    CreatorID     VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate   DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EmpRowID)
);

-- schooling
CREATE TABLE HR_tblEmpEdu (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    EmpRowID      VARCHAR(20)   NOT NULL,
    School        VARCHAR(250)  NOT NULL DEFAULT '',
    Duration      VARCHAR(100)  NOT NULL DEFAULT '',
    Skill         VARCHAR(250)  NOT NULL DEFAULT '',
    Degree        VARCHAR(100)  NOT NULL DEFAULT '',
    Grade         VARCHAR(100)  NOT NULL DEFAULT '',
    CreatorID     VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate   DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EmpRowID)
);

-- health insurance cards at a hospital (CL_tblHospitalList) from Date1 to Date2
CREATE TABLE HR_tblEmpHealth (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    EmpRowID      VARCHAR(20)   NOT NULL,
    HospitalID    VARCHAR(50)   NOT NULL DEFAULT '',
    HealthNo      VARCHAR(50)   NOT NULL DEFAULT '',
    Date1         DATE          NULL,
    Date2         DATE          NULL,
    Remark1       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2       VARCHAR(250)  NOT NULL DEFAULT '',
    CreatorID     VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate   DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EmpRowID)
);

-- rewards, paid under AllowanceID
CREATE TABLE HR_tblEmpBonus (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    EmpRowID      VARCHAR(20)   NOT NULL,
    BonusNo       VARCHAR(50)   NOT NULL DEFAULT '',
    BonusDate     DATE          NULL,
    BonusAmt      DECIMAL(18,2) NOT NULL DEFAULT 0,
    AllowanceID   VARCHAR(20)   NOT NULL DEFAULT '',
    Remark1       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2       VARCHAR(250)  NOT NULL DEFAULT '',
    CreatorID     VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate   DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EmpRowID)
);

-- discipline, fined under AllowanceID
CREATE TABLE HR_tblEmpPunish (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    EmpRowID      VARCHAR(20)   NOT NULL,
    PunishNo      VARCHAR(50)   NOT NULL DEFAULT '',
    PunishDate    DATE          NULL,
    PunishAmt     DECIMAL(18,2) NOT NULL DEFAULT 0,
    AllowanceID   VARCHAR(20)   NOT NULL DEFAULT '',
    Remark1       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2       VARCHAR(250)  NOT NULL DEFAULT '',
    CreatorID     VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate   DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EmpRowID)
);

-- uniforms and gear handed out (CL_tblItemList), to use from Date1 to Date2
CREATE TABLE HR_tblEmpUniform (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    EmpRowID      VARCHAR(20)   NOT NULL,
    DocumentID    VARCHAR(50)   NOT NULL DEFAULT '',
    DocumentDate  DATE          NULL,
    ItemID        VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID       VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID        VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM1        DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt       DECIMAL(18,2) NOT NULL DEFAULT 0,
    Date1         DATE          NULL,
    Date2         DATE          NULL,
    Remark1       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2       VARCHAR(250)  NOT NULL DEFAULT '',
    CreatorID     VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate   DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EmpRowID)
);

-- work accidents: insurer ObjectID's pay and the company's donation
CREATE TABLE HR_tblEmpAcciHist (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    EmpRowID      VARCHAR(20)   NOT NULL,
    AcciType      VARCHAR(100)  NOT NULL DEFAULT '',
    AcciDate      DATE          NULL,
    ObjectID      VARCHAR(50)   NOT NULL DEFAULT '',
    InsurAmt      DECIMAL(18,2) NOT NULL DEFAULT 0,
    InsurDate     DATE          NULL,
    DonateAmt     DECIMAL(18,2) NOT NULL DEFAULT 0,
    DonateDate    DATE          NULL,
    Remark1       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2       VARCHAR(250)  NOT NULL DEFAULT '',
    CreatorID     VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate   DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EmpRowID)
);

-- accident insurance with insurer ObjectID from Date1 to Date2
CREATE TABLE HR_tblEmpAcciInsur (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    EmpRowID      VARCHAR(20)   NOT NULL,
    ObjectID      VARCHAR(50)   NOT NULL DEFAULT '',
    InsurFee      DECIMAL(18,2) NOT NULL DEFAULT 0,
    Date1         DATE          NULL,
    Date2         DATE          NULL,
    Remark1       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2       VARCHAR(250)  NOT NULL DEFAULT '',
    CreatorID     VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate   DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EmpRowID)
);

DELIMITER //

CREATE PROCEDURE HR_spEmpContract_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT t.*
      FROM HR_tblEmpContract t
     WHERE t.EmpRowID = EmpRowID
     ORDER BY t.Date1;
END //

CREATE PROCEDURE HR_spEmpContract_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN ContractID VARCHAR(50), IN iContractDue INT, IN Date1 DATE, IN Date2 DATE, IN Scale VARCHAR(50), IN Ranks VARCHAR(50), IN Payment VARCHAR(100), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN SignID VARCHAR(50),
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    INSERT INTO HR_tblEmpContract (RowID, EmpRowID, DocumentID, DocumentDate, ContractID, iContractDue, Date1, Date2, Scale, Ranks, Payment, Remark1, Remark2, SignID, CreatorID)
    VALUES (vID, EmpRowID, IFNULL(DocumentID, ''), DocumentDate, IFNULL(ContractID, ''), IFNULL(iContractDue, 0), Date1, Date2, IFNULL(Scale, ''), IFNULL(Ranks, ''), IFNULL(Payment, ''), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(SignID, ''), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE DocumentID = VALUES(DocumentID), DocumentDate = VALUES(DocumentDate), ContractID = VALUES(ContractID), iContractDue = VALUES(iContractDue), Date1 = VALUES(Date1), Date2 = VALUES(Date2), Scale = VALUES(Scale), Ranks = VALUES(Ranks), Payment = VALUES(Payment), Remark1 = VALUES(Remark1), Remark2 = VALUES(Remark2), SignID = VALUES(SignID);
END //

CREATE PROCEDURE HR_spEmpContract_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE t FROM HR_tblEmpContract t WHERE t.RowID = RowID;
END //

CREATE PROCEDURE HR_spEmpMode_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT t.*, IFNULL(s.CodeName1, '') AS CodeName1, IFNULL(h.ShiftName1, '') AS ShiftName1
      FROM HR_tblEmpMode t LEFT JOIN AP_tblSystemList s ON s.FilterID = 'HREM' AND s.CodeID = t.KindID LEFT JOIN HT_tblShiftList h ON h.ShiftID = t.ShiftID
     WHERE t.EmpRowID = EmpRowID
     ORDER BY t.Date1;
END //

CREATE PROCEDURE HR_spEmpMode_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN KindID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN ShiftID VARCHAR(20), IN TimeID VARCHAR(20), IN BonusHour DECIMAL(18,2), IN Remark VARCHAR(250),
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    INSERT INTO HR_tblEmpMode (RowID, EmpRowID, KindID, Date1, Date2, ShiftID, TimeID, BonusHour, Remark, CreatorID)
    VALUES (vID, EmpRowID, IFNULL(KindID, ''), Date1, Date2, IFNULL(ShiftID, ''), IFNULL(TimeID, ''), IFNULL(BonusHour, 0), IFNULL(Remark, ''), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE KindID = VALUES(KindID), Date1 = VALUES(Date1), Date2 = VALUES(Date2), ShiftID = VALUES(ShiftID), TimeID = VALUES(TimeID), BonusHour = VALUES(BonusHour), Remark = VALUES(Remark);
END //

CREATE PROCEDURE HR_spEmpMode_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE t FROM HR_tblEmpMode t WHERE t.RowID = RowID;
END //

CREATE PROCEDURE HR_spEmpAddr_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT t.*, (SELECT DATE_SUB(MIN(n.Date1), INTERVAL 1 DAY) FROM HR_tblEmpAddr n WHERE n.EmpRowID = t.EmpRowID AND n.Date1 > t.Date1) AS Date2
      FROM HR_tblEmpAddr t
     WHERE t.EmpRowID = EmpRowID
     ORDER BY t.Date1;
END //

CREATE PROCEDURE HR_spEmpAddr_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN Addr VARCHAR(250), IN Tel VARCHAR(50), IN Contact VARCHAR(100), IN RentAmt DECIMAL(18,2), IN AllowanceID VARCHAR(20), IN Date1 DATE, IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN IsRent BOOLEAN,
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    INSERT INTO HR_tblEmpAddr (RowID, EmpRowID, Addr, Tel, Contact, RentAmt, AllowanceID, Date1, Remark1, Remark2, IsRent, CreatorID)
    VALUES (vID, EmpRowID, IFNULL(Addr, ''), IFNULL(Tel, ''), IFNULL(Contact, ''), IFNULL(RentAmt, 0), IFNULL(AllowanceID, ''), Date1, IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(IsRent, 0), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE Addr = VALUES(Addr), Tel = VALUES(Tel), Contact = VALUES(Contact), RentAmt = VALUES(RentAmt), AllowanceID = VALUES(AllowanceID), Date1 = VALUES(Date1), Remark1 = VALUES(Remark1), Remark2 = VALUES(Remark2), IsRent = VALUES(IsRent);
END //

CREATE PROCEDURE HR_spEmpAddr_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE t FROM HR_tblEmpAddr t WHERE t.RowID = RowID;
END //

CREATE PROCEDURE HR_spEmpExp_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT t.*
      FROM HR_tblEmpExp t
     WHERE t.EmpRowID = EmpRowID
     ORDER BY t.Date1;
END //

CREATE PROCEDURE HR_spEmpExp_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN Company VARCHAR(250), IN Addr VARCHAR(250), IN Title VARCHAR(100), IN Duty VARCHAR(250), IN Reason VARCHAR(250), IN Salary DECIMAL(18,2),
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    INSERT INTO HR_tblEmpExp (RowID, EmpRowID, Date1, Date2, Company, Addr, Title, Duty, Reason, Salary, CreatorID)
    VALUES (vID, EmpRowID, Date1, Date2, IFNULL(Company, ''), IFNULL(Addr, ''), IFNULL(Title, ''), IFNULL(Duty, ''), IFNULL(Reason, ''), IFNULL(Salary, 0), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE Date1 = VALUES(Date1), Date2 = VALUES(Date2), Company = VALUES(Company), Addr = VALUES(Addr), Title = VALUES(Title), Duty = VALUES(Duty), Reason = VALUES(Reason), Salary = VALUES(Salary);
END //

CREATE PROCEDURE HR_spEmpExp_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE t FROM HR_tblEmpExp t WHERE t.RowID = RowID;
END //

CREATE PROCEDURE HR_spEmpEdu_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT t.*
      FROM HR_tblEmpEdu t
     WHERE t.EmpRowID = EmpRowID
     ORDER BY t.CreatedDate;
END //

CREATE PROCEDURE HR_spEmpEdu_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN School VARCHAR(250), IN Duration VARCHAR(100), IN Skill VARCHAR(250), IN Degree VARCHAR(100), IN Grade VARCHAR(100),
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    INSERT INTO HR_tblEmpEdu (RowID, EmpRowID, School, Duration, Skill, Degree, Grade, CreatorID)
    VALUES (vID, EmpRowID, IFNULL(School, ''), IFNULL(Duration, ''), IFNULL(Skill, ''), IFNULL(Degree, ''), IFNULL(Grade, ''), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE School = VALUES(School), Duration = VALUES(Duration), Skill = VALUES(Skill), Degree = VALUES(Degree), Grade = VALUES(Grade);
END //

CREATE PROCEDURE HR_spEmpEdu_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE t FROM HR_tblEmpEdu t WHERE t.RowID = RowID;
END //

CREATE PROCEDURE HR_spEmpHealth_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT t.*, IFNULL(h.HospitalName, '') AS HospitalName
      FROM HR_tblEmpHealth t LEFT JOIN CL_tblHospitalList h ON h.HospitalID = t.HospitalID
     WHERE t.EmpRowID = EmpRowID
     ORDER BY t.Date1;
END //

CREATE PROCEDURE HR_spEmpHealth_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN HospitalID VARCHAR(50), IN HealthNo VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    INSERT INTO HR_tblEmpHealth (RowID, EmpRowID, HospitalID, HealthNo, Date1, Date2, Remark1, Remark2, CreatorID)
    VALUES (vID, EmpRowID, IFNULL(HospitalID, ''), IFNULL(HealthNo, ''), Date1, Date2, IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE HospitalID = VALUES(HospitalID), HealthNo = VALUES(HealthNo), Date1 = VALUES(Date1), Date2 = VALUES(Date2), Remark1 = VALUES(Remark1), Remark2 = VALUES(Remark2);
END //

CREATE PROCEDURE HR_spEmpHealth_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE t FROM HR_tblEmpHealth t WHERE t.RowID = RowID;
END //

CREATE PROCEDURE HR_spEmpBonus_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT t.*, IFNULL(a.AllowanceName1, '') AS AllowanceName1
      FROM HR_tblEmpBonus t LEFT JOIN HR_tblAllowance a ON a.AllowanceID = t.AllowanceID
     WHERE t.EmpRowID = EmpRowID
     ORDER BY t.BonusDate;
END //

CREATE PROCEDURE HR_spEmpBonus_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN BonusNo VARCHAR(50), IN BonusDate DATE, IN BonusAmt DECIMAL(18,2), IN AllowanceID VARCHAR(20), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    INSERT INTO HR_tblEmpBonus (RowID, EmpRowID, BonusNo, BonusDate, BonusAmt, AllowanceID, Remark1, Remark2, CreatorID)
    VALUES (vID, EmpRowID, IFNULL(BonusNo, ''), BonusDate, IFNULL(BonusAmt, 0), IFNULL(AllowanceID, ''), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE BonusNo = VALUES(BonusNo), BonusDate = VALUES(BonusDate), BonusAmt = VALUES(BonusAmt), AllowanceID = VALUES(AllowanceID), Remark1 = VALUES(Remark1), Remark2 = VALUES(Remark2);
END //

CREATE PROCEDURE HR_spEmpBonus_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE t FROM HR_tblEmpBonus t WHERE t.RowID = RowID;
END //

CREATE PROCEDURE HR_spEmpPunish_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT t.*, IFNULL(a.AllowanceName1, '') AS AllowanceName1
      FROM HR_tblEmpPunish t LEFT JOIN HR_tblAllowance a ON a.AllowanceID = t.AllowanceID
     WHERE t.EmpRowID = EmpRowID
     ORDER BY t.PunishDate;
END //

CREATE PROCEDURE HR_spEmpPunish_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN PunishNo VARCHAR(50), IN PunishDate DATE, IN PunishAmt DECIMAL(18,2), IN AllowanceID VARCHAR(20), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    INSERT INTO HR_tblEmpPunish (RowID, EmpRowID, PunishNo, PunishDate, PunishAmt, AllowanceID, Remark1, Remark2, CreatorID)
    VALUES (vID, EmpRowID, IFNULL(PunishNo, ''), PunishDate, IFNULL(PunishAmt, 0), IFNULL(AllowanceID, ''), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE PunishNo = VALUES(PunishNo), PunishDate = VALUES(PunishDate), PunishAmt = VALUES(PunishAmt), AllowanceID = VALUES(AllowanceID), Remark1 = VALUES(Remark1), Remark2 = VALUES(Remark2);
END //

CREATE PROCEDURE HR_spEmpPunish_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE t FROM HR_tblEmpPunish t WHERE t.RowID = RowID;
END //

CREATE PROCEDURE HR_spEmpUniform_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT t.*, IFNULL(i.ItemName1, '') AS ItemName1
      FROM HR_tblEmpUniform t LEFT JOIN CL_tblItemList i ON i.ItemID = t.ItemID
     WHERE t.EmpRowID = EmpRowID
     ORDER BY t.DocumentDate;
END //

CREATE PROCEDURE HR_spEmpUniform_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN DocumentID VARCHAR(50), IN DocumentDate DATE, IN ItemID VARCHAR(50), IN ColorID VARCHAR(50), IN SizeID VARCHAR(50), IN QtyUM1 DECIMAL(18,4), IN CostAmt DECIMAL(18,2), IN Date1 DATE, IN Date2 DATE, IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    INSERT INTO HR_tblEmpUniform (RowID, EmpRowID, DocumentID, DocumentDate, ItemID, ColorID, SizeID, QtyUM1, CostAmt, Date1, Date2, Remark1, Remark2, CreatorID)
    VALUES (vID, EmpRowID, IFNULL(DocumentID, ''), DocumentDate, IFNULL(ItemID, ''), IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(QtyUM1, 0), IFNULL(CostAmt, 0), Date1, Date2, IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE DocumentID = VALUES(DocumentID), DocumentDate = VALUES(DocumentDate), ItemID = VALUES(ItemID), ColorID = VALUES(ColorID), SizeID = VALUES(SizeID), QtyUM1 = VALUES(QtyUM1), CostAmt = VALUES(CostAmt), Date1 = VALUES(Date1), Date2 = VALUES(Date2), Remark1 = VALUES(Remark1), Remark2 = VALUES(Remark2);
END //

CREATE PROCEDURE HR_spEmpUniform_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE t FROM HR_tblEmpUniform t WHERE t.RowID = RowID;
END //

CREATE PROCEDURE HR_spEmpAcciHist_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT t.*, IFNULL(o.ObjectName1, '') AS ObjectName1
      FROM HR_tblEmpAcciHist t LEFT JOIN CL_tblObjectList o ON o.ObjectID = t.ObjectID
     WHERE t.EmpRowID = EmpRowID
     ORDER BY t.AcciDate;
END //

CREATE PROCEDURE HR_spEmpAcciHist_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN AcciType VARCHAR(100), IN AcciDate DATE, IN ObjectID VARCHAR(50), IN InsurAmt DECIMAL(18,2), IN InsurDate DATE, IN DonateAmt DECIMAL(18,2), IN DonateDate DATE, IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    INSERT INTO HR_tblEmpAcciHist (RowID, EmpRowID, AcciType, AcciDate, ObjectID, InsurAmt, InsurDate, DonateAmt, DonateDate, Remark1, Remark2, CreatorID)
    VALUES (vID, EmpRowID, IFNULL(AcciType, ''), AcciDate, IFNULL(ObjectID, ''), IFNULL(InsurAmt, 0), InsurDate, IFNULL(DonateAmt, 0), DonateDate, IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE AcciType = VALUES(AcciType), AcciDate = VALUES(AcciDate), ObjectID = VALUES(ObjectID), InsurAmt = VALUES(InsurAmt), InsurDate = VALUES(InsurDate), DonateAmt = VALUES(DonateAmt), DonateDate = VALUES(DonateDate), Remark1 = VALUES(Remark1), Remark2 = VALUES(Remark2);
END //

CREATE PROCEDURE HR_spEmpAcciHist_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE t FROM HR_tblEmpAcciHist t WHERE t.RowID = RowID;
END //

CREATE PROCEDURE HR_spEmpAcciInsur_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT t.*, IFNULL(o.ObjectName1, '') AS ObjectName1
      FROM HR_tblEmpAcciInsur t LEFT JOIN CL_tblObjectList o ON o.ObjectID = t.ObjectID
     WHERE t.EmpRowID = EmpRowID
     ORDER BY t.Date1;
END //

CREATE PROCEDURE HR_spEmpAcciInsur_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN ObjectID VARCHAR(50), IN InsurFee DECIMAL(18,2), IN Date1 DATE, IN Date2 DATE, IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    INSERT INTO HR_tblEmpAcciInsur (RowID, EmpRowID, ObjectID, InsurFee, Date1, Date2, Remark1, Remark2, CreatorID)
    VALUES (vID, EmpRowID, IFNULL(ObjectID, ''), IFNULL(InsurFee, 0), Date1, Date2, IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE ObjectID = VALUES(ObjectID), InsurFee = VALUES(InsurFee), Date1 = VALUES(Date1), Date2 = VALUES(Date2), Remark1 = VALUES(Remark1), Remark2 = VALUES(Remark2);
END //

CREATE PROCEDURE HR_spEmpAcciInsur_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE t FROM HR_tblEmpAcciInsur t WHERE t.RowID = RowID;
END //

CREATE PROCEDURE HR_spEmpBank_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT t.*, IFNULL(o.ObjectName1, '') AS ObjectName1
      FROM HR_tblEmpBank t LEFT JOIN CL_tblObjectList o ON o.ObjectID = t.BankObjID
     WHERE t.EmpRowID = EmpRowID
     ORDER BY t.Date1;
END //

CREATE PROCEDURE HR_spEmpBank_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN BankObjID VARCHAR(50), IN Owner VARCHAR(250), IN AcctNo VARCHAR(50), IN Date1 DATE, IN Date2 DATE,
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    INSERT INTO HR_tblEmpBank (RowID, EmpRowID, BankObjID, Owner, AcctNo, Date1, Date2, CreatorID)
    VALUES (vID, EmpRowID, IFNULL(BankObjID, ''), IFNULL(Owner, ''), IFNULL(AcctNo, ''), Date1, Date2, IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE BankObjID = VALUES(BankObjID), Owner = VALUES(Owner), AcctNo = VALUES(AcctNo), Date1 = VALUES(Date1), Date2 = VALUES(Date2);
END //

CREATE PROCEDURE HR_spEmpBank_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE t FROM HR_tblEmpBank t WHERE t.RowID = RowID;
END //

CREATE PROCEDURE HR_spEmpFamily_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT t.*
      FROM HR_tblEmpFamily t
     WHERE t.EmpRowID = EmpRowID
     ORDER BY t.BirthDay;
END //

CREATE PROCEDURE HR_spEmpFamily_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN FullName VARCHAR(100), IN RelativeID VARCHAR(50), IN Relative VARCHAR(100), IN BirthDay DATE, IN IDCard VARCHAR(50), IN TaxNo VARCHAR(50), IN Occupation VARCHAR(100), IN Addr VARCHAR(250), IN Tel VARCHAR(50), IN IsPIT BOOLEAN, IN BirthNo VARCHAR(50), IN BirthFile VARCHAR(50), IN WardsID VARCHAR(10), IN PeriodID1 VARCHAR(10), IN PeriodID2 VARCHAR(10), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250),
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    INSERT INTO HR_tblEmpFamily (RowID, EmpRowID, FullName, RelativeID, Relative, BirthDay, IDCard, TaxNo, Occupation, Addr, Tel, IsPIT, BirthNo, BirthFile, WardsID, PeriodID1, PeriodID2, Remark1, Remark2, CreatorID)
    VALUES (vID, EmpRowID, IFNULL(FullName, ''), IFNULL(RelativeID, ''), IFNULL(Relative, ''), BirthDay, IFNULL(IDCard, ''), IFNULL(TaxNo, ''), IFNULL(Occupation, ''), IFNULL(Addr, ''), IFNULL(Tel, ''), IFNULL(IsPIT, 0), IFNULL(BirthNo, ''), IFNULL(BirthFile, ''), IFNULL(WardsID, ''), IFNULL(PeriodID1, ''), IFNULL(PeriodID2, ''), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE FullName = VALUES(FullName), RelativeID = VALUES(RelativeID), Relative = VALUES(Relative), BirthDay = VALUES(BirthDay), IDCard = VALUES(IDCard), TaxNo = VALUES(TaxNo), Occupation = VALUES(Occupation), Addr = VALUES(Addr), Tel = VALUES(Tel), IsPIT = VALUES(IsPIT), BirthNo = VALUES(BirthNo), BirthFile = VALUES(BirthFile), WardsID = VALUES(WardsID), PeriodID1 = VALUES(PeriodID1), PeriodID2 = VALUES(PeriodID2), Remark1 = VALUES(Remark1), Remark2 = VALUES(Remark2);
END //

CREATE PROCEDURE HR_spEmpFamily_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE t FROM HR_tblEmpFamily t WHERE t.RowID = RowID;
END //

CREATE PROCEDURE HR_spEmpSalary_Get(IN EmpRowID VARCHAR(20))
BEGIN
    SELECT t.*, IFNULL(s.CodeName1, '') AS CodeName, (SELECT DATE_SUB(MIN(n.Date1), INTERVAL 1 DAY) FROM HR_tblEmpSalary n WHERE n.EmpRowID = t.EmpRowID AND n.Date1 > t.Date1) AS Date2
      FROM HR_tblEmpSalary t LEFT JOIN AP_tblSystemList s ON s.FilterID = 'SalaryID' AND s.CodeID = t.SalaryID
     WHERE t.EmpRowID = EmpRowID
     ORDER BY t.Date1;
END //

CREATE PROCEDURE HR_spEmpSalary_Save(IN EmpRowID VARCHAR(20), IN RowID VARCHAR(20), IN SalaryID VARCHAR(5), IN DocumentID VARCHAR(20), IN DocumentDate DATE, IN Date1 DATE, IN iDueDay DECIMAL(18,2), IN iDayStd DECIMAL(18,2), IN iHourStd DECIMAL(18,2), IN iDayOff DECIMAL(18,2), IN SalaryInsur DECIMAL(18,2), IN SalaryBasic DECIMAL(18,2), IN SalaryBonus DECIMAL(18,2), IN AdvanceAmt DECIMAL(18,2), IN AdvanceBonus DECIMAL(18,2), IN SkillRate DECIMAL(18,4), IN AbcRate DECIMAL(18,4), IN IsPIT BOOLEAN, IN IsSI BOOLEAN, IN IsHI BOOLEAN, IN IsJL BOOLEAN, IN IsUF BOOLEAN, IN IsTrial BOOLEAN, IN PITID VARCHAR(10), IN Remark VARCHAR(200), IN iApp TINYINT,
    IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(RowID, '');
    IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
    INSERT INTO HR_tblEmpSalary (RowID, EmpRowID, SalaryID, DocumentID, DocumentDate, Date1, iDueDay, iDayStd, iHourStd, iDayOff, SalaryInsur, SalaryBasic, SalaryBonus, AdvanceAmt, AdvanceBonus, SkillRate, AbcRate, IsPIT, IsSI, IsHI, IsJL, IsUF, IsTrial, PITID, Remark, iApp, CreatorID)
    VALUES (vID, EmpRowID, IFNULL(SalaryID, ''), IFNULL(DocumentID, ''), DocumentDate, Date1, IFNULL(iDueDay, 0), IFNULL(iDayStd, 0), IFNULL(iHourStd, 0), IFNULL(iDayOff, 0), IFNULL(SalaryInsur, 0), IFNULL(SalaryBasic, 0), IFNULL(SalaryBonus, 0), IFNULL(AdvanceAmt, 0), IFNULL(AdvanceBonus, 0), IFNULL(SkillRate, 0), IFNULL(AbcRate, 0), IFNULL(IsPIT, 0), IFNULL(IsSI, 0), IFNULL(IsHI, 0), IFNULL(IsJL, 0), IFNULL(IsUF, 0), IFNULL(IsTrial, 0), IFNULL(PITID, ''), IFNULL(Remark, ''), IFNULL(iApp, 0), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE SalaryID = VALUES(SalaryID), DocumentID = VALUES(DocumentID), DocumentDate = VALUES(DocumentDate), Date1 = VALUES(Date1), iDueDay = VALUES(iDueDay), iDayStd = VALUES(iDayStd), iHourStd = VALUES(iHourStd), iDayOff = VALUES(iDayOff), SalaryInsur = VALUES(SalaryInsur), SalaryBasic = VALUES(SalaryBasic), SalaryBonus = VALUES(SalaryBonus), AdvanceAmt = VALUES(AdvanceAmt), AdvanceBonus = VALUES(AdvanceBonus), SkillRate = VALUES(SkillRate), AbcRate = VALUES(AbcRate), IsPIT = VALUES(IsPIT), IsSI = VALUES(IsSI), IsHI = VALUES(IsHI), IsJL = VALUES(IsJL), IsUF = VALUES(IsUF), IsTrial = VALUES(IsTrial), PITID = VALUES(PITID), Remark = VALUES(Remark), iApp = VALUES(iApp);
END //

CREATE PROCEDURE HR_spEmpSalary_Del(IN RowID VARCHAR(20))
BEGIN
    DELETE t FROM HR_tblEmpSalary t WHERE t.RowID = RowID;
END //

DELIMITER ;


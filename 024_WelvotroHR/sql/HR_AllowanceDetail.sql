-- An allowance's settings (HR_frmAllowance's buttons): whom it applies to (HR_clsAllowanceApply: the kinds of AP_tblSystemList 'HRAE',
-- each with the employees, shifts, departments or allowances it names), its gifts (HRG), the shifts it is paid on and its value steps;
-- and the allowances of an employee's salary record (HR_clsEmpSalary.Alw*).

CREATE TABLE HR_tblAllowanceApply (
    AllowanceID VARCHAR(20) NOT NULL,
    ApplyID     VARCHAR(20) NOT NULL,
    CreatedDate DATETIME    NOT NULL DEFAULT CURRENT_TIMESTAMP,
    PRIMARY KEY (AllowanceID, ApplyID)
);

-- RefID: an EmpRowID (A01, A02, A07, A08), a shift (A03, A04), a department (A05, A06) or an allowance (A16, A17).
CREATE TABLE HR_tblAllowanceApplyD (
    RowID       INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    AllowanceID VARCHAR(20)   NOT NULL,
    ApplyID     VARCHAR(20)   NOT NULL,
    RefID       VARCHAR(50)   NOT NULL,
    Date1       DATE          NULL,
    Date2       DATE          NULL,
    Amount      DECIMAL(18,2) NOT NULL DEFAULT 0,
    KEY (AllowanceID, ApplyID)
);

CREATE TABLE HR_tblAllowanceGift (
    RowID       INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    AllowanceID VARCHAR(20)   NOT NULL,
    GiftName    VARCHAR(100)  NOT NULL DEFAULT '',
    GiftUM      VARCHAR(100)  NOT NULL DEFAULT '',
    GiftPrice   DECIMAL(18,2) NOT NULL DEFAULT 0,
    IsDefault   BOOLEAN       NOT NULL DEFAULT 0,
    KEY (AllowanceID)
);

CREATE TABLE HR_tblAllowanceShift (
    AllowanceID VARCHAR(20)   NOT NULL,
    ShiftID     VARCHAR(20)   NOT NULL,
    iWorkHour   TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iDayMax     DECIMAL(18,2) NOT NULL DEFAULT 0,
    PRIMARY KEY (AllowanceID, ShiftID)
);

-- iFormula 1 a fixed amount, 2 a minimum of work (WorkValue), 3 over a calculated value (CalcValue).
CREATE TABLE HR_tblAllowanceValue (
    RowID       INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    AllowanceID VARCHAR(20)   NOT NULL,
    CalcValue   DECIMAL(18,2) NOT NULL DEFAULT 0,
    WorkValue   DECIMAL(18,2) NOT NULL DEFAULT 0,
    Amount      DECIMAL(18,2) NOT NULL DEFAULT 0,
    iFormula    TINYINT UNSIGNED NOT NULL DEFAULT 1,
    Remark      VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (AllowanceID)
);

-- The allowances paid with a salary record (RefRowID: HR_tblEmpSalary.RowID).
CREATE TABLE HR_tblEmpSalaryA (
    RowID        VARCHAR(20)   NOT NULL PRIMARY KEY,
    RefRowID     VARCHAR(20)   NOT NULL,
    AllowanceID  VARCHAR(20)   NOT NULL,
    AllowanceAmt DECIMAL(18,2) NOT NULL DEFAULT 0,
    iShiftTime   TINYINT UNSIGNED NOT NULL DEFAULT 0,
    Remark       VARCHAR(250)  NOT NULL DEFAULT '',
    CreatorID    VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate  DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (RefRowID)
);

DELIMITER //

-- The uses of an allowance in HR's rows.
CREATE PROCEDURE HR_spAllowance_Ref(IN AllowanceID VARCHAR(20))
BEGIN
    SELECT (SELECT COUNT(*) FROM HR_tblEmpSalaryA x WHERE x.AllowanceID = AllowanceID)
         + (SELECT COUNT(*) FROM HR_tblEmpAddr x WHERE x.AllowanceID = AllowanceID)
         + (SELECT COUNT(*) FROM HR_tblEmpBonus x WHERE x.AllowanceID = AllowanceID)
         + (SELECT COUNT(*) FROM HR_tblEmpPunish x WHERE x.AllowanceID = AllowanceID)
         + (SELECT COUNT(*) FROM HR_tblAllowanceApplyD x WHERE x.ApplyID IN ('A16', 'A17') AND x.RefID = AllowanceID) AS RefCounted;
END //

-- The kinds of application, Selected when the allowance uses the kind.
CREATE PROCEDURE HR_spAllowanceApply_List(IN AllowanceID VARCHAR(20))
BEGIN
    SELECT s.CodeID AS ApplyID, s.CodeName1 AS ApplyName,
           EXISTS (SELECT 1 FROM HR_tblAllowanceApply a WHERE a.AllowanceID = AllowanceID AND a.ApplyID = s.CodeID) AS Selected
      FROM AP_tblSystemList s
     WHERE s.FilterID = 'HRAE'
     ORDER BY s.iRow, s.CodeID;
END //

CREATE PROCEDURE HR_spAllowanceApply_Save2(IN AllowanceID VARCHAR(20), IN ApplyID VARCHAR(20))
BEGIN
    INSERT IGNORE INTO HR_tblAllowanceApply (AllowanceID, ApplyID) VALUES (AllowanceID, ApplyID);
END //

CREATE PROCEDURE HR_spAllowanceApply_Detail(IN AllowanceID VARCHAR(20), IN ApplyID VARCHAR(20))
BEGIN
    SELECT d.RefID,
           CASE WHEN d.ApplyID IN ('A01', 'A02', 'A07', 'A08') THEN IFNULL(e.EmpID, '') ELSE d.RefID END AS EntryID,
           COALESCE(e.EmpName, h.ShiftName1, o.ObjectName1, a.AllowanceName1, '') AS EntryName,
           d.Date1, d.Date2, d.Amount
      FROM HR_tblAllowanceApplyD d
      LEFT JOIN HR_tblEmpList e ON d.ApplyID IN ('A01', 'A02', 'A07', 'A08') AND e.EmpRowID = d.RefID
      LEFT JOIN HT_tblShiftList h ON d.ApplyID IN ('A03', 'A04') AND h.ShiftID = d.RefID
      LEFT JOIN CL_tblObjectList o ON d.ApplyID IN ('A05', 'A06') AND o.ObjectID = d.RefID
      LEFT JOIN HR_tblAllowance a ON d.ApplyID IN ('A16', 'A17') AND a.AllowanceID = d.RefID
     WHERE d.AllowanceID = AllowanceID AND d.ApplyID = ApplyID
     ORDER BY d.RowID;
END //

CREATE PROCEDURE HR_spAllowanceApply_Del(IN AllowanceID VARCHAR(20), IN ApplyID VARCHAR(20))
BEGIN
    DELETE d FROM HR_tblAllowanceApplyD d WHERE d.AllowanceID = AllowanceID AND d.ApplyID = ApplyID;
    DELETE a FROM HR_tblAllowanceApply a WHERE a.AllowanceID = AllowanceID AND a.ApplyID = ApplyID;
END //

-- One detail row; the dates only where the allowance runs over a range (IsRange).
CREATE PROCEDURE HR_spAllowanceApply_Save1(IN AllowanceID VARCHAR(20), IN ApplyID VARCHAR(20), IN IsRange BOOLEAN, IN RefID VARCHAR(50),
    IN Date1 DATETIME, IN Date2 DATETIME, IN Amount DECIMAL(18,2))
BEGIN
    IF IFNULL(RefID, '') <> '' THEN
        INSERT INTO HR_tblAllowanceApplyD (AllowanceID, ApplyID, RefID, Date1, Date2, Amount)
        VALUES (AllowanceID, ApplyID, RefID, IF(IsRange, Date1, NULL), IF(IsRange, Date2, NULL), IFNULL(Amount, 0));
    END IF;
END //

CREATE PROCEDURE HR_spAllowanceGift_Get(IN AllowanceID VARCHAR(20))
BEGIN
    SELECT g.GiftName, g.GiftUM, g.GiftPrice, g.IsDefault FROM HR_tblAllowanceGift g WHERE g.AllowanceID = AllowanceID ORDER BY g.RowID;
END //

CREATE PROCEDURE HR_spAllowanceGift_Del(IN AllowanceID VARCHAR(20))
BEGIN
    DELETE g FROM HR_tblAllowanceGift g WHERE g.AllowanceID = AllowanceID;
END //

CREATE PROCEDURE HR_spAllowanceGift_Save1(IN AllowanceID VARCHAR(20), IN GiftName VARCHAR(100), IN GiftUM VARCHAR(100), IN GiftPrice DECIMAL(18,2),
    IN IsDefault BOOLEAN)
BEGIN
    IF IFNULL(GiftName, '') <> '' THEN
        INSERT INTO HR_tblAllowanceGift (AllowanceID, GiftName, GiftUM, GiftPrice, IsDefault)
        VALUES (AllowanceID, GiftName, IFNULL(GiftUM, ''), IFNULL(GiftPrice, 0), IFNULL(IsDefault, 0));
    END IF;
END //

-- One gift is the default: the first marked one, else the first.
CREATE PROCEDURE HR_spAllowanceGift_Save2(IN AllowanceID VARCHAR(20))
BEGIN
    DECLARE vRow INT;
    SELECT g.RowID INTO vRow FROM HR_tblAllowanceGift g WHERE g.AllowanceID = AllowanceID ORDER BY g.IsDefault DESC, g.RowID LIMIT 1;
    UPDATE HR_tblAllowanceGift g SET g.IsDefault = (g.RowID = vRow) WHERE g.AllowanceID = AllowanceID;
END //

-- Every shift, Selected with its hours and most days where the allowance is paid on it.
CREATE PROCEDURE HR_spAllowanceShift_Get(IN AllowanceID VARCHAR(20))
BEGIN
    SELECT h.ShiftID, h.ShiftName1, IFNULL(a.iWorkHour, 0) AS iWorkHour, IFNULL(a.iDayMax, 0) AS iDayMax, a.ShiftID IS NOT NULL AS Selected
      FROM HT_tblShiftList h
      LEFT JOIN HR_tblAllowanceShift a ON a.AllowanceID = AllowanceID AND a.ShiftID = h.ShiftID
     WHERE h.IsLocked = 0 OR a.ShiftID IS NOT NULL
     ORDER BY h.ShiftID;
END //

CREATE PROCEDURE HR_spAllowanceShift_Del(IN AllowanceID VARCHAR(20))
BEGIN
    DELETE a FROM HR_tblAllowanceShift a WHERE a.AllowanceID = AllowanceID;
END //

CREATE PROCEDURE HR_spAllowanceShift_Save(IN AllowanceID VARCHAR(20), IN ShiftID VARCHAR(20), IN iWorkHour TINYINT, IN iDayMax DECIMAL(18,2),
    IN Selected BOOLEAN)
BEGIN
    IF IFNULL(Selected, 0) THEN
        INSERT INTO HR_tblAllowanceShift (AllowanceID, ShiftID, iWorkHour, iDayMax) VALUES (AllowanceID, ShiftID, IFNULL(iWorkHour, 0), IFNULL(iDayMax, 0))
        ON DUPLICATE KEY UPDATE iWorkHour = VALUES(iWorkHour), iDayMax = VALUES(iDayMax);
    END IF;
END //

CREATE PROCEDURE HR_spAllowanceValue_Get(IN AllowanceID VARCHAR(20))
BEGIN
    SELECT v.CalcValue, v.WorkValue, v.Amount, v.iFormula, v.Remark FROM HR_tblAllowanceValue v WHERE v.AllowanceID = AllowanceID ORDER BY v.RowID;
END //

CREATE PROCEDURE HR_spAllowanceValue_Del(IN AllowanceID VARCHAR(20))
BEGIN
    DELETE v FROM HR_tblAllowanceValue v WHERE v.AllowanceID = AllowanceID;
END //

CREATE PROCEDURE HR_spAllowanceValue_Save1(IN AllowanceID VARCHAR(20), IN CalcValue DECIMAL(18,2), IN WorkValue DECIMAL(18,2), IN Amount DECIMAL(18,2),
    IN iFormula TINYINT, IN Remark VARCHAR(250))
BEGIN
    INSERT INTO HR_tblAllowanceValue (AllowanceID, CalcValue, WorkValue, Amount, iFormula, Remark)
    VALUES (AllowanceID, IFNULL(CalcValue, 0), IFNULL(WorkValue, 0), IFNULL(Amount, 0), IFNULL(iFormula, 1), IFNULL(Remark, ''));
END //

-- Steps with no amount are dropped; the rest are kept in the order of their values.
CREATE PROCEDURE HR_spAllowanceValue_Save2(IN AllowanceID VARCHAR(20))
BEGIN
    DELETE v FROM HR_tblAllowanceValue v WHERE v.AllowanceID = AllowanceID AND v.Amount = 0;
END //

-- Every unlocked allowance, Selected with its amount where the salary record pays it.
CREATE PROCEDURE HR_spEmpSalaryA_Get(IN RefRowID VARCHAR(20))
BEGIN
    SELECT IFNULL(s.RowID, '') AS RowID, a.AllowanceID, a.AllowanceName1, IFNULL(s.AllowanceAmt, 0) AS AllowanceAmt,
           IFNULL(s.iShiftTime, 0) AS iShiftTime, IFNULL(s.Remark, '') AS Remark, s.RowID IS NOT NULL AS Selected
      FROM HR_tblAllowance a
      LEFT JOIN HR_tblEmpSalaryA s ON s.RefRowID = RefRowID AND s.AllowanceID = a.AllowanceID
     WHERE a.IsLocked = 0 OR s.RowID IS NOT NULL
     ORDER BY a.iOrder, a.AllowanceID;
END //

CREATE PROCEDURE HR_spEmpSalaryA_Del(IN RefRowID VARCHAR(20), IN CreatorID VARCHAR(20))
BEGIN
    DELETE s FROM HR_tblEmpSalaryA s WHERE s.RefRowID = RefRowID;
END //

CREATE PROCEDURE HR_spEmpSalaryA_Save(IN RefRowID VARCHAR(20), IN RowID VARCHAR(20), IN AllowanceID VARCHAR(20), IN AllowanceAmt DECIMAL(18,2),
    IN iShiftTime TINYINT, IN Remark VARCHAR(250), IN Selected BOOLEAN)
BEGIN
    IF IFNULL(Selected, 0) THEN
        INSERT INTO HR_tblEmpSalaryA (RowID, RefRowID, AllowanceID, AllowanceAmt, iShiftTime, Remark)
        VALUES (IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), RefRowID, AllowanceID, IFNULL(AllowanceAmt, 0),
                IFNULL(iShiftTime, 0), IFNULL(Remark, ''));
    END IF;
END //

DELIMITER ;

-- Branches and periods (AD_clsBranchList, AD_cmbBranchList, AD_cmbPeriodList, JS_GetPeriodID).

CREATE TABLE AD_tblBranchList (
    BranchID    VARCHAR(10)  NOT NULL PRIMARY KEY,
    BranchName1 VARCHAR(200) NOT NULL DEFAULT '',
    BranchName2 VARCHAR(200) NOT NULL DEFAULT '',
    BranchAddr1 VARCHAR(250) NOT NULL DEFAULT '',
    BranchAddr2 VARCHAR(250) NOT NULL DEFAULT '',
    Tel         VARCHAR(50)  NOT NULL DEFAULT '',
    Fax         VARCHAR(50)  NOT NULL DEFAULT '',
    Email       VARCHAR(100) NOT NULL DEFAULT '',
    Web         VARCHAR(100) NOT NULL DEFAULT '',
    TaxCode     VARCHAR(50)  NOT NULL DEFAULT '',
    InsurCode   VARCHAR(50)  NOT NULL DEFAULT '',
    Director    VARCHAR(100) NOT NULL DEFAULT '',
    Title       VARCHAR(100) NOT NULL DEFAULT '',
    Chief       VARCHAR(100) NOT NULL DEFAULT '',
    Cashier     VARCHAR(100) NOT NULL DEFAULT '',
    CodeID      VARCHAR(10)  NOT NULL DEFAULT '',
    PrintLine1  VARCHAR(250) NOT NULL DEFAULT '',
    PrintLine2  VARCHAR(250) NOT NULL DEFAULT '',
    PrintLine3  VARCHAR(250) NOT NULL DEFAULT '',
    IsERP       BOOLEAN      NOT NULL DEFAULT 1,
    IsHRM       BOOLEAN      NOT NULL DEFAULT 1,
    IsLocked    BOOLEAN      NOT NULL DEFAULT 0,
    Logo        LONGBLOB     NULL,
    LogoWidth   DECIMAL(18,2) NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE AD_tblPeriodList (
    PeriodID   VARCHAR(10)  NOT NULL PRIMARY KEY,
    PeriodName VARCHAR(100) NOT NULL DEFAULT '',
    Date1      DATE         NOT NULL,
    Date2      DATE         NOT NULL,
    iPeriodic  TINYINT UNSIGNED NOT NULL DEFAULT 1,
    WorkDay1   DECIMAL(5,1) NOT NULL DEFAULT 0,
    WorkDay2   DECIMAL(5,1) NOT NULL DEFAULT 0,
    WorkDay3   DECIMAL(5,1) NOT NULL DEFAULT 0,
    WorkDay4   DECIMAL(5,1) NOT NULL DEFAULT 0,
    WorkDay5   DECIMAL(5,1) NOT NULL DEFAULT 0,
    WorkDay6   DECIMAL(5,1) NOT NULL DEFAULT 0
);

DELIMITER //

CREATE PROCEDURE AD_spBranchList_Find(IN `Where` TEXT)
BEGIN
    SET @AD_sql = CONCAT('SELECT BranchID, BranchName1, BranchName1 AS BranchName, BranchName2, BranchAddr1, BranchAddr2, Tel, Fax, ',
                         'Email, Web, TaxCode, InsurCode, Director, Title, Chief, Cashier, CodeID, PrintLine1, PrintLine2, PrintLine3, ',
                         'IsERP, IsHRM, IsLocked, Logo, LogoWidth, CreatorID, CreatedDate FROM AD_tblBranchList ', IFNULL(`Where`, ''), ' ORDER BY BranchID');
    PREPARE AD_stmt FROM @AD_sql;
    EXECUTE AD_stmt;
    DEALLOCATE PREPARE AD_stmt;
END //

-- The unlocked branches where the user may run MenuID (an administrator: all of them), with the user's add, edit and delete rights there.
CREATE PROCEDURE AD_spBranchList_Allow(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN iMRP TINYINT)
BEGIN
    SELECT b.BranchID, b.BranchName1, b.BranchName1 AS BranchName, b.CodeID, (u.UserID IS NOT NULL OR IFNULL(a.IsAdd, 0)) AS IsAdd,
           (u.UserID IS NOT NULL OR IFNULL(a.IsEdit, 0)) AS IsEdit, (u.UserID IS NOT NULL OR IFNULL(a.IsDel, 0)) AS IsDel
      FROM AD_tblBranchList b
      LEFT JOIN AD_tblUserList u ON u.UserID = UserID AND u.IsAdmin = 1
      LEFT JOIN AD_tblMenuAllow a ON a.UserID = UserID AND a.BranchID = b.BranchID AND a.MenuID = MenuID
     WHERE b.IsLocked = 0 AND (u.UserID IS NOT NULL OR a.IsRun = 1)
     ORDER BY b.BranchID;
END //

-- iSave 2 adds the branch; any other value changes it.
CREATE PROCEDURE AD_spBranchList_Save(IN BranchID VARCHAR(10), IN BranchName1 VARCHAR(200), IN BranchName2 VARCHAR(200),
    IN BranchAddr1 VARCHAR(250), IN BranchAddr2 VARCHAR(250), IN Tel VARCHAR(50), IN Fax VARCHAR(50), IN Email VARCHAR(100),
    IN Web VARCHAR(100), IN TaxCode VARCHAR(50), IN InsurCode VARCHAR(50), IN Director VARCHAR(100), IN Title VARCHAR(100),
    IN Chief VARCHAR(100), IN Cashier VARCHAR(100), IN CodeID VARCHAR(10), IN PrintLine1 VARCHAR(250), IN PrintLine2 VARCHAR(250),
    IN PrintLine3 VARCHAR(250), IN IsERP BOOLEAN, IN IsHRM BOOLEAN, IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20),
    IN MenuID VARCHAR(10), IN iSave TINYINT)
BEGIN
    IF iSave = 2 THEN
        INSERT INTO AD_tblBranchList (BranchID, CreatorID) VALUES (BranchID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE AD_tblBranchList b
       SET b.BranchName1 = IFNULL(BranchName1, ''), b.BranchName2 = IFNULL(BranchName2, ''), b.BranchAddr1 = IFNULL(BranchAddr1, ''),
           b.BranchAddr2 = IFNULL(BranchAddr2, ''), b.Tel = IFNULL(Tel, ''), b.Fax = IFNULL(Fax, ''), b.Email = IFNULL(Email, ''),
           b.Web = IFNULL(Web, ''), b.TaxCode = IFNULL(TaxCode, ''), b.InsurCode = IFNULL(InsurCode, ''), b.Director = IFNULL(Director, ''),
           b.Title = IFNULL(Title, ''), b.Chief = IFNULL(Chief, ''), b.Cashier = IFNULL(Cashier, ''), b.CodeID = IFNULL(CodeID, ''),
           b.PrintLine1 = IFNULL(PrintLine1, ''), b.PrintLine2 = IFNULL(PrintLine2, ''), b.PrintLine3 = IFNULL(PrintLine3, ''),
           b.IsERP = IFNULL(IsERP, 0), b.IsHRM = IFNULL(IsHRM, 0), b.IsLocked = IFNULL(IsLocked, 0)
     WHERE b.BranchID = BranchID;
END //

CREATE PROCEDURE AD_spBranchList_Del(IN BranchID VARCHAR(10), IN MenuID VARCHAR(10))
BEGIN
    DELETE a FROM AD_tblMenuAllow a WHERE a.BranchID = BranchID;
    DELETE b FROM AD_tblBranchList b WHERE b.BranchID = BranchID;
END //

CREATE PROCEDURE AD_spBranchList_Pic(IN BranchID VARCHAR(10), IN Logo LONGBLOB, IN IsDel BOOLEAN)
BEGIN
    UPDATE AD_tblBranchList b SET b.Logo = IF(IFNULL(IsDel, 0) = 1, NULL, Logo) WHERE b.BranchID = BranchID;
END //

-- The periods of the iPeriodic kind; iRange > 0 keeps those from iRange years before this year on. Years (4), where the list
-- holds none, are the years of its months, coded yyyy.
CREATE PROCEDURE AD_spPeriodList(IN iRange TINYINT, IN iPeriodic TINYINT)
BEGIN
    IF iPeriodic = 4 AND NOT EXISTS (SELECT 1 FROM AD_tblPeriodList y WHERE y.iPeriodic = 4) THEN
        SELECT CAST(YEAR(p.Date1) AS CHAR(4)) AS PeriodID, CAST(YEAR(p.Date1) AS CHAR(4)) AS PeriodName, MIN(p.Date1) AS Date1, MAX(p.Date2) AS Date2
          FROM AD_tblPeriodList p
         WHERE p.iPeriodic = 1 AND (IFNULL(iRange, 0) = 0 OR YEAR(p.Date1) >= YEAR(CURDATE()) - iRange)
         GROUP BY YEAR(p.Date1)
         ORDER BY 1;
    ELSE
        SELECT p.PeriodID, p.PeriodName, p.Date1, p.Date2
          FROM AD_tblPeriodList p
         WHERE (IFNULL(iPeriodic, 0) = 0 OR p.iPeriodic = iPeriodic) AND (IFNULL(iRange, 0) = 0 OR YEAR(p.Date1) >= YEAR(CURDATE()) - iRange)
         ORDER BY p.PeriodID;
    END IF;
END //

-- The period's working days under each of the six day-off rules (HT_frmPeriodList).
CREATE PROCEDURE AD_spPeriodList_HT(IN PeriodID VARCHAR(10), IN WorkDay1 DECIMAL(5,1), IN WorkDay2 DECIMAL(5,1), IN WorkDay3 DECIMAL(5,1),
    IN WorkDay4 DECIMAL(5,1), IN WorkDay5 DECIMAL(5,1), IN WorkDay6 DECIMAL(5,1))
BEGIN
    UPDATE AD_tblPeriodList p
       SET p.WorkDay1 = IFNULL(WorkDay1, 0), p.WorkDay2 = IFNULL(WorkDay2, 0), p.WorkDay3 = IFNULL(WorkDay3, 0),
           p.WorkDay4 = IFNULL(WorkDay4, 0), p.WorkDay5 = IFNULL(WorkDay5, 0), p.WorkDay6 = IFNULL(WorkDay6, 0)
     WHERE p.PeriodID = PeriodID;
END //

DELIMITER ;

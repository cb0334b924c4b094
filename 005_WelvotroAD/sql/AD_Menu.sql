-- Modules, menus, menu rights, personal menus and hiding (AD_clsModuleList, AD_clsMenuList, JS_MenuAllow, AD_clsMenuAllow, AD_clsMenuUser, AD_frmMenuHide).

CREATE TABLE AD_tblModuleList (
    ModuleID    VARCHAR(10)  NOT NULL PRIMARY KEY,
    ModuleName1 VARCHAR(200) NOT NULL DEFAULT '',
    ModuleName2 VARCHAR(200) NOT NULL DEFAULT '',
    AppID       VARCHAR(10)  NOT NULL DEFAULT '',
    iRow        INT          NOT NULL DEFAULT 0,
    IsHide      BOOLEAN      NOT NULL DEFAULT 0
);

CREATE TABLE AD_tblMenuList (
    MenuID    VARCHAR(10)  NOT NULL PRIMARY KEY,
    MenuName1 VARCHAR(200) NOT NULL DEFAULT '',
    MenuName2 VARCHAR(200) NOT NULL DEFAULT '',
    Tooltip1  VARCHAR(250) NOT NULL DEFAULT '',
    Tooltip2  VARCHAR(250) NOT NULL DEFAULT '',
    ModuleID  VARCHAR(10)  NOT NULL DEFAULT '',
    ParentID  VARCHAR(10)  NOT NULL DEFAULT '',
    IsParent  BOOLEAN      NOT NULL DEFAULT 0,
    IsAdd     BOOLEAN      NOT NULL DEFAULT 0,
    IsEdit    BOOLEAN      NOT NULL DEFAULT 0,
    IsDel     BOOLEAN      NOT NULL DEFAULT 0,
    IsPrt     BOOLEAN      NOT NULL DEFAULT 0,
    IsAP      BOOLEAN      NOT NULL DEFAULT 0,
    IsCL      BOOLEAN      NOT NULL DEFAULT 0,
    IsSPC     BOOLEAN      NOT NULL DEFAULT 0,
    CZID      VARCHAR(10)  NOT NULL DEFAULT '',
    Remark    VARCHAR(250) NOT NULL DEFAULT '',
    UrlLink   VARCHAR(250) NOT NULL DEFAULT '',
    iRow      INT          NOT NULL DEFAULT 0,
    IsHide    BOOLEAN      NOT NULL DEFAULT 0
);

CREATE TABLE AD_tblMenuAllow (
    UserID      VARCHAR(20) NOT NULL,
    BranchID    VARCHAR(10) NOT NULL,
    MenuID      VARCHAR(10) NOT NULL,
    IsRun       BOOLEAN     NOT NULL DEFAULT 0,
    IsAdd       BOOLEAN     NOT NULL DEFAULT 0,
    IsEdit      BOOLEAN     NOT NULL DEFAULT 0,
    IsDel       BOOLEAN     NOT NULL DEFAULT 0,
    IsPrt       BOOLEAN     NOT NULL DEFAULT 0,
    IsAP        BOOLEAN     NOT NULL DEFAULT 0,
    IsRL        BOOLEAN     NOT NULL DEFAULT 0,
    IsCL        BOOLEAN     NOT NULL DEFAULT 0,
    IsOP        BOOLEAN     NOT NULL DEFAULT 0,
    iSPC        TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20) NOT NULL DEFAULT '',
    CreatedDate DATETIME    NOT NULL DEFAULT CURRENT_TIMESTAMP,
    PRIMARY KEY (UserID, BranchID, MenuID)
);

CREATE TABLE AD_tblMenuUser (
    UserID    VARCHAR(20)  NOT NULL,
    MenuID    VARCHAR(10)  NOT NULL,
    MenuName1 VARCHAR(200) NOT NULL DEFAULT '',
    ParentID  VARCHAR(10)  NOT NULL DEFAULT '',
    iRow      INT          NOT NULL DEFAULT 0,
    PRIMARY KEY (UserID, MenuID)
);

DELIMITER //

-- The modules shown in the main menu (hidden ones only to the maker's own login), in the login's language.
CREATE PROCEDURE AD_spModuleList_Get(IN AppID VARCHAR(10), IN LangID VARCHAR(5), IN IsWelvotro BOOLEAN)
BEGIN
    SELECT m.ModuleID, IF(LangID = 'EG' AND m.ModuleName2 <> '', m.ModuleName2, m.ModuleName1) AS ModuleName, m.ModuleName1, m.ModuleName2, m.AppID, m.iRow
      FROM AD_tblModuleList m
     WHERE (IFNULL(AppID, '') = '' OR m.AppID = AppID) AND (m.IsHide = 0 OR IFNULL(IsWelvotro, 0) = 1)
     ORDER BY m.iRow, m.ModuleID;
END //

CREATE PROCEDURE AD_spModuleList_Find(IN `Where` TEXT)
BEGIN
    SET @AD_sql = CONCAT('SELECT ModuleID, ModuleName1 AS ModuleName, ModuleName1, ModuleName2, iRow FROM AD_tblModuleList ',
                         IFNULL(`Where`, ''), ' ORDER BY iRow, ModuleID');
    PREPARE AD_stmt FROM @AD_sql;
    EXECUTE AD_stmt;
    DEALLOCATE PREPARE AD_stmt;
END //

-- The menu tree of the login: every menu of the shown modules, IsAllow when the user may run it in the branch.
CREATE PROCEDURE AD_spMenuList_Get(IN UserID VARCHAR(20), IN BranchID VARCHAR(10), IN AppID VARCHAR(10), IN LangID VARCHAR(5), IN IsWelvotro BOOLEAN)
BEGIN
    SELECT l.MenuID, IF(LangID = 'EG' AND l.MenuName2 <> '', l.MenuName2, l.MenuName1) AS MenuName,
           IF(LangID = 'EG', l.Tooltip2, l.Tooltip1) AS Tooltip, l.ModuleID, l.ParentID, l.iRow, l.IsParent, l.UrlLink,
           (IFNULL(u.IsAdmin, 0) = 1 OR IFNULL(a.IsRun, 0) = 1) AS IsAllow
      FROM AD_tblMenuList l
      JOIN AD_tblModuleList m ON m.ModuleID = l.ModuleID
      LEFT JOIN AD_tblUserList u ON u.UserID = UserID
      LEFT JOIN AD_tblMenuAllow a ON a.UserID = UserID AND a.BranchID = BranchID AND a.MenuID = l.MenuID
     WHERE (IFNULL(AppID, '') = '' OR m.AppID = AppID)
       AND ((l.IsHide = 0 AND m.IsHide = 0) OR IFNULL(IsWelvotro, 0) = 1)
     ORDER BY l.iRow, l.MenuID;
END //

-- The menus of one module, every column, for the menu editor.
CREATE PROCEDURE AD_spMenuList_Edit(IN ModuleID VARCHAR(10))
BEGIN
    SELECT l.MenuID, l.MenuName1, l.MenuName2, l.Tooltip1, l.Tooltip2, l.ModuleID, l.ParentID, l.IsParent, l.IsAdd, l.IsEdit,
           l.IsDel, l.IsPrt, l.IsAP, l.IsCL, l.IsSPC, l.CZID, l.Remark, l.UrlLink, l.iRow
      FROM AD_tblMenuList l
     WHERE l.ModuleID = ModuleID
     ORDER BY l.iRow, l.MenuID;
END //

CREATE PROCEDURE AD_spMenuList_Save(IN MenuID VARCHAR(10), IN MenuName1 VARCHAR(200), IN MenuName2 VARCHAR(200),
    IN Tooltip1 VARCHAR(250), IN Tooltip2 VARCHAR(250), IN ModuleID VARCHAR(10), IN ParentID VARCHAR(10), IN IsParent BOOLEAN,
    IN IsAdd BOOLEAN, IN IsEdit BOOLEAN, IN IsDel BOOLEAN, IN IsPrt BOOLEAN, IN IsAP BOOLEAN, IN IsCL BOOLEAN, IN IsSPC BOOLEAN,
    IN CZID VARCHAR(10), IN Remark VARCHAR(250), IN UrlLink VARCHAR(250), IN iRow INT)
BEGIN
    INSERT INTO AD_tblMenuList (MenuID, MenuName1, MenuName2, Tooltip1, Tooltip2, ModuleID, ParentID, IsParent, IsAdd, IsEdit,
                                IsDel, IsPrt, IsAP, IsCL, IsSPC, CZID, Remark, UrlLink, iRow)
    VALUES (MenuID, IFNULL(MenuName1, ''), IFNULL(MenuName2, ''), IFNULL(Tooltip1, ''), IFNULL(Tooltip2, ''), IFNULL(ModuleID, ''),
            IF(IFNULL(ParentID, '') = '', MenuID, ParentID), IFNULL(IsParent, 0), IFNULL(IsAdd, 0), IFNULL(IsEdit, 0), IFNULL(IsDel, 0),
            IFNULL(IsPrt, 0), IFNULL(IsAP, 0), IFNULL(IsCL, 0), IFNULL(IsSPC, 0), IFNULL(CZID, ''), IFNULL(Remark, ''),
            IFNULL(UrlLink, ''), IFNULL(iRow, 0))
    ON DUPLICATE KEY UPDATE MenuName1 = VALUES(MenuName1), MenuName2 = VALUES(MenuName2), Tooltip1 = VALUES(Tooltip1),
            Tooltip2 = VALUES(Tooltip2), ModuleID = VALUES(ModuleID), ParentID = VALUES(ParentID), IsParent = VALUES(IsParent),
            IsAdd = VALUES(IsAdd), IsEdit = VALUES(IsEdit), IsDel = VALUES(IsDel), IsPrt = VALUES(IsPrt), IsAP = VALUES(IsAP),
            IsCL = VALUES(IsCL), IsSPC = VALUES(IsSPC), CZID = VALUES(CZID), Remark = VALUES(Remark), UrlLink = VALUES(UrlLink),
            iRow = VALUES(iRow);
END //

CREATE PROCEDURE AD_spMenuList_Del(IN MenuID VARCHAR(10))
BEGIN
    DELETE a FROM AD_tblMenuAllow a WHERE a.MenuID = MenuID;
    DELETE l FROM AD_tblMenuList l WHERE l.MenuID = MenuID;
END //

CREATE PROCEDURE AD_spMenuList_Order(IN MenuID VARCHAR(10), IN ParentID VARCHAR(10), IN iRow INT)
BEGIN
    UPDATE AD_tblMenuList l SET l.ParentID = ParentID, l.iRow = iRow WHERE l.MenuID = MenuID;
END //

-- The rights of one user, every branch and menu (JS_MenuAllow.AllowGet); an administrator may do everything everywhere.
CREATE PROCEDURE AD_spMenuAllow_Get(IN UserID VARCHAR(20))
BEGIN
    IF EXISTS (SELECT 1 FROM AD_tblUserList u WHERE u.UserID = UserID AND u.IsAdmin = 1) THEN
        SELECT l.MenuID, b.BranchID, l.ModuleID, TRUE AS IsRun, TRUE AS IsAdd, TRUE AS IsEdit, TRUE AS IsDel, TRUE AS IsPrt,
               TRUE AS IsAP, TRUE AS IsRL, TRUE AS IsCL, TRUE AS IsOP, 1 AS iSPC
          FROM AD_tblMenuList l CROSS JOIN AD_tblBranchList b;
    ELSE
        SELECT a.MenuID, a.BranchID, l.ModuleID, a.IsRun, a.IsAdd, a.IsEdit, a.IsDel, a.IsPrt, a.IsAP, a.IsRL, a.IsCL, a.IsOP, a.iSPC
          FROM AD_tblMenuAllow a JOIN AD_tblMenuList l ON l.MenuID = a.MenuID
         WHERE a.UserID = UserID;
    END IF;
END //

-- The rights grid of ADP: every branch and every leaf menu of the module, with the user's rights where set.
CREATE PROCEDURE AD_spMenuAllow_Load(IN ModuleID VARCHAR(10), IN AdminID VARCHAR(20), IN UserID VARCHAR(20), IN LangID VARCHAR(5))
BEGIN
    SELECT b.BranchID, l.MenuID, IF(LangID = 'EG' AND l.MenuName2 <> '', l.MenuName2, l.MenuName1) AS MenuName, l.ModuleID,
           IFNULL(a.IsRun, 0) AS IsRun, IFNULL(a.IsAdd, 0) AS IsAdd, IFNULL(a.IsEdit, 0) AS IsEdit, IFNULL(a.IsDel, 0) AS IsDel,
           IFNULL(a.IsPrt, 0) AS IsPrt, IFNULL(a.IsAP, 0) AS IsAP, IFNULL(a.IsRL, 0) AS IsRL, IFNULL(a.IsCL, 0) AS IsCL,
           IFNULL(a.IsOP, 0) AS IsOP, IFNULL(a.iSPC, 0) AS iSPC
      FROM AD_tblMenuList l
      CROSS JOIN AD_tblBranchList b
      LEFT JOIN AD_tblMenuAllow a ON a.UserID = UserID AND a.BranchID = b.BranchID AND a.MenuID = l.MenuID
     WHERE l.ModuleID = ModuleID AND l.IsParent = 0 AND b.IsLocked = 0
     ORDER BY b.BranchID, l.iRow, l.MenuID;
END //

CREATE PROCEDURE AD_spMenuAllow_Save(IN UserID VARCHAR(20), IN BranchID VARCHAR(10), IN MenuID VARCHAR(10), IN IsRun BOOLEAN,
    IN IsAdd BOOLEAN, IN IsEdit BOOLEAN, IN IsDel BOOLEAN, IN IsPrt BOOLEAN, IN IsAP BOOLEAN, IN IsRL BOOLEAN, IN IsCL BOOLEAN,
    IN IsOP BOOLEAN, IN iSPC TINYINT, IN CreatorID VARCHAR(20))
BEGIN
    INSERT INTO AD_tblMenuAllow (UserID, BranchID, MenuID, IsRun, IsAdd, IsEdit, IsDel, IsPrt, IsAP, IsRL, IsCL, IsOP, iSPC, CreatorID)
    VALUES (UserID, BranchID, MenuID, IFNULL(IsRun, 0), IFNULL(IsAdd, 0), IFNULL(IsEdit, 0), IFNULL(IsDel, 0), IFNULL(IsPrt, 0),
            IFNULL(IsAP, 0), IFNULL(IsRL, 0), IFNULL(IsCL, 0), IFNULL(IsOP, 0), IFNULL(iSPC, 0), IFNULL(CreatorID, ''))
    ON DUPLICATE KEY UPDATE IsRun = VALUES(IsRun), IsAdd = VALUES(IsAdd), IsEdit = VALUES(IsEdit), IsDel = VALUES(IsDel),
            IsPrt = VALUES(IsPrt), IsAP = VALUES(IsAP), IsRL = VALUES(IsRL), IsCL = VALUES(IsCL), IsOP = VALUES(IsOP),
            iSPC = VALUES(iSPC), CreatorID = VALUES(CreatorID), CreatedDate = NOW();
END //

-- Copies rights to another user: User1ID/Branch1ID to User2ID/Branch2ID for the modules listed under SessionID
-- (AD_frmMenuCopy), or UserID1 to UserID2 for one branch and module (AD_frmMenuAllowCopy).
CREATE PROCEDURE AD_spMenuAllow_Copy(IN SessionID VARCHAR(20), IN User1ID VARCHAR(20), IN User2ID VARCHAR(20),
    IN Branch1ID VARCHAR(10), IN Branch2ID VARCHAR(10), IN LoginID VARCHAR(20), IN MenuID VARCHAR(10),
    IN UserID1 VARCHAR(20), IN UserID2 VARCHAR(20), IN BranchID VARCHAR(10), IN ModuleID VARCHAR(10))
BEGIN
    IF SessionID IS NOT NULL THEN
        DELETE a FROM AD_tblMenuAllow a JOIN AD_tblMenuList l ON l.MenuID = a.MenuID
         WHERE a.UserID = User2ID AND a.BranchID = Branch2ID
           AND l.ModuleID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID);
        INSERT INTO AD_tblMenuAllow (UserID, BranchID, MenuID, IsRun, IsAdd, IsEdit, IsDel, IsPrt, IsAP, IsRL, IsCL, IsOP, iSPC, CreatorID)
        SELECT User2ID, Branch2ID, a.MenuID, a.IsRun, a.IsAdd, a.IsEdit, a.IsDel, a.IsPrt, a.IsAP, a.IsRL, a.IsCL, a.IsOP, a.iSPC, IFNULL(LoginID, '')
          FROM AD_tblMenuAllow a JOIN AD_tblMenuList l ON l.MenuID = a.MenuID
         WHERE a.UserID = User1ID AND a.BranchID = Branch1ID
           AND l.ModuleID IN (SELECT s.MRowID FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID);
    ELSE
        DELETE a FROM AD_tblMenuAllow a JOIN AD_tblMenuList l ON l.MenuID = a.MenuID
         WHERE a.UserID = UserID2 AND a.BranchID = BranchID AND l.ModuleID = ModuleID;
        INSERT INTO AD_tblMenuAllow (UserID, BranchID, MenuID, IsRun, IsAdd, IsEdit, IsDel, IsPrt, IsAP, IsRL, IsCL, IsOP, iSPC, CreatorID)
        SELECT UserID2, a.BranchID, a.MenuID, a.IsRun, a.IsAdd, a.IsEdit, a.IsDel, a.IsPrt, a.IsAP, a.IsRL, a.IsCL, a.IsOP, a.iSPC, UserID1
          FROM AD_tblMenuAllow a JOIN AD_tblMenuList l ON l.MenuID = a.MenuID
         WHERE a.UserID = UserID1 AND a.BranchID = BranchID AND l.ModuleID = ModuleID;
    END IF;
END //

-- The login's own menu (AD_ucMenuU, AD_frmMenuUser): its entries, with the right to run each in the branch.
CREATE PROCEDURE AD_spMenuUser_Get(IN UserID VARCHAR(20), IN BranchID VARCHAR(10))
BEGIN
    SELECT m.UserID, m.MenuID, m.MenuName1, m.ParentID, m.iRow, IFNULL(l.ModuleID, '') AS ModuleID, IFNULL(l.UrlLink, '') AS UrlLink,
           EXISTS (SELECT 1 FROM AD_tblMenuUser c WHERE c.UserID = m.UserID AND c.ParentID = m.MenuID AND c.MenuID <> m.MenuID) AS IsParent,
           (IFNULL(u.IsAdmin, 0) = 1 OR IFNULL(a.IsRun, 0) = 1) AS IsAllow
      FROM AD_tblMenuUser m
      LEFT JOIN AD_tblMenuList l ON l.MenuID = m.MenuID
      LEFT JOIN AD_tblUserList u ON u.UserID = m.UserID
      LEFT JOIN AD_tblMenuAllow a ON a.UserID = m.UserID AND a.BranchID = BranchID AND a.MenuID = m.MenuID
     WHERE m.UserID = UserID
     ORDER BY m.iRow, m.MenuID;
END //

CREATE PROCEDURE AD_spMenuUser_Save(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN MenuName1 VARCHAR(200), IN ParentID VARCHAR(10), IN iRow INT)
BEGIN
    INSERT INTO AD_tblMenuUser (UserID, MenuID, MenuName1, ParentID, iRow)
    VALUES (UserID, MenuID, IFNULL(MenuName1, ''), IF(IFNULL(ParentID, '') = '', MenuID, ParentID), IFNULL(iRow, 0))
    ON DUPLICATE KEY UPDATE MenuName1 = VALUES(MenuName1), ParentID = VALUES(ParentID), iRow = VALUES(iRow);
END //

CREATE PROCEDURE AD_spMenuUser_Del(IN UserID VARCHAR(20), IN MenuID VARCHAR(10))
BEGIN
    DELETE m FROM AD_tblMenuUser m WHERE m.UserID = UserID AND m.MenuID = MenuID;
END //

CREATE PROCEDURE AD_spMenuUser_Order(IN UserID VARCHAR(20), IN MenuID VARCHAR(10), IN ParentID VARCHAR(10), IN iRow INT)
BEGIN
    UPDATE AD_tblMenuUser m SET m.ParentID = ParentID, m.iRow = iRow WHERE m.UserID = UserID AND m.MenuID = MenuID;
END //

CREATE PROCEDURE AD_spModuleHide_Load()
BEGIN
    SELECT m.ModuleID, m.ModuleName1 AS ModuleName, m.IsHide FROM AD_tblModuleList m ORDER BY m.iRow, m.ModuleID;
END //

CREATE PROCEDURE AD_spModuleHide_Save(IN ModuleID VARCHAR(10), IN IsHide BOOLEAN)
BEGIN
    UPDATE AD_tblModuleList m SET m.IsHide = IFNULL(IsHide, 0) WHERE m.ModuleID = ModuleID;
END //

CREATE PROCEDURE AD_spMenuHide_Load(IN ModuleID VARCHAR(10))
BEGIN
    SELECT l.MenuID, l.MenuName1 AS MenuName, l.ParentID, l.IsHide FROM AD_tblMenuList l WHERE l.ModuleID = ModuleID ORDER BY l.iRow, l.MenuID;
END //

CREATE PROCEDURE AD_spMenuHide_Save(IN MenuID VARCHAR(10), IN IsHide BOOLEAN)
BEGIN
    UPDATE AD_tblMenuList l SET l.IsHide = IFNULL(IsHide, 0) WHERE l.MenuID = MenuID;
END //

DELIMITER ;

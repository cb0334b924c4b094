-- Each user's scale settings (SS_clsSetup, SS_frmSetup1/2); a user with no row gets the defaults.

CREATE TABLE SS_tblSetup (
    UserID        VARCHAR(20)  NOT NULL PRIMARY KEY,
    PortName      VARCHAR(250) NOT NULL DEFAULT 'COM1',
    Baudrate      INT          NOT NULL DEFAULT 1200,
    Databit       INT          NOT NULL DEFAULT 8,
    Stopbit       INT          NOT NULL DEFAULT 1,
    Parity        INT          NOT NULL DEFAULT 0,
    IsRightToLeft BOOLEAN      NOT NULL DEFAULT 0,
    TagsName      VARCHAR(250) NOT NULL DEFAULT '',
    SplitID       VARCHAR(10)  NOT NULL DEFAULT '=',
    LabelPrtID    VARCHAR(250) NOT NULL DEFAULT '',
    iLabelPrt     INT          NOT NULL DEFAULT 2,
    iCountPrt     INT          NOT NULL DEFAULT 2,
    IsScrap       BOOLEAN      NOT NULL DEFAULT 0,
    IsEmp         BOOLEAN      NOT NULL DEFAULT 1,
    IsMac         BOOLEAN      NOT NULL DEFAULT 1,
    IsPack        BOOLEAN      NOT NULL DEFAULT 1,
    IsPause1      BOOLEAN      NOT NULL DEFAULT 0,
    IsPause2      BOOLEAN      NOT NULL DEFAULT 0,
    IsQuant       BOOLEAN      NOT NULL DEFAULT 1
);

DELIMITER //

CREATE PROCEDURE SS_spSetup_Get(IN UserID VARCHAR(20))
BEGIN
    SELECT u.UserID, IFNULL(s.PortName, 'COM1') AS PortName, IFNULL(s.Baudrate, 1200) AS Baudrate, IFNULL(s.Databit, 8) AS Databit,
           IFNULL(s.Stopbit, 1) AS Stopbit, IFNULL(s.Parity, 0) AS Parity, IFNULL(s.IsRightToLeft, 0) AS IsRightToLeft,
           IFNULL(s.TagsName, '') AS TagsName, IFNULL(s.SplitID, '=') AS SplitID, IFNULL(s.LabelPrtID, '') AS LabelPrtID,
           IFNULL(s.iLabelPrt, 2) AS iLabelPrt, IFNULL(s.iCountPrt, 2) AS iCountPrt, IFNULL(s.IsScrap, 0) AS IsScrap,
           IFNULL(s.IsEmp, 1) AS IsEmp, IFNULL(s.IsMac, 1) AS IsMac, IFNULL(s.IsPack, 1) AS IsPack, IFNULL(s.IsPause1, 0) AS IsPause1,
           IFNULL(s.IsPause2, 0) AS IsPause2, IFNULL(s.IsQuant, 1) AS IsQuant
      FROM (SELECT IFNULL(UserID, '') AS UserID) u
      LEFT JOIN SS_tblSetup s ON s.UserID = u.UserID;
END //

CREATE PROCEDURE SS_spSetup_Save(IN UserID VARCHAR(20), IN PortName VARCHAR(250), IN Baudrate INT, IN Databit INT, IN Stopbit INT,
    IN Parity INT, IN IsRightToLeft BOOLEAN, IN TagsName VARCHAR(250), IN SplitID VARCHAR(10), IN LabelPrtID VARCHAR(250),
    IN iLabelPrt INT, IN iCountPrt INT, IN IsScrap BOOLEAN, IN IsEmp BOOLEAN, IN IsMac BOOLEAN, IN IsPack BOOLEAN,
    IN IsPause1 BOOLEAN, IN IsPause2 BOOLEAN, IN IsQuant BOOLEAN)
BEGIN
    INSERT IGNORE INTO SS_tblSetup (UserID) VALUES (IFNULL(UserID, ''));
    UPDATE SS_tblSetup s
       SET s.PortName = IFNULL(PortName, ''), s.Baudrate = IFNULL(Baudrate, 1200), s.Databit = IFNULL(Databit, 8),
           s.Stopbit = IFNULL(Stopbit, 1), s.Parity = IFNULL(Parity, 0), s.IsRightToLeft = IFNULL(IsRightToLeft, 0),
           s.TagsName = IFNULL(TagsName, ''), s.SplitID = IFNULL(SplitID, ''), s.LabelPrtID = IFNULL(LabelPrtID, ''),
           s.iLabelPrt = IFNULL(iLabelPrt, 0), s.iCountPrt = IFNULL(iCountPrt, 0), s.IsScrap = IFNULL(IsScrap, 0),
           s.IsEmp = IFNULL(IsEmp, 0), s.IsMac = IFNULL(IsMac, 0), s.IsPack = IFNULL(IsPack, 0), s.IsPause1 = IFNULL(IsPause1, 0),
           s.IsPause2 = IFNULL(IsPause2, 0), s.IsQuant = IFNULL(IsQuant, 0)
     WHERE s.UserID = IFNULL(UserID, '');
END //

DELIMITER ;

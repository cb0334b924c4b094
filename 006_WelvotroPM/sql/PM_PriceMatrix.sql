-- Purchase price lists (PM_clsPriceMatrix, PM_frmPriceMatrix): header, lines and the lines a save stages under its SessionID.
-- TransID (always PP) and iClosed are what the entry map (AP_tblEntryMap: numbering, entry panel, dashboard) reads of a document table.

CREATE TABLE PM_tblPriceMatrix (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    MatrixID    VARCHAR(30)  NOT NULL DEFAULT '',
    TransID     VARCHAR(10)  NOT NULL DEFAULT 'PP',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    ObjectID    VARCHAR(50)  NOT NULL DEFAULT '',
    OrglID      VARCHAR(10)  NOT NULL DEFAULT 'VND',
    Date1       DATE         NOT NULL,
    Date2       DATE         NOT NULL,
    Memo1       VARCHAR(500) NOT NULL DEFAULT '',
    Memo2       VARCHAR(500) NOT NULL DEFAULT '',
    IsBranch    BOOLEAN      NOT NULL DEFAULT 0,
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (MatrixID)
);

CREATE TABLE PM_tblPriceMatrixItem (
    RowID   VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID  VARCHAR(20)   NOT NULL,
    ItemID  VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID  VARCHAR(50)   NOT NULL DEFAULT '',
    UMID    VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM   DECIMAL(18,4) NOT NULL DEFAULT 0,
    UnitUM  DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (MRowID)
);

CREATE TABLE PM_tmpPriceMatrixItem (
    SessionID VARCHAR(20)   NOT NULL,
    RowID     VARCHAR(20)   NOT NULL,
    ItemID    VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID   VARCHAR(50)   NOT NULL DEFAULT '',
    SizeID    VARCHAR(50)   NOT NULL DEFAULT '',
    UMID      VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM     DECIMAL(18,4) NOT NULL DEFAULT 0,
    UnitUM    DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsDel     BOOLEAN       NOT NULL DEFAULT 0,
    PRIMARY KEY (SessionID, RowID)
);

DELIMITER //

-- The price lists that Where (alias Q = price list) selects (one kind of list: TransID is not kept).
CREATE PROCEDURE PM_spPriceMatrix_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    DECLARE w TEXT DEFAULT TRIM(IFNULL(`Where`, ''));
    SET @PM_sql = CONCAT('SELECT Q.MRowID, Q.MatrixID, Q.BranchID, Q.ObjectID, O.ObjectName1, Q.OrglID, Q.Date1, Q.Date2, ',
        'Q.Memo1, Q.Memo2, Q.IsBranch, Q.iApp, Q.iClosed, Q.CreatorID, Q.CreatedDate ',
        'FROM PM_tblPriceMatrix Q LEFT JOIN CL_tblObjectList O ON O.ObjectID = Q.ObjectID ',
        IF(w = '' OR UPPER(LEFT(w, 5)) = 'WHERE', w, CONCAT('WHERE ', w)), ' ORDER BY Q.Date1, Q.MatrixID');
    PREPARE PM_stmt FROM @PM_sql;
    EXECUTE PM_stmt;
    DEALLOCATE PREPARE PM_stmt;
END //

-- Adds (iSave 2) or changes a price list and replaces its lines with those staged under SessionID; returns MRowID, MatrixID, IsReturn.
CREATE PROCEDURE PM_spPriceMatrix_Save(IN MRowID VARCHAR(20), IN MatrixID VARCHAR(30), IN BranchID VARCHAR(10), IN ObjectID VARCHAR(50),
    IN OrglID VARCHAR(10), IN Date1 DATE, IN Date2 DATE, IN Memo1 VARCHAR(500), IN Memo2 VARCHAR(500), IN IsBranch BOOLEAN,
    IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN FixedID VARCHAR(30), IN LenNo INT, IN IsFront BOOLEAN,
    IN IsAutoID BOOLEAN, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vNo VARCHAR(30) DEFAULT IFNULL(MatrixID, '');
    IF iSave = 2 OR vID = '' THEN
        SET vID = PM_fnNewID();
        IF IFNULL(IsAutoID, 0) THEN
            CALL AD_spTransCode_Get('PM_tblPriceMatrix', 'MatrixID', '', FixedID, LenNo, IsFront, vNo);
        END IF;
        INSERT INTO PM_tblPriceMatrix (MRowID, MatrixID, Date1, Date2, CreatorID) VALUES (vID, vNo, Date1, Date2, IFNULL(CreatorID, ''));
    END IF;
    UPDATE PM_tblPriceMatrix q
       SET q.MatrixID = vNo, q.BranchID = IFNULL(BranchID, ''), q.ObjectID = IFNULL(ObjectID, ''), q.OrglID = IFNULL(OrglID, 'VND'),
           q.Date1 = Date1, q.Date2 = Date2, q.Memo1 = IFNULL(Memo1, ''), q.Memo2 = IFNULL(Memo2, ''), q.IsBranch = IFNULL(IsBranch, 0),
           q.iApp = IFNULL(iApp, 3)
     WHERE q.MRowID = vID;
    IF EXISTS (SELECT 1 FROM PM_tmpPriceMatrixItem t WHERE t.SessionID = SessionID) THEN
        DELETE i FROM PM_tblPriceMatrixItem i
         WHERE i.MRowID = vID AND NOT EXISTS (SELECT 1 FROM PM_tmpPriceMatrixItem t WHERE t.SessionID = SessionID AND t.RowID = i.RowID AND t.IsDel = 0);
        REPLACE INTO PM_tblPriceMatrixItem (RowID, MRowID, ItemID, ColorID, SizeID, UMID, QtyUM, UnitUM)
        SELECT t.RowID, vID, t.ItemID, t.ColorID, t.SizeID, t.UMID, t.QtyUM, t.UnitUM
          FROM PM_tmpPriceMatrixItem t
         WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.ItemID <> '';
        DELETE t FROM PM_tmpPriceMatrixItem t WHERE t.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, vNo AS MatrixID, 1 AS IsReturn;
END //

CREATE PROCEDURE PM_spPriceMatrix_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM PM_tblPriceMatrixItem i WHERE i.MRowID = MRowID;
    DELETE q FROM PM_tblPriceMatrix q WHERE q.MRowID = MRowID;
END //

-- One line of the grid, staged under SessionID (RowState Deleted: the line is dropped on save; a new line gets its RowID here).
CREATE PROCEDURE PM_spPriceMatrixItem_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN ItemID VARCHAR(50), IN ColorID VARCHAR(50),
    IN SizeID VARCHAR(50), IN UMID VARCHAR(50), IN QtyUM DECIMAL(18,4), IN UnitUM DECIMAL(18,4), IN RowState VARCHAR(10))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        IF IFNULL(RowID, '') <> '' THEN
            REPLACE INTO PM_tmpPriceMatrixItem (SessionID, RowID, IsDel) VALUES (SessionID, RowID, 1);
        END IF;
    ELSE
        REPLACE INTO PM_tmpPriceMatrixItem (SessionID, RowID, ItemID, ColorID, SizeID, UMID, QtyUM, UnitUM)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', PM_fnNewID(), RowID), IFNULL(ItemID, ''), IFNULL(ColorID, ''), IFNULL(SizeID, ''),
                IFNULL(UMID, ''), IFNULL(QtyUM, 0), IFNULL(UnitUM, 0));
    END IF;
END //

-- The lines of price list MRowID, or (IsTemp) the lines staged under the SessionID given as MRowID, with the item's units.
CREATE PROCEDURE PM_spPriceMatrixItem_Load(IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT i.RowID, i.MRowID, i.ItemID, c.ItemName1, i.ColorID, i.SizeID, i.UMID, c.UMID1, c.UMID2, c.UMID3, i.QtyUM, i.UnitUM, 0 AS iLocked
      FROM PM_tblPriceMatrixItem i LEFT JOIN CL_tblItemList c ON c.ItemID = i.ItemID
     WHERE NOT IFNULL(IsTemp, 0) AND i.MRowID = MRowID
    UNION ALL
    SELECT t.RowID, '', t.ItemID, c.ItemName1, t.ColorID, t.SizeID, t.UMID, c.UMID1, c.UMID2, c.UMID3, t.QtyUM, t.UnitUM, 0
      FROM PM_tmpPriceMatrixItem t LEFT JOIN CL_tblItemList c ON c.ItemID = t.ItemID
     WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID AND t.IsDel = 0
     ORDER BY ItemID, ColorID, SizeID;
END //

DELIMITER ;

-- Price comparisons (PM_clsCompare, PM_clsCompareGet, PM_frmCompare): up to three vendor quotes for each requested line and the chosen one.

CREATE TABLE PM_tblCompare (
    MRowID      VARCHAR(20)  NOT NULL PRIMARY KEY,
    EntryID     VARCHAR(30)  NOT NULL DEFAULT '',
    EntryDate   DATE         NOT NULL,
    Memo1       VARCHAR(500) NOT NULL DEFAULT '',
    Memo2       VARCHAR(500) NOT NULL DEFAULT '',
    OrglID      VARCHAR(10)  NOT NULL DEFAULT 'VND',
    StaffID     VARCHAR(50)  NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)  NOT NULL DEFAULT '',
    TransRQ     VARCHAR(10)  NOT NULL DEFAULT 'PR',
    TransID     VARCHAR(10)  NOT NULL DEFAULT '',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iColor      TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EntryID)
);

CREATE TABLE PM_tblCompareItem (
    RowID      VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID     VARCHAR(20)   NOT NULL,
    PRDRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    UMID       VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM      DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1     DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2     DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3     DECIMAL(18,4) NOT NULL DEFAULT 0,
    iVendorGet TINYINT UNSIGNED NOT NULL DEFAULT 0,
    Vendor0ID  VARCHAR(50)   NOT NULL DEFAULT '',
    Vendor1ID  VARCHAR(50)   NOT NULL DEFAULT '',
    Vendor2ID  VARCHAR(50)   NOT NULL DEFAULT '',
    Vendor3ID  VARCHAR(50)   NOT NULL DEFAULT '',
    Unit0Cost  DECIMAL(18,4) NOT NULL DEFAULT 0,
    Unit1Cost  DECIMAL(18,4) NOT NULL DEFAULT 0,
    Unit2Cost  DECIMAL(18,4) NOT NULL DEFAULT 0,
    Unit3Cost  DECIMAL(18,4) NOT NULL DEFAULT 0,
    Notes1     VARCHAR(250)  NOT NULL DEFAULT '',
    Notes2     VARCHAR(250)  NOT NULL DEFAULT '',
    Notes3     VARCHAR(250)  NOT NULL DEFAULT '',
    mRow0ID    VARCHAR(20)   NOT NULL DEFAULT '',
    dRow1ID    VARCHAR(20)   NOT NULL DEFAULT '',
    dRow2ID    VARCHAR(20)   NOT NULL DEFAULT '',
    dRow3ID    VARCHAR(20)   NOT NULL DEFAULT '',
    Remark     VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID)
);

CREATE TABLE PM_tmpCompareItem LIKE PM_tblCompareItem;
ALTER TABLE PM_tmpCompareItem DROP PRIMARY KEY, DROP KEY MRowID, ADD SessionID VARCHAR(20) NOT NULL FIRST, ADD IsDel BOOLEAN NOT NULL DEFAULT 0,
    ADD PRIMARY KEY (SessionID, RowID);

DELIMITER //

-- How far the comparison is ordered (the approval's withdraw rule through AP_tblEntryMap.ProgrFn): the QtyUM1 that order lines (PO)
-- take of each line (PCMRowID, PRDRowID), up to the line's own, in percent of the lines' QtyUM1.
CREATE FUNCTION PM_fnCompareProgr(MRowID VARCHAR(20)) RETURNS DECIMAL(18,2) READS SQL DATA
BEGIN
    RETURN (SELECT IFNULL(100 * SUM(LEAST(i.QtyUM1, IFNULL(x.QtyPO, 0))) / NULLIF(SUM(i.QtyUM1), 0), 0)
              FROM PM_tblCompareItem i
              LEFT JOIN (SELECT o.PRDRowID, SUM(o.QtyUM1) AS QtyPO FROM PM_tblOrderItem o WHERE o.PCMRowID = MRowID GROUP BY o.PRDRowID) x
                ON x.PRDRowID = i.PRDRowID
             WHERE i.MRowID = MRowID);
END //

-- The comparisons of TransID (all of them for the order that picks from them) that Where (alias P = comparison) selects.
CREATE PROCEDURE PM_spCompare_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    DECLARE w TEXT DEFAULT TRIM(IFNULL(`Where`, ''));
    SET @PM_TransID = TransID;
    SET @PM_sql = CONCAT('SELECT P.MRowID, P.EntryID, P.EntryDate, P.Memo1, P.Memo2, P.OrglID, P.StaffID, S.ObjectName1 AS StaffName, ',
        'P.BranchID, P.TransRQ, P.TransID, P.iApp, P.iClosed, P.iColor, P.CreatorID, P.CreatedDate, ',
        '(SELECT IFNULL(ROUND(100 * SUM(I.Vendor0ID <> '''') / COUNT(*)), 0) FROM PM_tblCompareItem I WHERE I.MRowID = P.MRowID) AS ProgrPC ',
        'FROM PM_tblCompare P LEFT JOIN CL_tblObjectList S ON S.ObjectID = P.StaffID ',
        IF(w = '', 'WHERE ', CONCAT(IF(UPPER(LEFT(w, 5)) = 'WHERE', w, CONCAT('WHERE ', w)), ' AND ')),
        '(P.TransID = ? OR ? NOT IN (SELECT X.TransID FROM PM_tblCompare X)) ORDER BY P.EntryDate, P.EntryID');
    PREPARE PM_stmt FROM @PM_sql;
    EXECUTE PM_stmt USING @PM_TransID, @PM_TransID;
    DEALLOCATE PREPARE PM_stmt;
END //

-- Adds (iSave 2) or changes a comparison and replaces its lines with those staged under SessionID; returns MRowID, EntryID, IsReturn.
CREATE PROCEDURE PM_spCompare_Save(IN MRowID VARCHAR(20), IN EntryID VARCHAR(30), IN EntryDate DATE, IN Memo1 VARCHAR(500),
    IN Memo2 VARCHAR(500), IN OrglID VARCHAR(10), IN StaffID VARCHAR(50), IN BranchID VARCHAR(10), IN TransRQ VARCHAR(10),
    IN TransID VARCHAR(10), IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN FixedID VARCHAR(30), IN LenNo INT,
    IN IsFront BOOLEAN, IN IsAutoID BOOLEAN, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vNo VARCHAR(30) DEFAULT IFNULL(EntryID, '');
    IF iSave = 2 OR vID = '' THEN
        SET vID = PM_fnNewID();
        IF IFNULL(IsAutoID, 0) THEN
            CALL AD_spTransCode_Get('PM_tblCompare', 'EntryID', TransID, FixedID, LenNo, IsFront, vNo);
        END IF;
        INSERT INTO PM_tblCompare (MRowID, EntryID, EntryDate, CreatorID) VALUES (vID, vNo, EntryDate, IFNULL(CreatorID, ''));
    END IF;
    UPDATE PM_tblCompare c
       SET c.EntryID = vNo, c.EntryDate = EntryDate, c.Memo1 = IFNULL(Memo1, ''), c.Memo2 = IFNULL(Memo2, ''),
           c.OrglID = IFNULL(OrglID, 'VND'), c.StaffID = IFNULL(StaffID, ''), c.BranchID = IFNULL(BranchID, ''),
           c.TransRQ = IFNULL(TransRQ, 'PR'), c.TransID = IFNULL(TransID, ''), c.iApp = IFNULL(iApp, 3)
     WHERE c.MRowID = vID;
    IF EXISTS (SELECT 1 FROM PM_tmpCompareItem t WHERE t.SessionID = SessionID) THEN
        DELETE i FROM PM_tblCompareItem i
         WHERE i.MRowID = vID AND NOT EXISTS (SELECT 1 FROM PM_tmpCompareItem t WHERE t.SessionID = SessionID AND t.RowID = i.RowID AND t.IsDel = 0);
        REPLACE INTO PM_tblCompareItem (RowID, MRowID, PRDRowID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, iVendorGet, Vendor0ID, Vendor1ID,
               Vendor2ID, Vendor3ID, Unit0Cost, Unit1Cost, Unit2Cost, Unit3Cost, Notes1, Notes2, Notes3, mRow0ID, dRow1ID, dRow2ID, dRow3ID, Remark)
        SELECT t.RowID, vID, t.PRDRowID, t.UMID, t.QtyUM, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.iVendorGet, t.Vendor0ID, t.Vendor1ID,
               t.Vendor2ID, t.Vendor3ID, t.Unit0Cost, t.Unit1Cost, t.Unit2Cost, t.Unit3Cost, t.Notes1, t.Notes2, t.Notes3, t.mRow0ID,
               t.dRow1ID, t.dRow2ID, t.dRow3ID, t.Remark
          FROM PM_tmpCompareItem t
         WHERE t.SessionID = SessionID AND t.IsDel = 0;
        DELETE t FROM PM_tmpCompareItem t WHERE t.SessionID = SessionID;
    END IF;
    SELECT vID AS MRowID, vNo AS EntryID, 1 AS IsReturn;
END //

CREATE PROCEDURE PM_spCompare_Del(IN MRowID VARCHAR(20))
BEGIN
    DELETE i FROM PM_tblCompareItem i WHERE i.MRowID = MRowID;
    DELETE c FROM PM_tblCompare c WHERE c.MRowID = MRowID;
END //

-- One line of the grid, staged under SessionID (RowState Deleted: the line is dropped on save; a new line gets its RowID here).
CREATE PROCEDURE PM_spCompareTmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN PRDRowID VARCHAR(20),
    IN UMID VARCHAR(50), IN QtyUM DECIMAL(18,4), IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4),
    IN iVendorGet TINYINT, IN Vendor0ID VARCHAR(50), IN Vendor1ID VARCHAR(50), IN Vendor2ID VARCHAR(50), IN Vendor3ID VARCHAR(50),
    IN Unit0Cost DECIMAL(18,4), IN Unit1Cost DECIMAL(18,4), IN Unit2Cost DECIMAL(18,4), IN Unit3Cost DECIMAL(18,4),
    IN Notes1 VARCHAR(250), IN Notes2 VARCHAR(250), IN Notes3 VARCHAR(250), IN mRow0ID VARCHAR(20), IN dRow1ID VARCHAR(20),
    IN dRow2ID VARCHAR(20), IN dRow3ID VARCHAR(20), IN Remark VARCHAR(250), IN RowState VARCHAR(10))
BEGIN
    IF IFNULL(RowState, '') = 'Deleted' THEN
        IF IFNULL(RowID, '') <> '' THEN
            REPLACE INTO PM_tmpCompareItem (SessionID, RowID, MRowID, IsDel) VALUES (SessionID, RowID, IFNULL(MRowID, ''), 1);
        END IF;
    ELSE
        REPLACE INTO PM_tmpCompareItem (SessionID, RowID, MRowID, PRDRowID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, iVendorGet, Vendor0ID,
               Vendor1ID, Vendor2ID, Vendor3ID, Unit0Cost, Unit1Cost, Unit2Cost, Unit3Cost, Notes1, Notes2, Notes3, mRow0ID, dRow1ID,
               dRow2ID, dRow3ID, Remark)
        VALUES (SessionID, IF(IFNULL(RowID, '') = '', PM_fnNewID(), RowID), IFNULL(MRowID, ''), IFNULL(PRDRowID, ''), IFNULL(UMID, ''),
               IFNULL(QtyUM, 0), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(QtyUM3, 0), IFNULL(iVendorGet, 0), IFNULL(Vendor0ID, ''),
               IFNULL(Vendor1ID, ''), IFNULL(Vendor2ID, ''), IFNULL(Vendor3ID, ''), IFNULL(Unit0Cost, 0), IFNULL(Unit1Cost, 0),
               IFNULL(Unit2Cost, 0), IFNULL(Unit3Cost, 0), IFNULL(Notes1, ''), IFNULL(Notes2, ''), IFNULL(Notes3, ''), IFNULL(mRow0ID, ''),
               IFNULL(dRow1ID, ''), IFNULL(dRow2ID, ''), IFNULL(dRow3ID, ''), IFNULL(Remark, ''));
    END IF;
END //

-- The lines of comparison MRowID, or (IsTemp) those staged under the SessionID given as MRowID, with the requested item and vendors' names;
-- iLocked 2 (no delete) on a line that an order took (PCMRowID, PRDRowID).
CREATE PROCEDURE PM_spCompareItem_Load(IN TransRQ VARCHAR(10), IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT x.RowID, x.MRowID, x.PRDRowID, r.RequestID AS PRID, d.ItemID, c.ItemName1, d.ColorID, d.SizeID, x.UMID, c.UMID1, c.UMID2,
           c.UMID3, c.Factor1, c.Factor3, c.iDecUM1, c.iDecUM2, c.iDecUM3, x.QtyUM, x.QtyUM1, x.QtyUM2, x.QtyUM3, x.iVendorGet,
           x.Vendor0ID, v0.ObjectName1 AS Vendor0Name, x.Vendor1ID, v1.ObjectName1 AS Vendor1Name, x.Vendor2ID,
           v2.ObjectName1 AS Vendor2Name, x.Vendor3ID, v3.ObjectName1 AS Vendor3Name, x.Unit0Cost, x.Unit1Cost, x.Unit2Cost, x.Unit3Cost,
           x.Notes1, x.Notes2, x.Notes3, x.mRow0ID, x.dRow1ID, x.dRow2ID, x.dRow3ID, x.Remark,
           IF(EXISTS (SELECT 1 FROM PM_tblOrderItem o WHERE o.PCMRowID = x.MRowID AND o.PCMRowID <> '' AND o.PRDRowID = x.PRDRowID), 2, 0) AS iLocked
      FROM (SELECT i.RowID, i.MRowID, i.PRDRowID, i.UMID, i.QtyUM, i.QtyUM1, i.QtyUM2, i.QtyUM3, i.iVendorGet, i.Vendor0ID, i.Vendor1ID,
                   i.Vendor2ID, i.Vendor3ID, i.Unit0Cost, i.Unit1Cost, i.Unit2Cost, i.Unit3Cost, i.Notes1, i.Notes2, i.Notes3, i.mRow0ID,
                   i.dRow1ID, i.dRow2ID, i.dRow3ID, i.Remark
              FROM PM_tblCompareItem i WHERE NOT IFNULL(IsTemp, 0) AND i.MRowID = MRowID
            UNION ALL
            SELECT t.RowID, t.MRowID, t.PRDRowID, t.UMID, t.QtyUM, t.QtyUM1, t.QtyUM2, t.QtyUM3, t.iVendorGet, t.Vendor0ID, t.Vendor1ID,
                   t.Vendor2ID, t.Vendor3ID, t.Unit0Cost, t.Unit1Cost, t.Unit2Cost, t.Unit3Cost, t.Notes1, t.Notes2, t.Notes3, t.mRow0ID,
                   t.dRow1ID, t.dRow2ID, t.dRow3ID, t.Remark
              FROM PM_tmpCompareItem t WHERE IFNULL(IsTemp, 0) AND t.SessionID = MRowID AND t.IsDel = 0) x
      LEFT JOIN (SELECT q.RowID, q.MRowID, q.ItemID, q.ColorID, q.SizeID, q.iRow FROM PM_tblRequestItem q WHERE IFNULL(TransRQ, 'PR') = 'PR'
                 UNION ALL
                 SELECT o.RowID, o.MRowID, o.FItemID, o.FColorID, o.FSizeID, o.iRow FROM MM_tblRequireItem o WHERE IFNULL(TransRQ, 'PR') <> 'PR') d
        ON d.RowID = x.PRDRowID
      LEFT JOIN (SELECT q.MRowID, q.RequestID FROM PM_tblRequest q UNION ALL SELECT o.MRowID, o.RequireID FROM MM_tblRequire o) r ON r.MRowID = d.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
      LEFT JOIN CL_tblObjectList v0 ON v0.ObjectID = x.Vendor0ID
      LEFT JOIN CL_tblObjectList v1 ON v1.ObjectID = x.Vendor1ID
      LEFT JOIN CL_tblObjectList v2 ON v2.ObjectID = x.Vendor2ID
      LEFT JOIN CL_tblObjectList v3 ON v3.ObjectID = x.Vendor3ID
     ORDER BY r.RequestID, d.iRow;
END //

-- IsLoad 0: the lines of the requests picked under SessionID (CZ_tblSelectedList) for choosing; 1: the chosen lines (CZ_tblItemList.dRowID)
-- as new comparison lines, or those of the request whose number is typed (PM_frmCompare's btnPRID passes it as SessionID).
CREATE PROCEDURE PM_spCompareItem_GPR(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    SELECT d.MRowID AS PRMRowID, d.RowID AS PRDRowID, r.RequestID AS PRID, r.RequestDate AS PRDate, d.ItemID, c.ItemName1, d.ColorID,
           d.SizeID, c.UMID1 AS UMID, c.UMID1, c.UMID2, c.UMID3, c.Factor1, c.Factor3, c.iDecUM1, c.iDecUM2, c.iDecUM3, d.QtyUM1 AS QtyUM, d.QtyUM1, d.QtyUM2, d.QtyUM3,
           d.DevDate, d.Remark1, '' AS RowID, '' AS MRowID, 0 AS iVendorGet, '' AS Vendor0ID, '' AS Vendor1ID, '' AS Vendor2ID,
           '' AS Vendor3ID, 0 AS Unit0Cost, 0 AS Unit1Cost, 0 AS Unit2Cost, 0 AS Unit3Cost, 0 AS iLocked,
           d.QtyUM1 - IFNULL((SELECT SUM(k.QtyUM1) FROM PM_tblCompareItem k WHERE k.PRDRowID = d.RowID), 0) AS QtyUM1RM
      FROM PM_tblRequestItem d
      JOIN PM_tblRequest r ON r.MRowID = d.MRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
     WHERE (NOT IFNULL(IsLoad, 0) AND EXISTS (SELECT 1 FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID AND s.MRowID = d.MRowID))
        OR (IFNULL(IsLoad, 0) AND EXISTS (SELECT 1 FROM CZ_tblItemList z WHERE z.SessionID = SessionID AND z.dRowID = d.RowID))
        OR (IFNULL(IsLoad, 0) AND r.RequestID = SessionID)
     ORDER BY r.RequestID, d.iRow;
END //

-- As PM_spCompareItem_GPR, from the outsourcing requirements (OR, MM_tblRequire) picked by PM_frmCompareGOR: their products to compare.
CREATE PROCEDURE PM_spCompareItem_GOR(IN SessionID VARCHAR(20), IN IsLoad BOOLEAN)
BEGIN
    SELECT d.MRowID AS PRMRowID, d.RowID AS PRDRowID, r.RequireID AS PRID, r.RequireDate AS PRDate, d.FItemID AS ItemID, c.ItemName1,
           d.FColorID AS ColorID, d.FSizeID AS SizeID, c.UMID1 AS UMID, c.UMID1, c.UMID2, c.UMID3, c.Factor1, c.Factor3, c.iDecUM1, c.iDecUM2, c.iDecUM3,
           d.QtyUM1 AS QtyUM, d.QtyUM1, d.QtyUM2, 0 AS QtyUM3, d.DateTime2 AS DevDate, d.Remark1, '' AS RowID, '' AS MRowID,
           0 AS iVendorGet, '' AS Vendor0ID, '' AS Vendor1ID, '' AS Vendor2ID, '' AS Vendor3ID, 0 AS Unit0Cost, 0 AS Unit1Cost,
           0 AS Unit2Cost, 0 AS Unit3Cost, 0 AS iLocked,
           d.QtyUM1 - IFNULL((SELECT SUM(k.QtyUM1) FROM PM_tblCompareItem k WHERE k.PRDRowID = d.RowID), 0) AS QtyUM1RM
      FROM MM_tblRequireItem d
      JOIN MM_tblRequire r ON r.MRowID = d.MRowID AND r.TransID = 'OR'
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.FItemID
     WHERE (NOT IFNULL(IsLoad, 0) AND EXISTS (SELECT 1 FROM CZ_tblSelectedList s WHERE s.SessionID = SessionID AND s.MRowID = d.MRowID))
        OR (IFNULL(IsLoad, 0) AND EXISTS (SELECT 1 FROM CZ_tblItemList z WHERE z.SessionID = SessionID AND z.dRowID = d.RowID))
        OR (IFNULL(IsLoad, 0) AND r.RequireID = SessionID)
     ORDER BY r.RequireID, d.iRow;
END //

-- Chooses the price of each line staged under SessionID: the vendor of the lowest quote above zero (1 to 3) becomes Vendor0.
CREATE PROCEDURE PM_spCompare_Set(IN SessionID VARCHAR(20), IN TransRQ VARCHAR(10), IN EntryDate DATE, IN BranchID VARCHAR(10), IN OrglID VARCHAR(10))
BEGIN
    UPDATE PM_tmpCompareItem t
       SET t.iVendorGet = CASE
               WHEN t.Unit1Cost > 0 AND (t.Unit2Cost <= 0 OR t.Unit1Cost <= t.Unit2Cost) AND (t.Unit3Cost <= 0 OR t.Unit1Cost <= t.Unit3Cost) THEN 1
               WHEN t.Unit2Cost > 0 AND (t.Unit3Cost <= 0 OR t.Unit2Cost <= t.Unit3Cost) THEN 2
               WHEN t.Unit3Cost > 0 THEN 3
               ELSE t.iVendorGet END
     WHERE t.SessionID = SessionID AND t.IsDel = 0;
    UPDATE PM_tmpCompareItem t
       SET t.Vendor0ID = CASE t.iVendorGet WHEN 1 THEN t.Vendor1ID WHEN 2 THEN t.Vendor2ID WHEN 3 THEN t.Vendor3ID ELSE t.Vendor0ID END,
           t.Unit0Cost = CASE t.iVendorGet WHEN 1 THEN t.Unit1Cost WHEN 2 THEN t.Unit2Cost WHEN 3 THEN t.Unit3Cost ELSE t.Unit0Cost END
     WHERE t.SessionID = SessionID AND t.IsDel = 0;
END //

-- The staged lines whose quantity is too small to compare (none or less).
CREATE PROCEDURE PM_spCompareItem_Limit(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20))
BEGIN
    SELECT t.RowID, d.ItemID, c.ItemName1, d.ColorID, d.SizeID, t.UMID, t.QtyUM
      FROM PM_tmpCompareItem t
      LEFT JOIN PM_tblRequestItem d ON d.RowID = t.PRDRowID
      LEFT JOIN CL_tblItemList c ON c.ItemID = d.ItemID
     WHERE t.SessionID = SessionID AND t.IsDel = 0 AND t.QtyUM <= 0;
END //

DELIMITER ;

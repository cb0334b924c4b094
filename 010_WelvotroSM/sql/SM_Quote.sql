-- Quotations (SQ, SM_frmQuote): the header SM_tblQuote (SM_clsQuote.ListSave's fields), its lines SM_tblQuoteItem and commissions
-- SM_tblQuoteCom; a save stages the lines and commissions under its SessionID (SM_spQuoteTmp_Save, SM_spQuoteCom_Save) and
-- SM_spQuote_Save puts them in place of the quote's old ones. SO takes a quote's lines by SQMRowID/SQDRowID.

CREATE TABLE SM_tblQuote (
    MRowID      VARCHAR(20)      NOT NULL PRIMARY KEY,
    QuoteID     VARCHAR(50)      NOT NULL DEFAULT '',
    QuoteDate   DATETIME         NULL,
    ExpDate     DATETIME         NULL,
    Memo1       VARCHAR(250)     NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)     NOT NULL DEFAULT '',
    ObjectID    VARCHAR(50)      NOT NULL DEFAULT '',
    StaffID     VARCHAR(50)      NOT NULL DEFAULT '',
    PaymentID   VARCHAR(50)      NOT NULL DEFAULT '',
    BranchID    VARCHAR(10)      NOT NULL DEFAULT '',
    TransID     VARCHAR(10)      NOT NULL DEFAULT 'SQ',
    OrglID      VARCHAR(10)      NOT NULL DEFAULT 'VND',
    OrglRate    DECIMAL(18,4)    NOT NULL DEFAULT 1,
    DevAddrID   VARCHAR(50)      NOT NULL DEFAULT '',
    DevShipper  VARCHAR(250)     NOT NULL DEFAULT '',
    DevReceiver VARCHAR(250)     NOT NULL DEFAULT '',
    DevDriver   VARCHAR(250)     NOT NULL DEFAULT '',
    DevAddr     VARCHAR(500)     NOT NULL DEFAULT '',
    DevTel      VARCHAR(100)     NOT NULL DEFAULT '',
    DevMobile   VARCHAR(100)     NOT NULL DEFAULT '',
    ObjSignID   VARCHAR(20)      NOT NULL DEFAULT '',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 3,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    CreatorID   VARCHAR(20)      NOT NULL DEFAULT '',
    CreatedDate DATETIME         NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (QuoteID)
);

CREATE TABLE SM_tblQuoteItem (
    RowID         VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID        VARCHAR(20)   NOT NULL,
    DevDate       DATETIME      NULL,
    StoreID       VARCHAR(50)   NOT NULL DEFAULT '',
    ItemID        VARCHAR(50)   NOT NULL DEFAULT '',
    ColorID       VARCHAR(25)   NOT NULL DEFAULT '',
    SizeID        VARCHAR(25)   NOT NULL DEFAULT '',
    AbcID         VARCHAR(25)   NOT NULL DEFAULT '',
    UMID          VARCHAR(50)   NOT NULL DEFAULT '',
    QtyUM         DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1        DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM2        DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM3        DECIMAL(18,4) NOT NULL DEFAULT 0,
    UnitUM        DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmt       DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmt       DECIMAL(18,4) NOT NULL DEFAULT 0,
    PercentDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtDis    DECIMAL(18,4) NOT NULL DEFAULT 0,
    OrglAmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtBefVat DECIMAL(18,4) NOT NULL DEFAULT 0,
    VatID         VARCHAR(10)   NOT NULL DEFAULT '',
    OrglAmtVat    DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseAmtVat    DECIMAL(18,4) NOT NULL DEFAULT 0,
    Margin1       DECIMAL(18,4) NOT NULL DEFAULT 0,
    Margin2       DECIMAL(18,4) NOT NULL DEFAULT 0,
    Remark1       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2       VARCHAR(250)  NOT NULL DEFAULT '',
    SignalID      VARCHAR(10)   NOT NULL DEFAULT '',
    Label         VARCHAR(20)   NOT NULL DEFAULT '',
    iRow          INT           NOT NULL DEFAULT 0,
    KEY (MRowID)
);

CREATE TABLE SM_tblQuoteTmp LIKE SM_tblQuoteItem;
ALTER TABLE SM_tblQuoteTmp ADD SessionID VARCHAR(20) NOT NULL FIRST, DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

CREATE TABLE SM_tblQuoteCom LIKE SM_tblOrderCom;
CREATE TABLE SM_tblQuoteComTmp LIKE SM_tblOrderCom;
ALTER TABLE SM_tblQuoteComTmp ADD SessionID VARCHAR(20) NOT NULL FIRST, DROP PRIMARY KEY, ADD PRIMARY KEY (SessionID, RowID);

DELIMITER //

-- How far quote MRowID is carried out, in percent of its lines' base quantity that orders took (SM_tblOrderItem by SQDRowID): SQ's bar
-- prgSQ, and AP_tblEntryMap's ProgrFn for the approval's withdraw rule.
CREATE FUNCTION SM_fnQuoteProgr(MRowID VARCHAR(20)) RETURNS DECIMAL(18,2)
    READS SQL DATA
BEGIN
    DECLARE vQty DECIMAL(18,4); DECLARE vDone DECIMAL(18,4);
    SELECT SUM(q.QtyUM1), SUM((SELECT IFNULL(SUM(o.QtyUM1), 0) FROM SM_tblOrderItem o WHERE o.SQDRowID = q.RowID)) INTO vQty, vDone
      FROM SM_tblQuoteItem q WHERE q.MRowID = MRowID;
    RETURN IF(IFNULL(vQty, 0) = 0, 0, LEAST(100, ROUND(vDone * 100 / vQty, 2)));
END //

-- The quote list of SM_frmQuote (alias Q in the screen's Where), with the fields its header binds and its lines' totals: the quotes
-- of TransID; a picker passing another kind (SO's, SM_clsOrderGet) gets every quote. iColor, on UserID's own quotes, is the state SO's
-- list colours (AP_fnDueColor) by the quote's approval and its expiry date ExpDate.
CREATE PROCEDURE SM_spQuote_Find(IN UserID VARCHAR(20), IN TransID VARCHAR(10), IN `Where` TEXT)
BEGIN
    SET @SM_sql = CONCAT('SELECT Q.* FROM (SELECT q.*, DATE_FORMAT(q.QuoteDate, ''%Y/%m'') AS PeriodID, ',
        'IFNULL(c.ObjectName1, '''') AS ObjectName1, IFNULL(s.SNSigner, '''') AS SNSigner, SM_fnQuoteProgr(q.MRowID) AS ProgrSQ, ',
        'IF(q.CreatorID = ?, AP_fnDueColor(q.iClosed, q.iApp, DATE(q.ExpDate)), 0) AS iColor, ',
        '(SELECT IFNULL(SUM(d.OrglAmt), 0) FROM SM_tblQuoteItem d WHERE d.MRowID = q.MRowID) AS OrglAmt, ',
        '(SELECT IFNULL(SUM(d.BaseAmt), 0) FROM SM_tblQuoteItem d WHERE d.MRowID = q.MRowID) AS BaseAmt ',
        'FROM SM_tblQuote q LEFT JOIN CL_tblObjectList c ON c.ObjectID = q.ObjectID ',
        'LEFT JOIN (SELECT g.RowID, g.SNSigner FROM CL_tblObjectSigner g) s ON s.RowID = q.ObjSignID WHERE (q.TransID = ? OR ? NOT IN (SELECT x.TransID FROM SM_tblQuote x))) Q ',
        IFNULL(`Where`, ''), ' ORDER BY Q.QuoteDate, Q.QuoteID');
    SET @SM_t = TransID;
    PREPARE SM_stmt FROM @SM_sql;
    EXECUTE SM_stmt USING UserID, @SM_t, @SM_t;
    DEALLOCATE PREPARE SM_stmt;
END //

-- The quote of number SQID (SM_clsQuote.ListGet, SO's quote pick).
CREATE PROCEDURE SM_spQuote_Get(IN SQID VARCHAR(50))
BEGIN
    SELECT q.* FROM SM_tblQuote q WHERE q.QuoteID = SQID;
END //

-- The quote's lines (IsTemp: those staged under the session given as MRowID), with the item's name, stock units and decimals;
-- iLocked 2 on a line that an order took (SQDRowID): the screen keeps its item and unit and refuses its delete.
CREATE PROCEDURE SM_spQuoteItem_Load(IN UserID VARCHAR(20), IN MRowID VARCHAR(20), IN IsTemp BOOLEAN)
BEGIN
    SELECT d.RowID, d.MRowID, d.DevDate, d.StoreID, d.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, IFNULL(i.ItemName1, '') AS CellHint,
           IFNULL(i.iItem, 0) AS iItem, d.ColorID, d.SizeID, d.AbcID, d.UMID, IFNULL(i.UMID1, '') AS UMID1, IFNULL(i.UMID2, '') AS UMID2,
           IFNULL(i.UMID3, '') AS UMID3, IFNULL(i.Factor, 1) AS Factor, IFNULL(i.Factor1, 1) AS Factor1, IFNULL(i.Factor3, 1) AS Factor3,
           IFNULL(i.iDecUM, 0) AS iDecUM, IFNULL(i.iDecUM1, 0) AS iDecUM1, IFNULL(i.iDecUM2, 0) AS iDecUM2, IFNULL(i.iDecUM3, 0) AS iDecUM3,
           '' AS FrameID, IF(EXISTS (SELECT 1 FROM SM_tblOrderItem o WHERE o.SQDRowID = d.RowID), 2, 0) AS iLocked,
           d.QtyUM, d.QtyUM1, d.QtyUM2, d.QtyUM3, d.UnitUM, d.OrglAmt, d.BaseAmt, d.PercentDis, d.OrglAmtDis,
           d.BaseAmtDis, d.OrglAmtBefVat, d.BaseAmtBefVat, d.VatID, d.OrglAmtVat, d.BaseAmtVat,
           d.OrglAmtBefVat + d.OrglAmtVat AS OrglAmtAftVat, d.BaseAmtBefVat + d.BaseAmtVat AS BaseAmtAftVat,
           d.Margin1, d.Margin2, d.Remark1, d.Remark2, d.SignalID, d.Label, d.iRow
      FROM (SELECT t.RowID, t.MRowID, t.DevDate, t.StoreID, t.ItemID, t.ColorID, t.SizeID, t.AbcID, t.UMID, t.QtyUM, t.QtyUM1, t.QtyUM2,
                   t.QtyUM3, t.UnitUM, t.OrglAmt, t.BaseAmt, t.PercentDis, t.OrglAmtDis, t.BaseAmtDis, t.OrglAmtBefVat, t.BaseAmtBefVat,
                   t.VatID, t.OrglAmtVat, t.BaseAmtVat, t.Margin1, t.Margin2, t.Remark1, t.Remark2, t.SignalID, t.Label, t.iRow
              FROM SM_tblQuoteTmp t WHERE IsTemp AND t.SessionID = MRowID
            UNION ALL
            SELECT q.* FROM SM_tblQuoteItem q WHERE NOT IsTemp AND q.MRowID = MRowID) d
      LEFT JOIN CL_tblItemList i ON i.ItemID = d.ItemID
     ORDER BY d.iRow;
END //

CREATE PROCEDURE SM_spQuoteTmp_Save(IN SessionID VARCHAR(20), IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN DevDate DATETIME,
    IN StoreID VARCHAR(50), IN ItemID VARCHAR(50), IN ColorID VARCHAR(25), IN SizeID VARCHAR(25), IN AbcID VARCHAR(25),
    IN UMID VARCHAR(50), IN QtyUM DECIMAL(18,4), IN QtyUM1 DECIMAL(18,4), IN QtyUM2 DECIMAL(18,4), IN QtyUM3 DECIMAL(18,4),
    IN UnitUM DECIMAL(18,4), IN OrglAmt DECIMAL(18,4), IN BaseAmt DECIMAL(18,4), IN PercentDis DECIMAL(18,4),
    IN OrglAmtDis DECIMAL(18,4), IN BaseAmtDis DECIMAL(18,4), IN OrglAmtBefVat DECIMAL(18,4), IN BaseAmtBefVat DECIMAL(18,4),
    IN VatID VARCHAR(10), IN OrglAmtVat DECIMAL(18,4), IN BaseAmtVat DECIMAL(18,4), IN Margin1 DECIMAL(18,4),
    IN Margin2 DECIMAL(18,4), IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN SignalID VARCHAR(10), IN Label VARCHAR(20), IN iRow INT)
BEGIN
    REPLACE INTO SM_tblQuoteTmp (SessionID, RowID, MRowID, DevDate, StoreID, ItemID, ColorID, SizeID, AbcID, UMID, QtyUM, QtyUM1, QtyUM2,
        QtyUM3, UnitUM, OrglAmt, BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis, OrglAmtBefVat, BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat,
        Margin1, Margin2, Remark1, Remark2, SignalID, Label, iRow)
    VALUES (SessionID, IF(IFNULL(RowID, '') = '', LEFT(REPLACE(UUID(), '-', ''), 20), RowID), IFNULL(MRowID, ''), DevDate,
        IFNULL(StoreID, ''), IFNULL(ItemID, ''), IFNULL(ColorID, ''), IFNULL(SizeID, ''), IFNULL(AbcID, ''), IFNULL(UMID, ''),
        IFNULL(QtyUM, 0), IFNULL(QtyUM1, 0), IFNULL(QtyUM2, 0), IFNULL(QtyUM3, 0), IFNULL(UnitUM, 0), IFNULL(OrglAmt, 0),
        IFNULL(BaseAmt, 0), IFNULL(PercentDis, 0), IFNULL(OrglAmtDis, 0), IFNULL(BaseAmtDis, 0), IFNULL(OrglAmtBefVat, 0),
        IFNULL(BaseAmtBefVat, 0), IFNULL(VatID, ''), IFNULL(OrglAmtVat, 0), IFNULL(BaseAmtVat, 0), IFNULL(Margin1, 0),
        IFNULL(Margin2, 0), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(SignalID, ''), IFNULL(Label, ''), IFNULL(iRow, 0));
END //

CREATE PROCEDURE SM_spQuoteCom_Save(IN SessionID VARCHAR(20), IN ReceiverID VARCHAR(50), IN ItemID VARCHAR(50), IN QtyUM1 DECIMAL(18,4),
    IN QtyUM2 DECIMAL(18,4), IN UnitCom1 DECIMAL(18,4), IN UnitCom2 DECIMAL(18,4), IN PerCom DECIMAL(18,4), IN BaseAmt DECIMAL(18,4),
    IN ComAmt DECIMAL(18,4))
BEGIN
    INSERT INTO SM_tblQuoteComTmp (SessionID, RowID, MRowID, ReceiverID, ItemID, QtyUM1, QtyUM2, UnitCom1, UnitCom2, PerCom, BaseAmt, ComAmt)
    VALUES (SessionID, LEFT(REPLACE(UUID(), '-', ''), 20), '', IFNULL(ReceiverID, ''), IFNULL(ItemID, ''), IFNULL(QtyUM1, 0),
        IFNULL(QtyUM2, 0), IFNULL(UnitCom1, 0), IFNULL(UnitCom2, 0), IFNULL(PerCom, 0), IFNULL(BaseAmt, 0), IFNULL(ComAmt, 0));
END //

CREATE PROCEDURE SM_spQuoteCom_Load(IN MRowID VARCHAR(20), IN IsTmp TINYINT)
BEGIN
    SELECT c.RowID, c.MRowID, c.ReceiverID, IFNULL(o.ObjectName1, '') AS ReceiverName, c.ItemID, c.QtyUM1, c.QtyUM2,
           c.UnitCom1, c.UnitCom2, c.PerCom, c.BaseAmt, c.ComAmt, IFNULL(i.UMID1, '') AS UMID1, IFNULL(i.UMID2, '') AS UMID2
      FROM SM_tblQuoteCom c LEFT JOIN CL_tblObjectList o ON o.ObjectID = c.ReceiverID LEFT JOIN CL_tblItemList i ON i.ItemID = c.ItemID
     WHERE c.MRowID = MRowID;
END //

-- Adds (iSave 2) or changes a quote and puts the lines and commissions staged under SessionID in place of its old ones (a blank
-- line is left out); returns MRowID, QuoteID, IsReturn. An empty number with IsAutoID gets the next one on FixedID.
CREATE PROCEDURE SM_spQuote_Save(IN MRowID VARCHAR(20), IN QuoteID VARCHAR(50), IN QuoteDate DATETIME, IN ExpDate DATETIME,
    IN Memo1 VARCHAR(250), IN Memo2 VARCHAR(250), IN ObjectID VARCHAR(50), IN StaffID VARCHAR(50), IN PaymentID VARCHAR(50),
    IN BranchID VARCHAR(10), IN TransID VARCHAR(10), IN OrglID VARCHAR(10), IN OrglRate DECIMAL(18,4), IN DevAddrID VARCHAR(50),
    IN DevShipper VARCHAR(250), IN DevReceiver VARCHAR(250), IN DevDriver VARCHAR(250), IN DevAddr VARCHAR(500), IN DevTel VARCHAR(100),
    IN DevMobile VARCHAR(100), IN iApp TINYINT, IN CreatorID VARCHAR(20), IN iSave TINYINT, IN FixedID VARCHAR(50), IN LenNo TINYINT,
    IN IsFront BOOLEAN, IN IsAutoID BOOLEAN, IN SessionID VARCHAR(20))
BEGIN
    DECLARE vID VARCHAR(20) DEFAULT IFNULL(MRowID, '');
    DECLARE vDoc VARCHAR(100) DEFAULT IFNULL(QuoteID, '');
    IF vDoc = '' AND IFNULL(IsAutoID, 0) THEN
        CALL AD_spTransCode_Get('SM_tblQuote', 'QuoteID', TransID, FixedID, IF(IFNULL(LenNo, 0) = 0, 4, LenNo), IsFront, vDoc);
    END IF;
    IF vID = '' OR NOT EXISTS (SELECT 1 FROM SM_tblQuote q WHERE q.MRowID = vID) THEN
        IF vID = '' THEN SET vID = LEFT(REPLACE(UUID(), '-', ''), 20); END IF;
        INSERT INTO SM_tblQuote (MRowID, CreatorID) VALUES (vID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE SM_tblQuote q
       SET q.QuoteID = vDoc, q.QuoteDate = QuoteDate, q.ExpDate = ExpDate, q.Memo1 = IFNULL(Memo1, ''), q.Memo2 = IFNULL(Memo2, ''),
           q.ObjectID = IFNULL(ObjectID, ''), q.StaffID = IFNULL(StaffID, ''), q.PaymentID = IFNULL(PaymentID, ''),
           q.BranchID = IFNULL(BranchID, ''), q.TransID = IFNULL(TransID, 'SQ'), q.OrglID = IFNULL(OrglID, 'VND'),
           q.OrglRate = IFNULL(OrglRate, 1), q.DevAddrID = IFNULL(DevAddrID, ''), q.DevShipper = IFNULL(DevShipper, ''),
           q.DevReceiver = IFNULL(DevReceiver, ''), q.DevDriver = IFNULL(DevDriver, ''), q.DevAddr = IFNULL(DevAddr, ''),
           q.DevTel = IFNULL(DevTel, ''), q.DevMobile = IFNULL(DevMobile, ''), q.iApp = IFNULL(iApp, 3)
     WHERE q.MRowID = vID;
    DELETE d FROM SM_tblQuoteItem d WHERE d.MRowID = vID;
    INSERT INTO SM_tblQuoteItem (RowID, MRowID, DevDate, StoreID, ItemID, ColorID, SizeID, AbcID, UMID, QtyUM, QtyUM1, QtyUM2, QtyUM3, UnitUM,
           OrglAmt, BaseAmt, PercentDis, OrglAmtDis, BaseAmtDis, OrglAmtBefVat, BaseAmtBefVat, VatID, OrglAmtVat, BaseAmtVat, Margin1, Margin2,
           Remark1, Remark2, SignalID, Label, iRow)
    SELECT t.RowID, vID, t.DevDate, t.StoreID, t.ItemID, t.ColorID, t.SizeID, t.AbcID, t.UMID, t.QtyUM, t.QtyUM1, t.QtyUM2, t.QtyUM3,
           t.UnitUM, t.OrglAmt, t.BaseAmt, t.PercentDis, t.OrglAmtDis, t.BaseAmtDis, t.OrglAmtBefVat, t.BaseAmtBefVat, t.VatID, t.OrglAmtVat,
           t.BaseAmtVat, t.Margin1, t.Margin2, t.Remark1, t.Remark2, t.SignalID, t.Label, t.iRow
      FROM SM_tblQuoteTmp t
     WHERE t.SessionID = SessionID AND NOT (t.ItemID = '' AND t.QtyUM = 0 AND t.OrglAmt = 0);
    DELETE t FROM SM_tblQuoteTmp t WHERE t.SessionID = SessionID;
    DELETE c FROM SM_tblQuoteCom c WHERE c.MRowID = vID;
    INSERT INTO SM_tblQuoteCom (RowID, MRowID, ReceiverID, ItemID, QtyUM1, QtyUM2, UnitCom1, UnitCom2, PerCom, BaseAmt, ComAmt)
    SELECT c.RowID, vID, c.ReceiverID, c.ItemID, c.QtyUM1, c.QtyUM2, c.UnitCom1, c.UnitCom2, c.PerCom, c.BaseAmt, c.ComAmt
      FROM SM_tblQuoteComTmp c WHERE c.SessionID = SessionID;
    DELETE c FROM SM_tblQuoteComTmp c WHERE c.SessionID = SessionID;
    SELECT vID AS MRowID, vDoc AS QuoteID, TRUE AS IsReturn;
END //

CREATE PROCEDURE SM_spQuote_Del(IN SessionID VARCHAR(20), IN MRowID VARCHAR(20), IN LoginID VARCHAR(20))
BEGIN
    DELETE d FROM SM_tblQuoteItem d WHERE d.MRowID = MRowID;
    DELETE c FROM SM_tblQuoteCom c WHERE c.MRowID = MRowID;
    DELETE q FROM SM_tblQuote q WHERE q.MRowID = MRowID;
END //

-- The new delivery date of a saved quote's line (AP_frmDevDate on the line's DevDate).
CREATE PROCEDURE SM_spQuoteItem_Date(IN RowID VARCHAR(20), IN DevDate DATETIME, IN UserID VARCHAR(20))
BEGIN
    UPDATE SM_tblQuoteItem d SET d.DevDate = DevDate WHERE d.RowID = RowID;
END //

DELIMITER ;

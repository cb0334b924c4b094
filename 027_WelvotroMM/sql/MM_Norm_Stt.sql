-- MM's norms (bills of materials, MM_clsNorm's fields): a product (item, colour, size, version) and the materials it takes per unit.
-- TransID and iClosed are what the entry map (MN's entry bar: state, closing) reads of a norm.
-- MM_fnNormApp gives a product's norm state as the MP/MO lines read it (0 none, else the norm's iApp: 1-2 waiting, 3 approved);
-- MM_spNorm_Stt the norm state of a document's products (AP_clsNormStatus: iNorm 0 no norm, 1 not approved, 2 approved).

CREATE TABLE MM_tblNorm (
    MRowID      VARCHAR(20)   NOT NULL PRIMARY KEY,
    FItemID     VARCHAR(50)   NOT NULL DEFAULT '',
    FColorID    VARCHAR(50)   NOT NULL DEFAULT '',
    FSizeID     VARCHAR(50)   NOT NULL DEFAULT '',
    VerID       VARCHAR(50)   NOT NULL DEFAULT '',
    VerDate1    DATE          NULL,
    VerDate2    DATE          NULL,
    ScrapPer1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    Memo1       VARCHAR(250)  NOT NULL DEFAULT '',
    Memo2       VARCHAR(250)  NOT NULL DEFAULT '',
    Remark      VARCHAR(500)  NOT NULL DEFAULT '',
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 1,
    iClosed     TINYINT UNSIGNED NOT NULL DEFAULT 0,
    TransID     VARCHAR(10)   NOT NULL DEFAULT 'MN',
    CreatorID   VARCHAR(20)   NOT NULL DEFAULT '',
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (FItemID, FColorID, FSizeID)
);

CREATE TABLE MM_tblNormM (
    RowID    VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID   VARCHAR(20)   NOT NULL DEFAULT '',
    MItemID  VARCHAR(50)   NOT NULL DEFAULT '',
    MColorID VARCHAR(50)   NOT NULL DEFAULT '',
    MSizeID  VARCHAR(50)   NOT NULL DEFAULT '',
    MVerID   VARCHAR(50)   NOT NULL DEFAULT '',
    LossPer  DECIMAL(18,4) NOT NULL DEFAULT 0,
    QtyUM1   DECIMAL(18,6) NOT NULL DEFAULT 0,
    QtyUM2   DECIMAL(18,6) NOT NULL DEFAULT 0,
    QtyUM3   DECIMAL(18,6) NOT NULL DEFAULT 0,
    IsWrap   BOOLEAN       NOT NULL DEFAULT 0,
    iRow     INT           NOT NULL DEFAULT 0,
    CostUM1   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM2   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostUM3   DECIMAL(18,4) NOT NULL DEFAULT 0,
    CostAmt   DECIMAL(18,4) NOT NULL DEFAULT 0,
    IsFixCost BOOLEAN       NOT NULL DEFAULT 0,
    Remark1   VARCHAR(250)  NOT NULL DEFAULT '',
    Remark2   VARCHAR(250)  NOT NULL DEFAULT '',
    KEY (MRowID)
);

DELIMITER //

-- The norm that serves a product line: the product's own colour/size norm or its all-colour/all-size one, of the line's version
-- when it names one; the latest version first.
CREATE FUNCTION MM_fnNormID(pItemID VARCHAR(50), pColorID VARCHAR(50), pSizeID VARCHAR(50), pVerID VARCHAR(50)) RETURNS VARCHAR(20)
    READS SQL DATA
BEGIN
    RETURN (SELECT n.MRowID FROM MM_tblNorm n
             WHERE n.FItemID = pItemID AND n.FColorID IN (IFNULL(pColorID, ''), '') AND n.FSizeID IN (IFNULL(pSizeID, ''), '')
               AND (IFNULL(pVerID, '') = '' OR n.VerID = pVerID)
             ORDER BY n.FColorID DESC, n.FSizeID DESC, n.iApp DESC, n.VerDate1 DESC, n.CreatedDate DESC LIMIT 1);
END //

CREATE FUNCTION MM_fnNormApp(pItemID VARCHAR(50), pColorID VARCHAR(50), pSizeID VARCHAR(50), pVerID VARCHAR(50)) RETURNS TINYINT
    READS SQL DATA
BEGIN
    RETURN IFNULL((SELECT n.iApp FROM MM_tblNorm n WHERE n.MRowID = MM_fnNormID(pItemID, pColorID, pSizeID, pVerID)), 0);
END //

-- The products (iItem 7, 8) of document MRowID, or of the lines a screen staged under the session given as MRowID: plans (MP),
-- production and outsourcing orders (MO, OO), sales orders (SO). ViewF3ID is the line's item|colour|size key (the lines' ViewI3ID).
CREATE PROCEDURE MM_spNorm_Stt(IN TransID VARCHAR(10), IN MRowID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    SELECT q.ViewF3ID, q.ItemID, c.ItemName1, q.ColorID, q.SizeID, q.VerID,
           CASE WHEN q.iApp = 0 THEN 0 WHEN q.iApp < 3 THEN 1 ELSE 2 END AS iNorm
      FROM (SELECT DISTINCT CONCAT(l.ItemID, '|', l.ColorID, '|', l.SizeID) AS ViewF3ID, l.ItemID, l.ColorID, l.SizeID, l.VerID,
                   MM_fnNormApp(l.ItemID, l.ColorID, l.SizeID, l.VerID) AS iApp
              FROM (SELECT r.ItemID, r.ColorID, r.SizeID, r.VerID FROM MM_tblMasterR r WHERE TransID = 'MP' AND r.MRowID = MRowID
                    UNION ALL
                    SELECT t.ItemID, t.ColorID, t.SizeID, t.VerID FROM MM_tmpMasterR t WHERE TransID = 'MP' AND t.SessionID = MRowID
                    UNION ALL
                    SELECT f.FItemID, f.FColorID, f.FSizeID, f.VerID FROM MM_tblOrderF f
                     WHERE TransID IN ('MO', 'OO') AND f.MRowID = MRowID AND f.IsScrap = 0
                    UNION ALL
                    SELECT t.FItemID, t.FColorID, t.FSizeID, t.VerID FROM MM_tmpOrderF t
                     WHERE TransID IN ('MO', 'OO') AND t.SessionID = MRowID AND t.IsScrap = 0
                    UNION ALL
                    SELECT s.ItemID, s.ColorID, s.SizeID, '' FROM SM_tblOrderItem s WHERE TransID = 'SO' AND s.MRowID = MRowID
                    UNION ALL
                    SELECT s.ItemID, s.ColorID, s.SizeID, '' FROM SM_tblOrderTmp s WHERE TransID = 'SO' AND s.SessionID = MRowID) l) q
      JOIN CL_tblItemList c ON c.ItemID = q.ItemID
     WHERE c.iItem IN (7, 8)
     ORDER BY q.ItemID, q.ColorID, q.SizeID;
END //

DELIMITER ;

-- IM's transport fees (IM88): one fee a stock document (RowID = the document's MRowID): the quantity carried (FeeQty), the unit fee
-- (FeeUnit) and the fee (FeeAmt). The screen lists the documents with their truck and fee, and saves the fees typed in.

CREATE TABLE IM_tblTransFee (
    RowID   VARCHAR(20)   NOT NULL PRIMARY KEY,
    MRowID  VARCHAR(20)   NOT NULL DEFAULT '',
    FeeQty  DECIMAL(18,4) NOT NULL DEFAULT 0,
    FeeUnit DECIMAL(18,4) NOT NULL DEFAULT 0,
    FeeAmt  DECIMAL(18,4) NOT NULL DEFAULT 0,
    KEY (MRowID)
);

DELIMITER //

-- The stock documents of TransID from Date1 to Date2 of object ObjectID carried by truck TruckID, with the quantity of their lines
-- (QtyUM1) and their fee (FeeQty the quantity until one is saved).
CREATE PROCEDURE IM_rpt88TransFee_Load(IN SessionID VARCHAR(50), IN Date1 DATE, IN Date2 DATE, IN TransID VARCHAR(250), IN ObjectID VARCHAR(250),
    IN TruckID VARCHAR(250), IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
    CREATE TEMPORARY TABLE IM_ttOut AS
    SELECT e.MRowID AS RowID, e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.Memo1, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           e.BranchID, IFNULL(v.DevTruckID, '') AS DevTruckID, IFNULL(v.DevTruck, '') AS DevTruck, IFNULL(v.DevDriver, '') AS DevDriver,
           IFNULL(v.DevAddr, '') AS DevAddr, q.QtyUM1, q.CostAmt, IFNULL(f.FeeQty, q.QtyUM1) AS FeeQty, IFNULL(f.FeeUnit, 0) AS FeeUnit,
           IFNULL(f.FeeAmt, 0) AS FeeAmt
      FROM GA_tblEntry e JOIN (SELECT i.MRowID, SUM(IF(i.IsInput AND m.MRowID IS NOT NULL, 0, i.QtyUM1)) AS QtyUM1,
                                      SUM(IF(i.IsInput AND m.MRowID IS NOT NULL, 0, i.CostAmt)) AS CostAmt
                                 FROM IM_tblEntryItem i LEFT JOIN IM_tblMove m ON m.MRowID = i.MRowID GROUP BY i.MRowID) q ON q.MRowID = e.MRowID
      LEFT JOIN GA_tblEntryDev v ON v.MRowID = e.MRowID AND v.SessionID = '' LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
      LEFT JOIN IM_tblTransFee f ON f.RowID = e.MRowID
     WHERE e.DocumentDate BETWEEN Date1 AND Date2 AND CZ_fnBranch(SessionID, 'ADB', e.BranchID) AND IM_fnIn(SessionID, 'ADT', e.TransID, TransID)
       AND IM_fnIn(SessionID, 'CLO', e.ObjectID, ObjectID) AND IM_fnIn(SessionID, 'CLT', IFNULL(v.DevTruckID, ''), TruckID);
    CALL IM_spRpt_Keep(OutputName, 'IM_tmp88TransFee2');
    SELECT o.* FROM IM_ttOut o ORDER BY o.DocumentDate, o.DocumentID;
    DROP TEMPORARY TABLE IF EXISTS IM_ttOut;
END //

-- Saves the fee of a document (a fee typed without its amount is quantity times unit fee).
CREATE PROCEDURE IM_rpt88TransFee_Save(IN RowID VARCHAR(20), IN MRowID VARCHAR(20), IN FeeQty DECIMAL(18,4), IN FeeUnit DECIMAL(18,4),
    IN FeeAmt DECIMAL(18,4))
BEGIN
    REPLACE INTO IM_tblTransFee (RowID, MRowID, FeeQty, FeeUnit, FeeAmt)
    VALUES (IF(IFNULL(RowID, '') = '', MRowID, RowID), IFNULL(MRowID, ''), IFNULL(FeeQty, 0), IFNULL(FeeUnit, 0),
            IF(IFNULL(FeeAmt, 0) = 0, IFNULL(FeeQty, 0) * IFNULL(FeeUnit, 0), FeeAmt));
END //

DELIMITER ;

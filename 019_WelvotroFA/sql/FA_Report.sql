-- Reports on FA's vouchers: the assets bought (FA53, returns taken off) and liquidated (FA54) between Date1 and Date2.

DELIMITER //

CREATE PROCEDURE FA_pReportLines(IN Kinds VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN AssetID VARCHAR(50), IN iData TINYINT)
BEGIN
    SELECT e.DocumentDate, e.DocumentID, e.TransID, a.AssetID, a.AssetName1 AS AssetName, a.FaAcctID, e.Memo1,
           s.k * d.InvQty AS InvQty, s.k * d.FaAmt AS FaAmt, s.k * d.DepAmt AS DepAmt, s.k * (d.FaAmt - d.DepAmt) AS GrossAmt,
           s.k * d.BaseAmtBefVat AS BaseAmtBefVat, s.k * d.BaseAmtVat AS BaseAmtVat, s.k * (d.BaseAmtBefVat + d.BaseAmtVat) AS BaseAmtAftVat
      FROM FA_tblEntryDetail d
      JOIN GA_tblEntry e ON e.MRowID = d.MRowID
      JOIN (SELECT 'FN' AS TransID, 1 AS k UNION ALL SELECT 'FT', -1 UNION ALL SELECT 'FS', 1) s ON s.TransID = e.TransID
      JOIN FA_tblAssetList a ON a.CardID = d.CardID
     WHERE d.SessionID = '' AND FIND_IN_SET(e.TransID, Kinds) > 0 AND e.DocumentDate BETWEEN Date1 AND Date2
       AND (IFNULL(iData, 0) = 0 OR e.iData = iData)
       AND (IFNULL(AccountID, '') = '' OR a.FaAcctID LIKE CONCAT(AccountID, '%'))
       AND (IFNULL(AssetID, '') = '' OR a.AssetID = AssetID)
     ORDER BY e.DocumentDate, e.DocumentID, d.iRow;
END //

CREATE PROCEDURE FA_rptPurchase(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN AssetID VARCHAR(50),
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL FA_pReportLines('FN,FT', Date1, Date2, AccountID, AssetID, iData);
END //

CREATE PROCEDURE FA_rptLiquidation(IN SessionID VARCHAR(20), IN Date1 DATE, IN Date2 DATE, IN AccountID VARCHAR(50), IN AssetID VARCHAR(50),
    IN iData TINYINT, IN IsBranch BOOLEAN, IN IsReturn BOOLEAN, IN OutputName VARCHAR(100))
BEGIN
    CALL FA_pReportLines('FS', Date1, Date2, AccountID, AssetID, iData);
END //

DELIMITER ;

-- FA's prints: the vouchers picked under SessionID (CZ_tblSelectedList, AP.Func.ListPrt) with their asset lines, the asset list, a card's
-- moves and an asset count, each written as z<OutputName>_<procedure> (FA_pOutput, FA_Report.sql) for its template (rows/FA_Print.sql).

DELIMITER //

CREATE PROCEDURE FA_pPrtVoucher(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100), IN Name VARCHAR(64))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS FA_tmpOut;
    CREATE TEMPORARY TABLE FA_tmpOut AS
    SELECT e.MRowID, e.DocumentID, e.DocumentDate, e.TransID, e.Memo1, e.ObjectID, IFNULL(o.ObjectName1, '') AS ObjectName1,
           IFNULL(o.Address1, '') AS Address1, d.iRow, a.AssetID, a.AssetName1 AS AssetName, d.InvQty, d.CostUnit, d.SellUnit,
           d.FaAmt, d.DepAmt, d.FaAmt - d.DepAmt AS GrossAmt, d.BaseAmtBefVat, d.BaseAmtVat, d.BaseAmtBefVat + d.BaseAmtVat AS BaseAmtAftVat,
           d.Remark1
      FROM GA_tblEntry e
      JOIN CZ_tblSelectedList s ON s.SessionID = SessionID AND s.MRowID = e.MRowID
      JOIN FA_tblEntryDetail d ON d.MRowID = e.MRowID AND d.SessionID = ''
      JOIN FA_tblAssetList a ON a.CardID = d.CardID
      LEFT JOIN CL_tblObjectList o ON o.ObjectID = e.ObjectID
     ORDER BY e.DocumentDate, e.DocumentID, d.iRow;
    CALL FA_pOutput(OutputName, Name, 0);
END //

-- Purchase (FN) and return (FT) vouchers.
CREATE PROCEDURE FA_prtPurchase(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL FA_pPrtVoucher(SessionID, OutputName, 'FA_prtPurchase');
END //

CREATE PROCEDURE FA_prtLiquidation(IN SessionID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL FA_pPrtVoucher(SessionID, OutputName, 'FA_prtLiquidation');
END //

CREATE PROCEDURE FA_prtAssetList(IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS FA_tmpOut;
    CREATE TEMPORARY TABLE FA_tmpOut AS
    SELECT a.AssetID, a.AssetName1, a.DepDate, a.FaMax, a.FaAcctID, a.DepAcctID, a.UMID FROM FA_tblAssetList a ORDER BY a.AssetID;
    CALL FA_pOutput(OutputName, 'FA_prtAssetList', 0);
END //

CREATE PROCEDURE FA_prtAssetMove(IN CardID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS FA_tmpOut;
    CREATE TEMPORARY TABLE FA_tmpOut AS
    SELECT a.AssetID, a.AssetName1, m.MoveDate1, m.BranchID, m.DepartID, m.ExpAcctID, m.Remark1
      FROM FA_tblAssetMove m JOIN FA_tblAssetList a ON a.CardID = m.CardID
     WHERE m.CardID = CardID ORDER BY m.MoveDate1;
    CALL FA_pOutput(OutputName, 'FA_prtAssetMove', 0);
END //

CREATE PROCEDURE FA_prtRecord(IN MRowID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS FA_tmpOut;
    CREATE TEMPORARY TABLE FA_tmpOut AS
    SELECT r.RecordID, r.RecordDate, r.DepartID, r.Memo1, i.iRow, IFNULL(a.AssetID, '') AS AssetID, IFNULL(a.AssetName1, '') AS AssetName1,
           i.InvQty, i.FaAmt, i.DepAmt, i.FaAmt - i.DepAmt AS RmAmt, i.Remark
      FROM FA_tblRecord r JOIN FA_tblRecordItem i ON i.MRowID = r.MRowID AND i.SessionID = ''
      LEFT JOIN FA_tblAssetList a ON a.CardID = i.CardID
     WHERE r.MRowID = MRowID ORDER BY i.iRow;
    CALL FA_pOutput(OutputName, 'FA_prtRecord', 0);
END //

DELIMITER ;

-- Putting the wage prices into the norms' process lines (MNJ, MM_frmNormHRM): for each product and step that a wage price sheet
-- (YP_tblWagePrice, applied Date1..Date2; the latest sheet for a pair) prices, every norm of the product gets that step's line at the
-- standard price, on the wage account AcctID and cost item CostID (IsHRM), in place of the step's earlier wage line.

DELIMITER //

CREATE PROCEDURE MM_spNormJ_HRM(IN Date1 DATE, IN Date2 DATE, IN AcctID VARCHAR(50), IN CostID VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpNormHRM;
    CREATE TEMPORARY TABLE MM_tmpNormHRM AS
    SELECT p.ItemID, p.StepID, p.PriceStd
      FROM (SELECT i.ItemID, i.StepID, i.PriceStd,
                   ROW_NUMBER() OVER (PARTITION BY i.ItemID, i.StepID ORDER BY w.ApplyDate DESC, w.CreatedDate DESC) AS nLast
              FROM YP_tblWagePriceItem i JOIN YP_tblWagePrice w ON w.MRowID = i.MRowID
             WHERE w.ApplyDate BETWEEN Date1 AND Date2 AND i.ItemID <> '' AND i.StepID <> '') p
     WHERE p.nLast = 1;
    DELETE j FROM MM_tblNormJ j JOIN MM_tblNorm n ON n.MRowID = j.MRowID
     WHERE j.IsHRM AND EXISTS (SELECT 1 FROM MM_tmpNormHRM h WHERE h.ItemID = n.FItemID AND h.StepID = j.StepID);
    INSERT INTO MM_tblNormJ (RowID, MRowID, StepID, AcctID, CostID, StepAmt, IsHRM, iRow)
    SELECT LEFT(REPLACE(UUID(), '-', ''), 20), n.MRowID, h.StepID, IFNULL(AcctID, ''), IFNULL(CostID, ''), h.PriceStd, TRUE,
           (SELECT IFNULL(MAX(x.iRow), 0) FROM MM_tblNormJ x WHERE x.MRowID = n.MRowID) + ROW_NUMBER() OVER (PARTITION BY n.MRowID ORDER BY h.StepID)
      FROM MM_tblNorm n JOIN MM_tmpNormHRM h ON h.ItemID = n.FItemID;
END //

DELIMITER ;

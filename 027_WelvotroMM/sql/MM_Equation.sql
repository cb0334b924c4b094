-- The synchronized stock check (MEQ, MM_frmEquation): the materials that QtyUM1 units of a product take by its norm (MM_fnNormID:
-- the colour/size norm of the version, else the all-colour/all-size one), against their stock (IM_fnQtyBal, every store): what is
-- short, and how many units each material's stock makes; the smallest of these is what the stock makes whole.

DELIMITER //

CREATE PROCEDURE MM_spEquation(IN FItemID VARCHAR(50), IN FColorID VARCHAR(50), IN FSizeID VARCHAR(50), IN VerID VARCHAR(50),
    IN QtyUM1 DECIMAL(18,4))
BEGIN
    DECLARE vNorm VARCHAR(20) DEFAULT MM_fnNormID(FItemID, FColorID, FSizeID, VerID);
    SELECT q.MItemID, IFNULL(c.ItemName1, '') AS ItemName1, q.MColorID, q.MSizeID, IFNULL(c.UMID1, '') AS UMID1, q.QtyNorm,
           q.QtyNorm * IFNULL(QtyUM1, 0) AS QtyUM1RQ, q.QtyStock AS QtyUM1ST, GREATEST(q.QtyNorm * IFNULL(QtyUM1, 0) - q.QtyStock, 0) AS QtyUM1LK,
           FLOOR(GREATEST(q.QtyStock, 0) / q.QtyNorm) AS QtyFItem
      FROM (SELECT m.MItemID, m.MColorID, m.MSizeID, SUM(m.QtyUM1 * (1 + m.LossPer / 100)) AS QtyNorm,
                   IM_fnQtyBal(m.MItemID, m.MColorID, m.MSizeID, '', '', 1) AS QtyStock
              FROM MM_tblNormM m WHERE m.MRowID = vNorm
             GROUP BY m.MItemID, m.MColorID, m.MSizeID) q
      LEFT JOIN CL_tblItemList c ON c.ItemID = q.MItemID
     WHERE q.QtyNorm > 0
     ORDER BY q.MItemID, q.MColorID, q.MSizeID;
END //

DELIMITER ;

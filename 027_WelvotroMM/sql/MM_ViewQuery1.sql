-- The data check (MM91, MM_frmViewQuery1), iCheck 1 "wrong date": the stock, receipt and move vouchers dated Date1..Date2 that are
-- dated before the production or outsourcing order they serve. IsRepair moves each such order's date back to its earliest voucher,
-- after which the check finds none of them.

DELIMITER //

CREATE PROCEDURE MM_spViewQuery1(IN Date1 DATE, IN Date2 DATE, IN iCheck TINYINT, IN IsRepair BOOLEAN)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS MM_tmpViewQuery1;
    CREATE TEMPORARY TABLE MM_tmpViewQuery1 AS
    SELECT d.GAMRowID, d.TransGA, d.DocumentID, d.DocumentDate, o.MRowID AS MOMRowID, o.OrderID, o.OrderDate, o.TransID AS TransMO
      FROM (SELECT DISTINCT e.MRowID AS GAMRowID, e.TransID AS TransGA, e.DocumentID, e.DocumentDate, i.MOMRowID
              FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID WHERE i.MOMRowID <> ''
            UNION
            SELECT DISTINCT e.MRowID, e.TransID, e.DocumentID, e.DocumentDate, p.MOMRowID
              FROM MM_tblProductF p JOIN GA_tblEntry e ON e.MRowID = p.MRowID WHERE p.MOMRowID <> ''
            UNION
            SELECT DISTINCT m.MRowID, m.TransID, m.DocumentID, m.DocumentDate, v.MOMRowID1
              FROM MM_tblMoveM v JOIN MM_tblMove m ON m.MRowID = v.MRowID WHERE v.MOMRowID1 <> ''
            UNION
            SELECT DISTINCT m.MRowID, m.TransID, m.DocumentID, m.DocumentDate, v.MOMRowID2
              FROM MM_tblMoveM v JOIN MM_tblMove m ON m.MRowID = v.MRowID WHERE v.MOMRowID2 <> '') d
      JOIN MM_tblOrder o ON o.MRowID = d.MOMRowID
     WHERE IFNULL(iCheck, 1) = 1 AND d.DocumentDate BETWEEN Date1 AND Date2 AND d.DocumentDate < o.OrderDate;
    IF IFNULL(IsRepair, 0) THEN
        UPDATE MM_tblOrder o JOIN (SELECT t.MOMRowID, MIN(t.DocumentDate) AS FirstDate FROM MM_tmpViewQuery1 t GROUP BY t.MOMRowID) f
            ON f.MOMRowID = o.MRowID
           SET o.OrderDate = f.FirstDate;
        DELETE t FROM MM_tmpViewQuery1 t;
    END IF;
    SELECT t.GAMRowID, t.TransGA, t.DocumentID, t.DocumentDate, t.MOMRowID, t.OrderID, t.OrderDate, t.TransMO,
           DATEDIFF(t.DocumentDate, t.OrderDate) AS DayDiff
      FROM MM_tmpViewQuery1 t ORDER BY t.OrderID, t.DocumentDate, t.DocumentID;
END //

DELIMITER ;

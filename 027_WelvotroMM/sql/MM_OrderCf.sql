-- The comparisons of an outsourcing order with its vendor (OM_rptCompareF's print by order): when (DateCf) and for which period
-- the order was compared, and by whom.

CREATE TABLE MM_tblOrderCf (
    RowID       INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MOID        VARCHAR(50)  NOT NULL DEFAULT '',
    DateCf      DATE         NULL,
    Date1       DATE         NULL,
    Date2       DATE         NULL,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (MOID)
);

DELIMITER //

-- The order's earlier comparisons whose period overlaps Date1..Date2 (IsConfronted true); when there is none, this comparison is
-- recorded and returned with IsConfronted false.
CREATE PROCEDURE MM_spOrderCf_Get(IN MOID VARCHAR(50), IN DateCf DATE, IN Date1 DATE, IN Date2 DATE, IN CreatorID VARCHAR(20))
BEGIN
    IF EXISTS (SELECT 1 FROM MM_tblOrderCf c WHERE c.MOID = MOID AND c.Date1 <= Date2 AND c.Date2 >= Date1) THEN
        SELECT c.MOID, c.DateCf, c.Date1, c.Date2, c.CreatorID, c.CreatedDate, TRUE AS IsConfronted
          FROM MM_tblOrderCf c WHERE c.MOID = MOID AND c.Date1 <= Date2 AND c.Date2 >= Date1 ORDER BY c.CreatedDate;
    ELSE
        INSERT INTO MM_tblOrderCf (MOID, DateCf, Date1, Date2, CreatorID) VALUES (IFNULL(MOID, ''), DateCf, Date1, Date2, IFNULL(CreatorID, ''));
        SELECT c.MOID, c.DateCf, c.Date1, c.Date2, c.CreatorID, c.CreatedDate, FALSE AS IsConfronted
          FROM MM_tblOrderCf c WHERE c.RowID = LAST_INSERT_ID();
    END IF;
END //

DELIMITER ;

-- The print condition of a sales order line, per line (TransID): ready (YS) or not (NO), with two remarks; the printing
-- reports (YP?51) show it beside the line.

CREATE TABLE YP_tblTracking (
    TransID      VARCHAR(10)  NOT NULL,
    SOdRowID     VARCHAR(20)  NOT NULL,
    ViewI3ID     VARCHAR(160) NOT NULL DEFAULT '',
    TrackID      VARCHAR(5)   NOT NULL DEFAULT '',
    Remark1      VARCHAR(250) NOT NULL DEFAULT '',
    Remark2      VARCHAR(250) NOT NULL DEFAULT '',
    ModifiedBy   VARCHAR(20)  NOT NULL DEFAULT '',
    ModifiedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    PRIMARY KEY (TransID, SOdRowID)
);

DELIMITER //

CREATE PROCEDURE YP_spTracking_Save(IN TransID VARCHAR(10), IN SOdRowID VARCHAR(20), IN ViewI3ID VARCHAR(160), IN TrackID VARCHAR(5),
    IN Remark1 VARCHAR(250), IN Remark2 VARCHAR(250), IN ModifiedBy VARCHAR(20))
BEGIN
    INSERT INTO YP_tblTracking (TransID, SOdRowID, ViewI3ID, TrackID, Remark1, Remark2, ModifiedBy)
    VALUES (TransID, SOdRowID, IFNULL(ViewI3ID, ''), IFNULL(TrackID, ''), IFNULL(Remark1, ''), IFNULL(Remark2, ''), IFNULL(ModifiedBy, ''))
    ON DUPLICATE KEY UPDATE TrackID = VALUES(TrackID), Remark1 = VALUES(Remark1), Remark2 = VALUES(Remark2),
                            ModifiedBy = VALUES(ModifiedBy), ModifiedDate = NOW();
END //

-- The sheet imported as z<OutputName>_YP_tmpTracking (SOdRowID, TrackID YS/NO, Remark1, Remark2): each line's condition is set.
CREATE PROCEDURE YP_spTracking_Excel(IN TransID VARCHAR(10), IN LoginID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    DECLARE tmp VARCHAR(200) DEFAULT REPLACE(CONCAT('z', IFNULL(OutputName, ''), '_YP_tmpTracking'), '`', '``');
    SET @YP_sql = CONCAT('INSERT INTO YP_tblTracking (TransID, SOdRowID, TrackID, Remark1, Remark2, ModifiedBy) ',
        'SELECT ?, t.SOdRowID, t.TrackID, IFNULL(t.Remark1, ''''), IFNULL(t.Remark2, ''''), ? FROM `', tmp, '` t ',
        'WHERE t.TrackID IN (''YS'', ''NO'') AND IFNULL(t.SOdRowID, '''') <> '''' ',
        'ON DUPLICATE KEY UPDATE TrackID = VALUES(TrackID), Remark1 = VALUES(Remark1), Remark2 = VALUES(Remark2), ',
        'ModifiedBy = VALUES(ModifiedBy), ModifiedDate = NOW()');
    SET @YP_t = TransID, @YP_l = IFNULL(LoginID, '');
    PREPARE YP_stmt FROM @YP_sql;
    EXECUTE YP_stmt USING @YP_t, @YP_l;
    DEALLOCATE PREPARE YP_stmt;
END //

DELIMITER ;

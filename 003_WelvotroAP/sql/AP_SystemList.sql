-- The fixed code lists of every screen's small combos (CL's AP_cmbSystemList: iData, iApp, iClosed, Periodic, ...), named in both languages.

CREATE TABLE AP_tblSystemList (
    FilterID  VARCHAR(50)  NOT NULL,
    CodeID    VARCHAR(20)  NOT NULL,
    CodeName1 VARCHAR(200) NOT NULL DEFAULT '',
    CodeName2 VARCHAR(200) NOT NULL DEFAULT '',
    iRow      INT          NOT NULL DEFAULT 0,
    PRIMARY KEY (FilterID, CodeID)
);

DELIMITER //

-- Every list (FilterID '' or '%') or one list, named in the login's language.
CREATE PROCEDURE AP_spSystemList_Get(IN FilterID VARCHAR(50), IN LangID VARCHAR(5))
BEGIN
    SELECT s.FilterID, s.CodeID, IF(LangID = 'EG' AND s.CodeName2 <> '', s.CodeName2, s.CodeName1) AS CodeName
      FROM AP_tblSystemList s
     WHERE IFNULL(FilterID, '') IN ('', '%') OR s.FilterID = FilterID
     ORDER BY s.FilterID, s.iRow, s.CodeID;
END //

DELIMITER ;

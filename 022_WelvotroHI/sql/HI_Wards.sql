-- Wards (HI_cmbWards, AP_frmPrintList 'HIW'): each in a district of CL_tblDistrictList; the dependants' birth registrations name them.

CREATE TABLE HI_tblWards (
    WardsID     VARCHAR(10)  NOT NULL PRIMARY KEY,
    WardsName   VARCHAR(250) NOT NULL DEFAULT '',
    DistrictID  VARCHAR(50)  NOT NULL DEFAULT '',
    IsLocked    BOOLEAN      NOT NULL DEFAULT FALSE,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE PROCEDURE HI_spWards()
BEGIN
    SELECT w.WardsID, w.WardsName, w.DistrictID, IFNULL(d.DistrictName, '') AS DistrictName, IFNULL(d.ProvinceID, '') AS ProvinceID,
           IFNULL(p.ProvinceName, '') AS ProvinceName
      FROM HI_tblWards w
      LEFT JOIN CL_tblDistrictList d ON d.DistrictID = w.DistrictID
      LEFT JOIN CL_tblProvinceList p ON p.ProvinceID = d.ProvinceID
     WHERE NOT w.IsLocked
     ORDER BY w.WardsID;
END //

DELIMITER ;

-- Nations, zones, provinces, districts, hospitals, ports, trucks and the company's delivery addresses.

CREATE TABLE CL_tblNationList (
    NationID       VARCHAR(50) NOT NULL PRIMARY KEY,
    NationName1    VARCHAR(250) NOT NULL DEFAULT '',
    NationName2    VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblZoneList (
    ZoneID         VARCHAR(50) NOT NULL PRIMARY KEY,
    ZoneName1      VARCHAR(250) NOT NULL DEFAULT '',
    ZoneName2      VARCHAR(250) NOT NULL DEFAULT '',
    NationID       VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblProvinceList (
    ProvinceID     VARCHAR(50) NOT NULL PRIMARY KEY,
    ProvinceName   VARCHAR(250) NOT NULL DEFAULT '',
    ZoneID         VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblDistrictList (
    DistrictID     VARCHAR(50) NOT NULL PRIMARY KEY,
    DistrictName   VARCHAR(250) NOT NULL DEFAULT '',
    ProvinceID     VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblHospitalList (
    HospitalID     VARCHAR(50) NOT NULL PRIMARY KEY,
    HospitalName   VARCHAR(250) NOT NULL DEFAULT '',
    ProvinceID     VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblPortList (
    PortID         VARCHAR(50) NOT NULL PRIMARY KEY,
    PortName1      VARCHAR(250) NOT NULL DEFAULT '',
    PortName2      VARCHAR(250) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblTruckList (
    TruckID        VARCHAR(50) NOT NULL PRIMARY KEY,
    TruckName1     VARCHAR(250) NOT NULL DEFAULT '',
    TruckName2     VARCHAR(250) NOT NULL DEFAULT '',
    ObjectID       VARCHAR(50) NOT NULL DEFAULT '',
    ShipperID      VARCHAR(50) NOT NULL DEFAULT '',
    Driver         VARCHAR(250) NOT NULL DEFAULT '',
    RegisterNo     VARCHAR(50) NOT NULL DEFAULT '',
    LicenseNo      VARCHAR(50) NOT NULL DEFAULT '',
    IsLocked       BOOLEAN NOT NULL DEFAULT 0,
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE CL_tblDevAddr (
    MRowID         VARCHAR(50) NOT NULL PRIMARY KEY,
    Name           VARCHAR(250) NOT NULL DEFAULT '',
    Addr           VARCHAR(500) NOT NULL DEFAULT '',
    Tel            VARCHAR(50) NOT NULL DEFAULT '',
    Fax            VARCHAR(50) NOT NULL DEFAULT '',
    Contact        VARCHAR(250) NOT NULL DEFAULT '',
    CreatorID      VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate    DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE PROCEDURE CL_spNationList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblNationList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.NationID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spNationList_Save(IN NationID VARCHAR(50), IN NationName1 VARCHAR(250), IN NationName2 VARCHAR(250), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblNationList x WHERE x.NationID = NationID) THEN
        INSERT INTO CL_tblNationList (NationID, CreatorID) VALUES (NationID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblNationList t
       SET t.NationName1 = IFNULL(NationName1, ''), t.NationName2 = IFNULL(NationName2, ''),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.NationID = NationID;
END //

CREATE PROCEDURE CL_spNationList_Del(IN NationID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblZoneList u WHERE u.NationID = NationID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblObjectList u WHERE u.NationID = NationID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblNationList t WHERE t.NationID = NationID;
END //

CREATE PROCEDURE CL_spNationList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblNationList', 'NationID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spZoneList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblZoneList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.ZoneID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spZoneList_Save(IN ZoneID VARCHAR(50), IN ZoneName1 VARCHAR(250), IN ZoneName2 VARCHAR(250), IN NationID VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblZoneList x WHERE x.ZoneID = ZoneID) THEN
        INSERT INTO CL_tblZoneList (ZoneID, CreatorID) VALUES (ZoneID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblZoneList t
       SET t.ZoneName1 = IFNULL(ZoneName1, ''), t.ZoneName2 = IFNULL(ZoneName2, ''), t.NationID = IFNULL(NationID, ''),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ZoneID = ZoneID;
END //

CREATE PROCEDURE CL_spZoneList_Del(IN ZoneID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblProvinceList u WHERE u.ZoneID = ZoneID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblObjectList u WHERE u.ZoneID = ZoneID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblZoneList t WHERE t.ZoneID = ZoneID;
END //

CREATE PROCEDURE CL_spZoneList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblZoneList', 'ZoneID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spProvinceList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblProvinceList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.ProvinceID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spProvinceList_Save(IN ProvinceID VARCHAR(50), IN ProvinceName VARCHAR(250), IN ZoneID VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblProvinceList x WHERE x.ProvinceID = ProvinceID) THEN
        INSERT INTO CL_tblProvinceList (ProvinceID, CreatorID) VALUES (ProvinceID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblProvinceList t
       SET t.ProvinceName = IFNULL(ProvinceName, ''), t.ZoneID = IFNULL(ZoneID, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.ProvinceID = ProvinceID;
END //

CREATE PROCEDURE CL_spProvinceList_Del(IN ProvinceID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblDistrictList u WHERE u.ProvinceID = ProvinceID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblHospitalList u WHERE u.ProvinceID = ProvinceID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    IF EXISTS (SELECT 1 FROM CL_tblObjectList u WHERE u.ProvinceID = ProvinceID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblProvinceList t WHERE t.ProvinceID = ProvinceID;
END //

CREATE PROCEDURE CL_spProvinceList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblProvinceList', 'ProvinceID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spDistrictList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.*, p.ProvinceName FROM CL_tblDistrictList t LEFT JOIN CL_tblProvinceList p ON p.ProvinceID = t.ProvinceID) q ', CL_fnWhere(`Where`), ' ORDER BY q.DistrictID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spDistrictList_Save(IN DistrictID VARCHAR(50), IN DistrictName VARCHAR(250), IN ProvinceID VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblDistrictList x WHERE x.DistrictID = DistrictID) THEN
        INSERT INTO CL_tblDistrictList (DistrictID, CreatorID) VALUES (DistrictID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblDistrictList t
       SET t.DistrictName = IFNULL(DistrictName, ''), t.ProvinceID = IFNULL(ProvinceID, ''),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.DistrictID = DistrictID;
END //

CREATE PROCEDURE CL_spDistrictList_Del(IN DistrictID VARCHAR(50))
BEGIN
    IF EXISTS (SELECT 1 FROM CL_tblObjectList u WHERE u.DistrictID = DistrictID) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Mã này đang được dùng, không xóa được.';
    END IF;
    DELETE t FROM CL_tblDistrictList t WHERE t.DistrictID = DistrictID;
END //

CREATE PROCEDURE CL_spDistrictList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblDistrictList', 'DistrictID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spHospitalList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.*, p.ProvinceName FROM CL_tblHospitalList t LEFT JOIN CL_tblProvinceList p ON p.ProvinceID = t.ProvinceID) q ', CL_fnWhere(`Where`), ' ORDER BY q.HospitalID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spHospitalList_Save(IN HospitalID VARCHAR(50), IN HospitalName VARCHAR(250), IN ProvinceID VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblHospitalList x WHERE x.HospitalID = HospitalID) THEN
        INSERT INTO CL_tblHospitalList (HospitalID, CreatorID) VALUES (HospitalID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblHospitalList t
       SET t.HospitalName = IFNULL(HospitalName, ''), t.ProvinceID = IFNULL(ProvinceID, ''),
           t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.HospitalID = HospitalID;
END //

CREATE PROCEDURE CL_spHospitalList_Del(IN HospitalID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblHospitalList t WHERE t.HospitalID = HospitalID;
END //

CREATE PROCEDURE CL_spHospitalList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblHospitalList', 'HospitalID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spPortList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT q.* FROM (SELECT t.* FROM CL_tblPortList t) q ', CL_fnWhere(`Where`), ' ORDER BY q.PortID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spPortList_Save(IN PortID VARCHAR(50), IN PortName1 VARCHAR(250), IN PortName2 VARCHAR(250), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20), IN iSave TINYINT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblPortList x WHERE x.PortID = PortID) THEN
        INSERT INTO CL_tblPortList (PortID, CreatorID) VALUES (PortID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblPortList t
       SET t.PortName1 = IFNULL(PortName1, ''), t.PortName2 = IFNULL(PortName2, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.PortID = PortID;
END //

CREATE PROCEDURE CL_spPortList_Del(IN PortID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblPortList t WHERE t.PortID = PortID;
END //

CREATE PROCEDURE CL_spPortList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblPortList', 'PortID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spTruckList_Find(IN `Where` TEXT)
BEGIN
    SET @CL_sql = CONCAT('SELECT T.* FROM (SELECT t.*, IFNULL(o.ObjectName1, '''') AS ObjectName1, IFNULL(s.ObjectName1, '''') AS DevShipper ',
                         'FROM CL_tblTruckList t LEFT JOIN CL_tblObjectList o ON o.ObjectID = t.ObjectID ',
                         'LEFT JOIN CL_tblObjectList s ON s.ObjectID = t.ShipperID) T ', CL_fnWhere(`Where`), ' ORDER BY T.TruckID');
    PREPARE CL_stmt FROM @CL_sql;
    EXECUTE CL_stmt;
    DEALLOCATE PREPARE CL_stmt;
END //

CREATE PROCEDURE CL_spTruckList_Save(IN TruckID VARCHAR(50), IN TruckName1 VARCHAR(250), IN TruckName2 VARCHAR(250), IN ObjectID VARCHAR(50), IN ShipperID VARCHAR(50), IN Driver VARCHAR(250), IN RegisterNo VARCHAR(50), IN LicenseNo VARCHAR(50), IN IsLocked BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblTruckList x WHERE x.TruckID = TruckID) THEN
        INSERT INTO CL_tblTruckList (TruckID, CreatorID) VALUES (TruckID, IFNULL(CreatorID, ''));
    END IF;
    UPDATE CL_tblTruckList t
       SET t.TruckName1 = IFNULL(TruckName1, ''), t.TruckName2 = IFNULL(TruckName2, ''),
           t.ObjectID = IFNULL(ObjectID, ''), t.ShipperID = IFNULL(ShipperID, ''), t.Driver = IFNULL(Driver, ''),
           t.RegisterNo = IFNULL(RegisterNo, ''), t.LicenseNo = IFNULL(LicenseNo, ''), t.IsLocked = IFNULL(IsLocked, 0)
     WHERE t.TruckID = TruckID;
END //

CREATE PROCEDURE CL_spTruckList_Del(IN TruckID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblTruckList t WHERE t.TruckID = TruckID;
END //

CREATE PROCEDURE CL_spTruckList_Imp(IN CreatorID VARCHAR(20), IN OutputName VARCHAR(100))
BEGIN
    CALL CL_spImport('CL_tblTruckList', 'TruckID', CreatorID, OutputName);
END //

CREATE PROCEDURE CL_spDevAddr_Save(IN MRowID VARCHAR(50), IN Name VARCHAR(250), IN Addr VARCHAR(500), IN Tel VARCHAR(50), IN Fax VARCHAR(50), IN Contact VARCHAR(250))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM CL_tblDevAddr x WHERE x.MRowID = MRowID) THEN
        INSERT INTO CL_tblDevAddr (MRowID) VALUES (MRowID);
    END IF;
    UPDATE CL_tblDevAddr t
       SET t.Name = IFNULL(Name, ''), t.Addr = IFNULL(Addr, ''), t.Tel = IFNULL(Tel, ''), t.Fax = IFNULL(Fax, ''),
           t.Contact = IFNULL(Contact, '')
     WHERE t.MRowID = MRowID;
END //

CREATE PROCEDURE CL_spDevAddr_Del(IN MRowID VARCHAR(50))
BEGIN
    DELETE t FROM CL_tblDevAddr t WHERE t.MRowID = MRowID;
END //

DELIMITER ;

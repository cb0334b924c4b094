-- SS's list in CL_tblIDMap, which the report pickers read: the containers.
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES ('SSCN', 'SS_tblContList', 'ContNo', 'ContType');

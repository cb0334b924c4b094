-- The data sets a document can take its lines from (CL.CS_cmbDataList: AP_frmItemInherit, CS_frmStageList), read as SELECT * ... ORDER BY DataID.

CREATE TABLE CS_tblDataList (
    DataID      VARCHAR(10)  NOT NULL PRIMARY KEY,
    DataName    VARCHAR(200) NOT NULL DEFAULT ''
);

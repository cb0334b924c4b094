-- The employees' bank accounts (HR_clsEmpBank), each in force from Date1 (to Date2 when set); HS's payment lists
-- (HA73 transfer, HA74 cash) pay by the account in force at the period's end.

CREATE TABLE HR_tblEmpBank (
    RowID       VARCHAR(20)  NOT NULL PRIMARY KEY,
    EmpRowID    VARCHAR(20)  NOT NULL,
    BankObjID   VARCHAR(50)  NOT NULL DEFAULT '',
    Owner       VARCHAR(250) NOT NULL DEFAULT '',
    AcctNo      VARCHAR(50)  NOT NULL DEFAULT '',
    Date1       DATE         NOT NULL,
    Date2       DATE         NULL,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP,
    KEY (EmpRowID, Date1)
);

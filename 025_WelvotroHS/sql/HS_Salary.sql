-- HS salary results: one row an employee and period, written by the salary calculation (HAZ2/HS_spMaster_Calc), with the
-- totals that the summary reports and HA's payment batches read (Allowance: the allowance calculation's part; RemainAmt: net pay).

CREATE TABLE HS_tblSalary (
    PeriodID    VARCHAR(10)   NOT NULL,
    EmpRowID    VARCHAR(20)   NOT NULL,
    SalaryAmt   DECIMAL(18,2) NOT NULL DEFAULT 0,
    Allowance   DECIMAL(18,2) NOT NULL DEFAULT 0,
    InsurAmt    DECIMAL(18,2) NOT NULL DEFAULT 0,
    AmountPIT   DECIMAL(18,2) NOT NULL DEFAULT 0,
    AdvanceAmt  DECIMAL(18,2) NOT NULL DEFAULT 0,
    RemainAmt   DECIMAL(18,2) NOT NULL DEFAULT 0,
    CreatedDate DATETIME      NOT NULL DEFAULT CURRENT_TIMESTAMP,
    PRIMARY KEY (PeriodID, EmpRowID)
);

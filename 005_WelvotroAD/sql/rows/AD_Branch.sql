-- Start-up rows: one branch, and a monthly period for each month from 2024 to 2030, after the opening balances' 2023/12.
INSERT INTO AD_tblBranchList (BranchID, BranchName1, BranchName2) VALUES ('CN01', 'Chi nhánh chính', 'Head office');
INSERT INTO AD_tblPeriodList (PeriodID, PeriodName, Date1, Date2)
WITH RECURSIVE m (d) AS (SELECT DATE '2023-12-01' UNION ALL SELECT d + INTERVAL 1 MONTH FROM m WHERE d < DATE '2030-12-01')
SELECT DATE_FORMAT(m.d, '%Y/%m'), DATE_FORMAT(m.d, '%m/%Y'), m.d, LAST_DAY(m.d) FROM m;

-- Start-up rows: MZJ's product dialog (MZ_frmJobAllo's Item button, Except on F.PeriodID and F.IsManu) lists the products that came
-- into stock in a month (PeriodID), IsManu where a line came from a cost centre (its JobID: the products MZ92 prices), with unit 1.
-- The view is made here, after every part's tables, as it reads IM's and CL's, which load after MZ's.
CREATE VIEW MZ_vwJobItem AS
SELECT i.ItemID, MAX(c.ItemName1) AS ItemName1, MAX(c.UMID1) AS UMID1, DATE_FORMAT(e.DocumentDate, '%Y/%m') AS PeriodID,
       MAX(i.JobID <> '') AS IsManu
  FROM IM_tblEntryItem i JOIN GA_tblEntry e ON e.MRowID = i.MRowID JOIN CL_tblItemList c ON c.ItemID = i.ItemID
 WHERE i.IsInput = 1
 GROUP BY i.ItemID, DATE_FORMAT(e.DocumentDate, '%Y/%m');
INSERT INTO CL_tblIDMap (CLID, TblName, KeyName, NameCol) VALUES ('MZJ', 'MZ_vwJobItem', 'ItemID', 'ItemName1');

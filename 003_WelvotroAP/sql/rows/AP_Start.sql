-- The setup rows the program starts with (each setup class's defaults), the open periods and the search bar's compare functions.
INSERT INTO AD_tblSetup (PeriodID0, PeriodID1, PeriodID2, PeriodID3, PeriodID4, PeriodID5, PeriodID6, CreatorID)
VALUES ('2023/12', '2024/01', '2030/12', '2024/01', '2030/12', '2024/01', '2030/12', 'ADMIN');
INSERT INTO DM_tblSetup (CreatorID) VALUES ('ADMIN');
INSERT INTO CL_tblSetup (CreatorID) VALUES ('ADMIN');
INSERT INTO IM_tblSetup (CreatorID) VALUES ('ADMIN');
INSERT INTO MM_tblSetup (CreatorID) VALUES ('ADMIN');
INSERT INTO PM_tblSetup (CreatorID) VALUES ('ADMIN');
INSERT INTO SM_tblSetup (CreatorID) VALUES ('ADMIN');
INSERT INTO MZ_tblSetup (CreatorID) VALUES ('ADMIN');
INSERT INTO OM_tblSetup (CreatorID) VALUES ('ADMIN');
INSERT INTO HI_tblSetup (CreatorID) VALUES ('ADMIN');
INSERT INTO HK_tblSetup (CreatorID) VALUES ('ADMIN');
INSERT INTO HR_tblSetup (CreatorID) VALUES ('ADMIN');
INSERT INTO HS_tblSetup (CreatorID) VALUES ('ADMIN');
INSERT INTO HT_tblSetup (CreatorID) VALUES ('ADMIN');
INSERT INTO AP_tblFindFunc (DataFunc, iRow) VALUES ('Like', 1), ('Not Like', 2), ('=', 3), ('<>', 4), ('>', 5), ('>=', 6), ('<', 7), ('<=', 8);
INSERT INTO AP_tblVersion (LiveDate) VALUES ('2024-01-01');

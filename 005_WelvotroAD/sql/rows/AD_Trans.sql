-- Start-up rows: the transactions (document menus) that date locks, approvals and the transaction setup apply to.
INSERT INTO AD_tblTransList (TransID, TransName1, ModuleID, iRow)
SELECT l.MenuID, l.MenuName1, l.ModuleID, l.iRow FROM AD_tblMenuList l
 WHERE l.MenuID IN ('SO', 'SI', 'ST', 'PO', 'PI', 'PT', 'CR', 'CP', 'BR', 'BP', 'GJ', 'IA', 'II', 'IE', 'IT', 'IX', 'IN', 'IR', 'IS',
                    'DP', 'DR', 'MP', 'MR', 'OR', 'MO', 'OO', 'ME', 'OE', 'MI', 'OI', 'MF', 'OF', 'OT', 'MN', 'EO');
-- The documents that move stock in or out of a store.
UPDATE AD_tblTransList t SET t.IsInventory = 1
 WHERE t.TransID IN ('PI', 'PT', 'SI', 'ST', 'IA', 'II', 'IE', 'IT', 'IX', 'IN', 'ME', 'MI', 'MF', 'OE', 'OI', 'OF', 'OT');

-- YP's container reports on the labels that the scales weighed (SS_tblIdentityList) and packed into a container (ContNo):
-- 71 the packages weighed once, 72 the pallets weighed again with their packages (ParentID), 73 the container's sum by order and item.
-- A container, sales order (its number or row) or item of '' or '%' takes every one, else its code or pattern.

DELIMITER //

CREATE PROCEDURE YP_spRptPack(IN ContNo VARCHAR(50), IN EntrySO VARCHAR(50), IN ItemSO VARCHAR(50))
BEGIN
    DROP TEMPORARY TABLE IF EXISTS YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS
    SELECT l.IdentityID, l.PackNo, l.ParentID, IFNULL(p.PackNo, 0) AS ParentNo, l.ContNo, IFNULL(c.ContType, '') AS ContType,
           IFNULL(c.ObjectID, '') AS ObjectID, IFNULL(ob.ObjectName1, '') AS ObjectName1, c.ExportDate, l.SORowID,
           IFNULL(o.OrderID, '') AS OrderID, l.ItemID, IFNULL(i.ItemName1, '') AS ItemName1, l.ItemID AS GroupID, l.ViewI3ID,
           IFNULL(i.UMID1, '') AS UMID1, IFNULL(i.UMID2, '') AS UMID2, IFNULL(i.UMID3, '') AS UMID3, l.QtyUM1, l.QtyUM2,
           l.QtyUM3, l.KgNet, l.KgPack1, l.KgPack2, l.KgNet + l.KgPack1 + l.KgPack2 AS KgGross, l.WorkDate, l.ShiftSub,
           l.MachineID, EXISTS (SELECT 1 FROM SS_tblIdentityList k WHERE k.ParentID = l.IdentityID) AS IsPallet
      FROM SS_tblIdentityList l
      LEFT JOIN SS_tblIdentityList p ON p.IdentityID = l.ParentID
      LEFT JOIN SS_tblContList c ON c.ContNo = l.ContNo
      LEFT JOIN CL_tblObjectList ob ON ob.ObjectID = c.ObjectID
      LEFT JOIN SM_tblOrder o ON o.MRowID = l.SORowID
      LEFT JOIN CL_tblItemList i ON i.ItemID = l.ItemID
     WHERE l.ContNo <> '' AND YP_fnPick('', 'SSCN', ContNo, l.ContNo) AND (YP_fnPick('', 'SO', EntrySO, IFNULL(o.OrderID, '')) OR EntrySO = l.SORowID)
       AND YP_fnPick('', 'CLI', ItemSO, l.ItemID);
END //

CREATE PROCEDURE YP_rpt71Packing(IN ContNo VARCHAR(50), IN EntrySO VARCHAR(50), IN ItemSO VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptPack(ContNo, EntrySO, ItemSO);
    DELETE o FROM YP_tmpOut o WHERE o.ParentID <> '' OR o.IsPallet;
    CALL YP_spOut(OutputName, 'tmp71Packing1', 0);
    CALL YP_spRptPack(ContNo, EntrySO, ItemSO);
    DELETE o FROM YP_tmpOut o WHERE o.ParentID <> '' OR o.IsPallet;
    CALL YP_spOut(OutputName, 'tmp71Packing', 0);
END //

CREATE PROCEDURE YP_rpt72Packing(IN ContNo VARCHAR(50), IN EntrySO VARCHAR(50), IN ItemSO VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptPack(ContNo, EntrySO, ItemSO);
    DELETE o FROM YP_tmpOut o WHERE NOT o.IsPallet;
    ALTER TABLE YP_tmpOut ADD PackCount INT NOT NULL DEFAULT 0;
    UPDATE YP_tmpOut o SET o.PackCount = (SELECT COUNT(*) FROM SS_tblIdentityList k WHERE k.ParentID = o.IdentityID);
    CALL YP_spOut(OutputName, 'tmp72Packing1', 0);
    CALL YP_spRptPack(ContNo, EntrySO, ItemSO);
    DELETE o FROM YP_tmpOut o WHERE o.ParentID = '';
    CALL YP_spOut(OutputName, 'tmp72Packing2', 0);
END //

CREATE PROCEDURE YP_rpt73Packing(IN ContNo VARCHAR(50), IN OutputName VARCHAR(100))
BEGIN
    CALL YP_spRptPack(ContNo, '', '');
    DROP TEMPORARY TABLE IF EXISTS YP_tmpPack;
    CREATE TEMPORARY TABLE YP_tmpPack AS SELECT o.* FROM YP_tmpOut o;
    DROP TEMPORARY TABLE YP_tmpOut;
    CREATE TEMPORARY TABLE YP_tmpOut AS
    SELECT k.ContNo, MAX(k.ContType) AS ContType, MAX(k.ObjectName1) AS ObjectName1, k.OrderID, k.ItemID, MAX(k.ItemName1) AS ItemName1,
           MAX(k.UMID1) AS UMID1, MAX(k.UMID2) AS UMID2, MAX(k.UMID3) AS UMID3, COUNT(*) AS PackCount,
           COUNT(DISTINCT NULLIF(k.ParentID, '')) AS PalletCount, SUM(k.QtyUM1) AS QtyUM1, SUM(k.QtyUM2) AS QtyUM2,
           SUM(k.QtyUM3) AS QtyUM3, SUM(k.KgNet) AS KgNet, SUM(k.KgGross) AS KgGross
      FROM YP_tmpPack k
     WHERE NOT k.IsPallet
     GROUP BY k.ContNo, k.OrderID, k.ItemID;
    DROP TEMPORARY TABLE YP_tmpPack;
    CALL YP_spOut(OutputName, 'tmp73Packing1', 0);
END //

DELIMITER ;

-- The customer when selling to it is denied (CL_tblObjectList.IsDenySelling), for SM_Mod.IsDenySelling (SO's save check).

DELIMITER //

CREATE PROCEDURE DM_spDenySM_Get(IN ObjectID VARCHAR(50))
BEGIN
    SELECT o.ObjectID, o.ObjectName1 FROM CL_tblObjectList o WHERE o.ObjectID = ObjectID AND o.IsDenySelling = 1;
END //

DELIMITER ;

''' <summary>
''' Names the sales screens use for JS_Form.iStatus and for the report parameters they pass.
''' </summary>
Public Enum ENI_State As Byte
    Find = 1
    Add = 2
    Edit = 3
End Enum
Public Enum ePeriod As Byte
    dPrint = 1
End Enum
Public Enum eFilter As Integer
    dAll = 0
    dFolder = 0
End Enum

''' <summary>
''' The status codes that screens of other versions name instead of bare numbers. They follow
''' JS_Status (JS_Form.iStatus): 0 nothing loaded, 1 viewing, 2 adding, 3 editing.
''' </summary>
Public Enum iStatus As Byte
    Empty = 0
    Read = 1
    Add = 2
    Edit = 3
End Enum
Public Enum InStatus As Byte
    None = 0
    Current = 1
    Add = 2
    Edit = 3
End Enum
Public Enum eClosing As Byte
    Load = 0
    Readed = 1
    InputEntry = 2
End Enum
''' <summary>The range of the locked-date check (JS_ActionBar.iRange).</summary>
Public Enum iRange As Byte
    Day = 1
    Item = 2
End Enum
Public Enum JS_EditStatus As Byte
    Normal = 1
    Update = 2
    ModifyMore = 3
End Enum
Public Enum JS_Statused As Byte
    iView = 1
    iAdd = 2
    iEdit = 3
End Enum
Public Enum JS_iStatus As Byte
    BrowListOrEdit = 1
    AddNew = 2
    Edit = 3
End Enum
Public Enum JS_ActionProcess As Byte
    Allow = 1
End Enum
Public NotInheritable Class JS_CommonFunctions
    Public Enum ENUM_STATUS As Byte
        View = 1
        Add = 2
        Edit = 3
    End Enum
End Class
Public NotInheritable Class JS_Enum
    Public Const View As Byte = 1
    ''' <summary>The iKindValue of JS_Data.JS_DelRow: compare as Byte or as Decimal.</summary>
    Public Const Compare1Byte As Byte = 1
    Public Const CompareDeCimal As Byte = 2
    Public Enum iStatus As Byte
        View = 1
        Add = 2
        Edit = 3
    End Enum
    Public Enum iStatusEnum As Byte
        iShow = 1
        iAdd = 2
        iEdit = 3
    End Enum
    Public Enum CtrlStatus As Byte
        View = 1
        Add = 2
        Edit = 3
    End Enum
    Public Enum StatuSoft As Byte
        View = 1
        Add = 2
        Edit = 3
    End Enum
    Public Enum iMRP As Byte
        Receipt = 1
    End Enum
    Public Enum iRange As Byte
        Day = 1
    End Enum
End Class
Public Enum StatusEnum As Byte
    None = 0
    View = 1
    Add = 2
    Edit = 3
End Enum
Public Enum EnumStatus As Byte
    Init = 0
    Normal = 1
    View = 1
    StatusUpdate = 1
    Add = 2
    Edit = 3
    StatusEdit = 3
End Enum
Public Enum EJS_Status As Byte
    None = 0
    Browse = 1
    Add = 2
    Edit = 3
End Enum
''' <summary>What a report screen's Print(_iReturn) makes: the printed report, the grid or the pivot.</summary>
Public Enum FR_Return As Byte
    _Print = 1
    _Grid = 2
    _Pivot = 3
End Enum
''' <summary>The status codes and the undeletable default code "ZZZ" under the names other screens import.</summary>
Public Module JS_Consts
    Public Const enuStatus0 As Byte = 0
    Public Const enuStatus1 As Byte = 1
    Public Const enuAddNew As Byte = 2
    Public Const enuEdit As Byte = 3
    Public Const gStrZZZ As String = "ZZZ"
End Module

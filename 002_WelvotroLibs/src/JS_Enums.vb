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
' The screen's status as JS_ActionBar reads iStatus: iAdd browses the list (1), iEdit edits it (2).
Public Enum JS_Statused As Byte
    iView = 0
    iAdd = 1
    iEdit = 2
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
    Public Const STATUS_EMPTY As Byte = 0
    Public Const STATUS_SHOW As Byte = 1
    Public Const STATUS_ADDNEW As Byte = 2
    Public Const STATUS_EDIT As Byte = 3
End Module
''' <summary>More names of other versions' screens for JS_Status's codes: 0 nothing loaded, 1 viewing, 2 adding, 3 editing.</summary>
Public NotInheritable Class Enums
    Public Enum vbStatus As Byte
        [Exit] = 0
        Browse = 1
        AddNew = 2
        Edit = 3
    End Enum
End Class
Public Enum EStatus As Byte
    Empty = 0
    View = 1
    Add = 2
    Edit = 3
End Enum
Public Enum Enum_Status As Byte
    Nodata = 0
    Normal = 1
    ReadEdit = 3
End Enum
Public Enum StatusX As Byte
    FirstNew = 0
    Modified = 1
    New_ = 2
    Edit = 3
End Enum
Public Enum enumFormStatus As Byte
    Browse = 1
    Edit = 3
End Enum
Public Enum iSta As Byte
    View = 1
    Edit = 3
End Enum
Public Enum FORM_STATUS As Byte
    SEARCH = 1
End Enum
Public Enum ActionStatus As Byte
    VIEW = 1
    ADD = 2
    EDIT = 3
End Enum
Public Enum enStatus As Byte
    View = 1
    Add = 2
    Edit = 3
End Enum
''' <summary>PM_ucSetup's StatusChanged codes: the grid is editable from Inserted (2) up, as the other setups' ">= 2"; Init is the
''' editable status its layout runs in (the others' StatusChanged(3): JS_GridLayout gives editable views their editors).</summary>
Public Enum EnmStatus As Byte
    Init = 3
    Insert = 1
    Inserted = 2
End Enum
Public Enum AppAction As Byte
    View = 1
    Add = 2
    Edit = 3
End Enum
''' <summary>JS_ActionBar.iRange: the locked-date range of a document.</summary>
Public Enum ActionRange As Byte
    Document = 1
End Enum
''' <summary>The iApp that an edit without approval writes (3), and JS_clsTrans.iMsg: 1 shows the entry message, 2 nothing.</summary>
Public Enum EJS_iApp As Byte
    Reopen = 3
End Enum
Public Enum EJS_iMsg As Byte
    EntryMsg = 1
    Grid = 2
End Enum
''' <summary>JS_Status's codes under the names that HR_frmEmpJob imports (Imports Welvotro.Libs.JS_Config).</summary>
Public NotInheritable Class JS_Config
    Public Const ItemSearch As Byte = 0
    Public Const ItemRead As Byte = 1
    Public Const ItemAdd As Byte = 2
    Public Const ItemEdit As Byte = 3
End Class
''' <summary>JS_Common.enuStatus under the name HT_frmShiftList reads (Common.enuStatus).</summary>
Public NotInheritable Class Common
    Public Enum enuStatus As Byte
        None = JS_Common.enuStatus.None
        View = JS_Common.enuStatus.View
        AddNew = JS_Common.enuStatus.AddNew
        Edit = JS_Common.enuStatus.Edit
    End Enum
End Class

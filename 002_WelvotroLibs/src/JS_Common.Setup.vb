''' <summary>
''' The names that other versions' screens read from JS_Common: SetupAP is the same AP_clsSetup as
''' JS_SetupAP (loaded on first use), and the status codes follow JS_Status.
''' </summary>
Partial Module JS_Common
    Public Property SetupAP As AP_clsSetup
        Get
            If JS_SetupAP Is Nothing Then JS_SetupAP = New AP_clsSetup
            Return JS_SetupAP
        End Get
        Set(value As AP_clsSetup)
            JS_SetupAP = value
        End Set
    End Property
    Public Enum enuStatus As Byte
        None = 0
        View = 1
        Normal = 1
        Add = 2
        AddNew = 2
        Edit = 3
    End Enum
    Public Enum emStatus As Byte
        is_Only_View = 1
        is_Edit = 3
    End Enum
End Module

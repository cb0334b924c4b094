Public Enum JS_MsgButton
    Both
    OKOnly
    CancelOnly
End Enum


Public Enum JS_MsgImage
    Warning = 1
    Question = 2
    Info = 3
    StopOrQuit = 9
End Enum

''' <summary>
''' None is 0, the value of an unset JS_Status.
''' </summary>
Public Enum JS_Status
    None = 0
    View = 1
    Add = 2
    Edit = 3
End Enum

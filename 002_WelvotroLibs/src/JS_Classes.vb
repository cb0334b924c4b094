Public Enum JS_MsgButton
    Both
    OKOnly
    CancelOnly
    ' The names other screens use for the same choices.
    OK = OKOnly : msbOkOnly = OKOnly : [Continue] = OKOnly : Close = OKOnly : Yes = OKOnly : Accept = OKOnly
    [Default] = Both : Button1 = Both : Button2 = Both : mbDefault = Both : OKCancel = Both
End Enum


Public Enum JS_MsgImage
    Warning = 1
    Question = 2
    Info = 3
    StopOrQuit = 9
    ' The names other screens use for the same images.
    Information = Info : InformationPng = Info
    Questions = Question : mbQuestion = Question
    IconWarning = Warning : Warming = Warning : [Default] = Warning
    [Error] = StopOrQuit : Err = StopOrQuit : Error_ = StopOrQuit : Errors = StopOrQuit : Critical = StopOrQuit : Stop_24x24 = StopOrQuit
End Enum

''' <summary>
''' None is 0, the value of an unset JS_Status.
''' </summary>
Public Enum JS_Status
    None = 0
    View = 1
    Add = 2
    Edit = 3
    ' The names other screens use for the same states.
    Free = None : stNoRecord = None
    Old = View : stRecord = View : Status_Normal = View
    stAdd = Add : stEdit = Edit
End Enum

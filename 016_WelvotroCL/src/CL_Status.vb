''' <summary>
''' The status codes that some CL screens of other versions name instead of the numbers of
''' JS_Form.iStatus: 0 nothing loaded, 1 viewing, 2 adding, 3 editing.
''' </summary>
Public Enum ENTRY As Byte
    Normal = 0
    Saved = 1
    Add = 2
    Edit = 3
End Enum
Public Module CL_Status
    Public Const iUnList As Byte = 0
    Public Const iList As Byte = 1
    Public Const iAdd As Byte = 2
    Public Const iEdit As Byte = 3
End Module

''' <summary>
''' Menu HRV1: the attendance check screen of HT (HT_frmViewCheck1) under HR's menu; its grid
''' layouts are kept under this menu's own code.
''' </summary>
Public Class HR_frmViewCheck1
    Inherits HT.HT_frmViewCheck1
End Class

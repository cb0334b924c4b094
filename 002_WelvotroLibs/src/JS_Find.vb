''' <summary>
''' Carries two strings that default to empty, plus an untyped value that starts as Nothing.
''' </summary>
Public Class JS_Find
    Public Property DataField As String = ""
    Public Property DataFunc As String = ""
    Public Property DataValue As Object
End Class

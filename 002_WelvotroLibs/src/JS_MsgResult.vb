''' <summary>
''' Holds a result flag and a message in two languages, with Msg chosen by JS_LangID.
''' </summary>
Public Class JS_MsgResult
    Public Property IsTrue As Boolean = True
    Public ReadOnly Property Msg As String
        Get
            Return If(JS_Common.JS_LangID.Equals("EG"), Msg2, Msg1)
        End Get
    End Property
    Public Property Msg1 As String = ""
    Public Property Msg2 As String = ""
End Class

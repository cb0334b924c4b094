''' <summary>
''' The captions the designers set in two languages: Text1 (Vietnamese) and Text2 (English) of each
''' button; the button shows Text2 when the language is EG.
''' </summary>
Partial Class JS_ActionBar
    Public Property AddText1 As String
        Get
            Return btnAdd.Text1
        End Get
        Set(value As String)
            btnAdd.Text1 = value : JS_PrintBar.TextShow(btnAdd)
        End Set
    End Property
    Public Property AddText2 As String
        Get
            Return btnAdd.Text2
        End Get
        Set(value As String)
            btnAdd.Text2 = value : JS_PrintBar.TextShow(btnAdd)
        End Set
    End Property
    Public Property EditText1 As String
        Get
            Return btnEdit.Text1
        End Get
        Set(value As String)
            btnEdit.Text1 = value : JS_PrintBar.TextShow(btnEdit)
        End Set
    End Property
    Public Property EditText2 As String
        Get
            Return btnEdit.Text2
        End Get
        Set(value As String)
            btnEdit.Text2 = value : JS_PrintBar.TextShow(btnEdit)
        End Set
    End Property
    Public Property DelText1 As String
        Get
            Return btnDel.Text1
        End Get
        Set(value As String)
            btnDel.Text1 = value : JS_PrintBar.TextShow(btnDel)
        End Set
    End Property
    Public Property DelText2 As String
        Get
            Return btnDel.Text2
        End Get
        Set(value As String)
            btnDel.Text2 = value : JS_PrintBar.TextShow(btnDel)
        End Set
    End Property
    Public Property UndoText1 As String
        Get
            Return btnUndo.Text1
        End Get
        Set(value As String)
            btnUndo.Text1 = value : JS_PrintBar.TextShow(btnUndo)
        End Set
    End Property
    Public Property UndoText2 As String
        Get
            Return btnUndo.Text2
        End Get
        Set(value As String)
            btnUndo.Text2 = value : JS_PrintBar.TextShow(btnUndo)
        End Set
    End Property
    Public Property SaveText1 As String
        Get
            Return btnSave.Text1
        End Get
        Set(value As String)
            btnSave.Text1 = value : JS_PrintBar.TextShow(btnSave)
        End Set
    End Property
    Public Property SaveText2 As String
        Get
            Return btnSave.Text2
        End Get
        Set(value As String)
            btnSave.Text2 = value : JS_PrintBar.TextShow(btnSave)
        End Set
    End Property
    Public Property PrintText1 As String
        Get
            Return btnPrint.Text1
        End Get
        Set(value As String)
            btnPrint.Text1 = value : JS_PrintBar.TextShow(btnPrint)
        End Set
    End Property
    Public Property PrintText2 As String
        Get
            Return btnPrint.Text2
        End Get
        Set(value As String)
            btnPrint.Text2 = value : JS_PrintBar.TextShow(btnPrint)
        End Set
    End Property
    Public Property CloseText1 As String
        Get
            Return btnClose.Text1
        End Get
        Set(value As String)
            btnClose.Text1 = value : JS_PrintBar.TextShow(btnClose)
        End Set
    End Property
    Public Property CloseText2 As String
        Get
            Return btnClose.Text2
        End Get
        Set(value As String)
            btnClose.Text2 = value : JS_PrintBar.TextShow(btnClose)
        End Set
    End Property
End Class

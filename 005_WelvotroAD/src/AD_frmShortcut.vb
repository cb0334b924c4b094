' Turns a typed code into a navigation action. Escape cancels the dialog. Enter sets the OK
' result, shows the wait form and runs the dispatch, and the wait form closes even if the dispatch
' throws. Codes starting with "LG" go to LangGet. Shorter codes open a menu directly, and longer
' ones are resolved through the AP_spShortcut stored procedure.
Imports DevExpress.XtraEditors
Imports Welvotro.Libs
Public Class AD_frmShortcut
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub txtSessionID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSessionID.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = DialogResult.Cancel
        ElseIf e.KeyCode = Keys.Enter Then
            Me.DialogResult = DialogResult.OK
            JS_WaitFormShow()
            ' Finally ensures the wait form is closed even when Shortcut throws.
            Try
                Call Shortcut()
            Finally
                JS_WaitFormClose()
            End Try
        End If
    End Sub

    Private Sub Shortcut()
        ' The prefix test comes before the length checks, so "LG" alone still goes to LangGet. The
        ' match is case-sensitive.
        If txtSessionID.Text.ToString.StartsWith("LG") Then
            Call AP.AP_Menu.LangGet(txtSessionID.Text)
        Else
            ' Empty or one-character input does nothing.
            If txtSessionID.Text.Length <= 1 Then Exit Sub
            ' Two to five characters are used as the menu ID itself. For example, "AB123" opens
            ' directly, while "AB1234" goes to the stored procedure.
            If txtSessionID.Text.Length <= 5 Then
                Dim _Menu As New JS_MenuAllow
                With _Menu
                    .MenuID = txtSessionID.Text
                    .MenuName = ""
                End With
                AP.AP_Menu.MenuMdi(_Menu)
            Else
                Dim _Shortcut As New DataTable
                Dim _Menu As JS_MenuAllow
                With JS_SVR
                    .SqlCmdType = CommandType.StoredProcedure
                    .SqlText = "AP_spShortcut"
                    .SqlParaClear()
                    .SqlParaAdd("@SessionID", txtSessionID.Text)
                    _Shortcut = .ReturnDataTable()
                End With
                ' If no row comes back, nothing opens.
                If _Shortcut Is Nothing OrElse _Shortcut.Rows.Count = 0 Then Exit Sub
                _Menu = New JS_MenuAllow
                With _Menu
                    ' Only the first returned row is used.
                    .MenuID = _Shortcut.Rows(0)("TransID")
                    .MenuName = ""
                    .EntryID = _Shortcut.Rows(0)("EntryID")
                    ' A row whose TransID is empty opens nothing.
                    If Not .MenuID.Equals("") Then Call AP.AP_Menu.MenuMdi(_Menu)
                End With
            End If
        End If
    End Sub


End Class

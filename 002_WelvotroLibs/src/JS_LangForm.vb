''' <summary>
''' Lets the user view and edit the language texts of the form given in Form, using a JS_clsLangForm
''' to read, delete and save them. Shown lays out the grid, then loads the texts and binds the same
''' table to both the grid control and the action bar. The action bar's buttons reload, delete or
''' save through that helper, and iStatus decides whether the grid can be edited.
''' </summary>
Public Class JS_LangForm
    '====================================='
    '===============Form data============='
    '====================================='

    Public Property Form As JS_Form

    ''' <summary>
    ''' Holds LangData, the one table every handler here reads or rebinds, so all of them work on
    ''' the same data.
    ''' </summary>
    Private Property LangEdit As New JS_clsLangForm

    '====================================='
    '===============Form load============='
    '====================================='

    Private Sub GridView()
        ' Applies the stored layout for the grid id "JSLG" to dgvList.
        With New JS_GridLayout
            .GridID = "JSLG"
            .GridView = Me.dgvList
            .Layout()
        End With
    End Sub

    ''' <summary>
    ''' Reads the texts for Form again and rebinds them, so any unsaved edits in the grid are
    ''' discarded.
    ''' </summary>
    Private Sub LangLoad()
        With Me.LangEdit
            .GetText(Me.Form)
            Me.dgcList.DataSource = .LangData
            Me.JS_ActionBar1.DataSource = .LangData
        End With
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Call GridView()
        Call LangLoad()
        With Me.JS_ActionBar1
            .EditEnable = JS_Common.JS_IsAdmin
            .DelEnable = JS_Common.JS_IsAdmin
            .EditEnable = JS_Common.JS_IsAdmin
            .ResizeWidth()
        End With
    End Sub

    '====================================='
    '===============Action================'
    '====================================='
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Status is 1 when the loaded table has rows and 0 when it is empty.
        Me.iStatus = IIf(Me.LangEdit.LangData.Rows.Count > 0, 1, 0)
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        If Not Me.LangEdit.LangDel Then Exit Sub
        Call LangLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Status 3 is above 1, so the StatusChanged handler makes the grid editable.
        Me.iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        With Me.LangEdit
            ' The save deletes before it writes. If the delete fails, nothing is saved and the
            ' grid keeps the edits without reloading.
            If Not .LangDel Then Exit Sub
            If Not .LangSave Then Exit Sub
            Call LangLoad()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo is a plain reload, which replaces the grid contents with the stored texts.
        Call LangLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With Me.dgvList
            ' For example, status 0 or 1 leaves the grid read-only, while status 3 after Edit
            ' allows editing.
            .OptionsBehavior.ReadOnly = IIf(Me.iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = Me.CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
            ' Every status change drops the user's filter and sort order.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub

End Class

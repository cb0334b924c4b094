' Edits the list of SQL query rows that belong to one parent record, given by MRowID. On load the
' form fills Query's list, binds the controls to Query.ListBind and moves to the requested
' Position. Add and Edit set iStatus; Save and Delete reload the list only when they succeed, and
' Undo reloads it outright.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports DevExpress.XtraBars
Public Class FR_frmFastReportSQL
    Private Property Query As New FR_clsFastReportSQL
    Public Property MRowID As String
    Public Property Position As Integer = -1

    Private Sub DataLoad()
        Query.MRowID = MRowID
        Query.ListLoad()
        JS_ActionBar1.DataSource = Query.ListBind
        ' A status of 1 means rows exist and 0 means the list is empty.
        If Query.ListCount > 0 Then iStatus = 1 Else iStatus = 0
    End Sub

    Private Sub DataBind()
        ' Bindings are added only once, at load, because adding a second binding to the same
        ' control property throws.
        txtDataID.DataBindings.Add(New Binding("Text", Query.ListBind, "DataID", True))
        txtSQLQuery.DataBindings.Add(New Binding("Text", Query.ListBind, "SQLQuery", True))
        chkIsPivot.DataBindings.Add(New Binding("Checked", Query.ListBind, "IsPivot", True))
        nudiRowID.DataBindings.Add(New Binding("Value", Query.ListBind, "iRowID", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Or does not short-circuit, so both fields are checked and both error marks can show
        ' together.
        If JS_ErrorValidate(txtDataID) Or JS_ErrorValidate(txtSQLQuery) Then Return False
        Return True
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MenuAllow.IsAdd = True
        MenuAllow.IsEdit = True
        MenuAllow.IsDel = True

        DataLoad()
        DataBind()
        ' Set after binding so the controls open on that row.
        Query.ListBind.Position = Position
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        iStatus = 2
        Query.ListAdd()
        nudiRowID.Value = 0
        txtSQLQuery.Focus()

    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        With Query
            .MRowID = MRowID
            .iRowID = nudiRowID.Value
            If .ListDel() Then DataLoad()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtDataID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' The save takes its values from the controls' current contents.
        If Not BefSave() Then Exit Sub
        With Query
            .MRowID = MRowID
            .iRowID = nudiRowID.Value
            .DataID = txtDataID.Text
            .SQLQuery = txtSQLQuery.Text
            .IsPivot = chkIsPivot.Checked
            If .ListSave() Then DataLoad()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Only Add (2) and Edit (3) raise the status above 1 and unlock the SQL box.
        txtSQLQuery.Enabled = IIf(iStatus > 1, True, False)
    End Sub
End Class

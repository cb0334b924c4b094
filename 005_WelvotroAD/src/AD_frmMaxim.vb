' Maintains a table of maxims, each with a speaker and a week number, through a form whose
' controls are bound to it. On load the form connects to a server and fetches every row with a
' stored procedure into ListData, then binds three controls through ListBind. ListBind is kept for
' the form's whole life while its data source is swapped on each reload. Action bar events drive
' adding, editing, saving and deleting, and each save, delete or undo ends by reloading the whole
' table from the server.
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class AD_frmMaxim
    Public Property AD_SVR As JS_SqlSvr
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource

    ''' <summary>
    ''' Returns the current row. With no current position it returns a fresh row that is never added
    ''' to the table. If the row at the position is deleted or detached, AcceptChanges clears it and
    ''' the lookup runs again.
    ''' </summary>
    Private Function ListPosition() As DataRow
        If ListBind.Position < 0 Then
            Return ListData.NewRow
        Else
            Dim oRow As DataRow = ListData.Rows(ListBind.Position)
            If oRow.RowState = DataRowState.Deleted OrElse oRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                oRow = ListPosition()
            End If
            Return oRow
        End If
    End Function
    ''' <summary>
    ''' Copies the current row's values into the bound controls.
    ''' </summary>
    Private Sub ListRead()
        ListBind.EndEdit()
        For Each oBin As System.Windows.Forms.Binding In ListBind.CurrencyManager.Bindings
            oBin.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' Copies control contents back into the current row, so it must run before ListSave reads that
    ''' row.
    ''' </summary>
    Private Sub ListWrite()
        ListBind.EndEdit()
        For Each oBin As System.Windows.Forms.Binding In ListBind.CurrencyManager.Bindings
            oBin.WriteValue()
        Next
    End Sub

    Private Sub ListLoad()
        With AD_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MRP_Maxim_Load"
            .SqlParaClear()
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
        JS_ActionBar1.DataSource = ListBind
        ' iStatus becomes 1 when rows came back and 0 for an empty result.
        iStatus = CType(IIf(ListData.Rows.Count > 0, 1, 0), Byte)
    End Sub
    ''' <summary>
    ''' Appends a row with iRowID 0 and blank values, then makes it current with MoveLast so
    ''' ListPosition returns it. The controls are then refreshed from the new row.
    ''' </summary>
    Private Function ListAdd() As DataRow
        Dim xRow As DataRow = ListData.NewRow
        With xRow
            .Item("iRowID") = 0
            .Item("Maxim") = ""
            .Item("Speaker") = ""
            .Item("iWeek") = 0
        End With
        ListData.Rows.Add(xRow)
        ListBind.MoveLast()
        ListRead()
        Return xRow
    End Function
    Private Function ListSave() As Boolean
        Dim oRow As DataRow = ListPosition()
        With AD_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MRP_Maxim_Save"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", oRow.Item("iRowID"))
            .SqlParaAdd("@Maxim", oRow.Item("Maxim"))
            .SqlParaAdd("@Speaker", oRow.Item("Speaker"))
            .SqlParaAdd("@iWeek", oRow.Item("iWeek"))
            Return .ExecNonTrans
        End With
    End Function
    Private Function ListDel() As Boolean
        Dim oRow As DataRow = ListPosition()
        With AD_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "DELETE FROM MRP_Maxim WHERE (iRowID=@iRowID)"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", oRow.Item("iRowID"))
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Runs once, after the first ListLoad. Later reloads only replace ListBind.DataSource, so
    ''' these bindings keep following each new table.
    ''' </summary>
    Private Sub DataBind()
        txtMaxim.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ListBind, "Maxim", True))
        txtSpeaker.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ListBind, "Speaker", True))
        nudiWeek.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.ListBind, "iWeek", True))
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Tries CustomerID SVR1, then SVR2. If neither connects, the form stays with no data
        ' loaded and no bindings.
        AD_SVR = New JS_SqlSvr
        With AD_SVR
            .Svr.IsShowEx = False
            .CustomerID = "SVR1"
            If .IsConnected = False Then
                .CustomerID = "SVR2"
                If .IsConnected = False Then Exit Sub
            End If
            .InstantCreated()
        End With
        ListLoad()
        DataBind()
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        iStatus = 2
        ListAdd()
        txtMaxim.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtMaxim.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' Deletes by the current row's iRowID, then reloads whatever the result.
        ListDel()
        ListLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Keeps txtMaxim's enabled state the same as txtSpeaker's.
        txtMaxim.Enabled = txtSpeaker.Enabled
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ListLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Reloads only when the save succeeds. On failure the edited values stay in the local row.
        ListWrite()
        If ListSave() Then
            ListLoad()
        End If
    End Sub
End Class

' Loads and saves one branch's e-invoice setup row through stored procedures and binds it to the
' screen through ListBind. ListLoad must run first, because it sets ListData and the binding
' source and adds an empty row for the branch when none is stored. ListSave then sends the first
' row's fields as parameters of the same names. ListWrite pushes edited control values into that
' row.
Imports Welvotro.Libs
Imports Welvotro.SVR

''' <summary>
''' The e-invoice setup: the signing certificate (signer, PIN, provider, key container) and the
''' mail subject and text sent for a new, adjusting, replacing and deleted invoice.
''' </summary>
Public Class EV_clsSetup
    Public Property BranchID As String = ""
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spSetup_Load"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            ListData = .ReturnDataTable
        End With
        If ListData Is Nothing Then ListData = New DataTable
        ' Columns are added as strings only when missing, so an empty table that comes back with
        ' its own schema keeps its column types. AcceptChanges marks the blank row as unchanged.
        If ListData.Rows.Count = 0 Then
            For Each c In {"BranchID", "Signer", "PinCode", "Provider", "Container", "InvRowID", "AddSubj", "AddMsg",
                           "AdjSubj", "AdjMsg", "RepSubj", "RepMsg", "DelSubj", "DelMsg"}
                If Not ListData.Columns.Contains(c) Then ListData.Columns.Add(c, GetType(String))
            Next
            Dim vRow = ListData.NewRow
            JS_FixNull(vRow)
            vRow("BranchID") = BranchID
            ListData.Rows.Add(vRow)
            ListData.AcceptChanges()
        End If
        ListBind.DataSource = ListData
    End Sub

    Public Function ListSave() As Boolean
        ListBind.EndEdit()
        ' A table with no row returns False without calling the server.
        If ListData.Rows.Count = 0 Then Return False
        Dim vRow = ListData.Rows(0)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spSetup_Save"
            .SqlParaClear()
            ' This list must match the one in ListLoad; each column becomes a parameter named "@"
            ' plus the column, for example AddSubj becomes @AddSubj.
            For Each c In {"BranchID", "Signer", "PinCode", "Provider", "Container", "InvRowID", "AddSubj", "AddMsg",
                           "AdjSubj", "AdjMsg", "RepSubj", "RepMsg", "DelSubj", "DelMsg"}
                .SqlParaAdd("@" & c, vRow(c))
            Next
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' EndEdit is followed by WriteValue on every binding of the current item, so a value typed in
    ''' a control that has not yet validated reaches the row.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub
End Class

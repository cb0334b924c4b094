' Keeps the allocation setup list and the detail lines of its current row, moving them between a
' data source reached through JS_SVR stored procedures and controls bound through ListBind.
' ListLoad fills ListData and rebinds it. Edit, copy, delete, save, the duplicate check and the
' detail load all start from the row ListPosition returns, so the binding's current position
' decides which record they touch. ListRead and ListWrite sync the bound controls with that row,
' and ListAdd, ListCopy and ListSave call ListRead after changing it in code. DetailLoad must run
' before DetailAdd or DetailSave, since both work on the DetailData it replaces.
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_Format

Imports Welvotro.Libs.JS_Common


Public Class GA_clsAllocate
    Public Property SessionID As String
    Public Property iSave As Byte
    Public Property IsLoading As Boolean = False

    Public Property ListData As DataTable
    Public Property ListBind As BindingSource

    Public Property DetailData As New DataTable

    Public Sub New()
        ListData = New DataTable
        DetailData = New DataTable
        ListBind = New BindingSource
    End Sub

    ''' <summary>
    ''' With IsTemp False the result replaces ListData and is rebound, which resets ListBind to the
    ''' new table. With IsTemp True only the first returned row is merged into the current row
    ''' through JS_UpdateRow on the MRowID column, so the rest of the list and the position stay as
    ''' they are.
    ''' </summary>
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spAllocate_Find"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@Where", _Where)

            If IsTemp Then
                Dim tb As New DataTable
                tb = .ReturnDataTable

                ' A refresh that finds nothing leaves the current row untouched.
                If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
                    JS_UpdateRow(tb.Rows(0), ListPosition, "MRowID")
                End If
            Else

                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(ByVal _Where As String)
        ListQuery(_Where, False)
    End Sub

    Public Sub ListEdit()
        Dim Row As DataRow = ListPosition()

        ' Single quotes in the key are doubled so the value stays inside the quoted literal of the
        ' filter string.
        Dim _Where As String = " WHERE (G.MRowID='" & Replace(Row("MRowID").ToString(), "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub

    ''' <summary>
    ''' Adds a row with default values, moves the binding to it as the last row and pushes its
    ''' values to the bound controls. MRowID starts empty and is filled in by ListSave from the save
    ''' procedure's result.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim Row As DataRow = ListData.NewRow

        With Row
            .Item("MRowID") = ""
            .Item("BranchID") = JS_BranchID
            .Item("ValueID") = "PS3"
            .Item("AcctID") = ""
            .Item("ProjID") = ""
            .Item("JobID") = ""
            .Item("CostID") = ""
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("iData") = 1
            .Item("IsBranch") = 1
            .Item("IsLocked") = 0
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(Row)
        ListBind.MoveLast()
        ListRead()

        Return Row
    End Function

    ''' <summary>
    ''' Copies the current row's fields except MRowID, BranchID, IsLocked and CreatorID. These are
    ''' reset as in ListAdd, so the copy is unlocked, belongs to the logged-in branch and user, and
    ''' gets its own key on save.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim Start As DataRow = ListPosition()
        Dim Row As DataRow = ListData.NewRow

        With Row
            .Item("MRowID") = ""
            .Item("BranchID") = JS_BranchID
            .Item("ValueID") = Start.Item("ValueID")
            .Item("AcctID") = Start.Item("AcctID")
            .Item("ProjID") = Start.Item("ProjID")
            .Item("JobID") = Start.Item("JobID")
            .Item("CostID") = Start.Item("CostID")
            .Item("Memo1") = Start.Item("Memo1")
            .Item("Memo2") = Start.Item("Memo2")
            .Item("iData") = Start.Item("iData")
            .Item("IsBranch") = Start.Item("IsBranch")
            .Item("IsLocked") = 0
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(Row)
        ListBind.MoveLast()
        ListRead()

        Return Row
    End Function

    ''' <summary>
    ''' Only calls the delete procedure and returns its result; the row itself stays in ListData.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spAllocate_Del"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row.Item("MRowID"))

            Return .ExecNonQuery()
        End With
    End Function

    ''' <summary>
    ''' Sends every field of the current row, then copies the MRowID from the first returned row
    ''' back into it, so a newly added or copied row gets its key. It returns that row's IsReturn
    ''' value; an empty result returns False and leaves the row unchanged.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim Row As DataRow = ListPosition()
        Dim tb As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spAllocate_Save"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row.Item("MRowID"))
            .SqlParaAdd("@BranchID", Row.Item("BranchID"))
            .SqlParaAdd("@ValueID", Row.Item("ValueID"))
            .SqlParaAdd("@AcctID", Row.Item("AcctID"))
            .SqlParaAdd("@ProjID", Row.Item("ProjID"))
            .SqlParaAdd("@JobID", Row.Item("JobID"))
            .SqlParaAdd("@CostID", Row.Item("CostID"))
            .SqlParaAdd("@Memo1", Row.Item("Memo1"))
            .SqlParaAdd("@Memo2", Row.Item("Memo2"))
            .SqlParaAdd("@iData", Row.Item("iData"))
            .SqlParaAdd("@IsBranch", Row.Item("IsBranch"))
            .SqlParaAdd("@IsLocked", Row.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)

            tb = .ReturnDataTable
        End With

        If tb.Rows.Count > 0 Then
            Row.Item("MRowID") = tb.Rows(0).Item("MRowID")
            ListRead()

            Return tb.Rows(0).Item("IsReturn")
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' For example, with iSave 2 and an unlocked stored row whose branch, account, project, job,
    ''' cost and IsBranch values all equal the current row's, the matches are shown in a dialog and
    ''' True is returned. ValueID and the memos play no part in the match. With any other iSave it
    ''' returns False without querying.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False

        Dim Row As DataRow = ListPosition()
        Dim tb As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT MRowID FROM GA_tblAllocate "
            .SqlText = .SqlText & vbCrLf & "WHERE ((BranchID=@BranchID) AND (AcctID=@AcctID) AND (ProjID=@ProjID) "
            .SqlText = .SqlText & vbCrLf & "AND (JobID=@JobID) AND (CostID=@CostID) AND (IsBranch=@IsBranch) AND (IsLocked=0))"

            .SqlParaClear()
            .SqlParaAdd("@BranchID", Row.Item("BranchID"))
            .SqlParaAdd("@AcctID", Row.Item("AcctID"))
            .SqlParaAdd("@ProjID", Row.Item("ProjID"))
            .SqlParaAdd("@JobID", Row.Item("JobID"))
            .SqlParaAdd("@CostID", Row.Item("CostID"))
            .SqlParaAdd("@IsBranch", Row.Item("IsBranch"))

            tb = .ReturnDataTable
        End With

        If tb.Rows.Count > 0 Then
            With New AP.AP_frmShowData
                .GridID = "GAS"
                .Msg = "Danh sách Thiết lập phân bổ bị trùng."
                .Data = tb
                .ShowDialog()
            End With

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' When nothing is selected (position -1), a new row is returned that is never added to
    ''' ListData. If the current row is deleted or detached, AcceptChanges removes deleted rows from
    ''' the table and the lookup runs again on the position that results.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then Return ListData.NewRow

        Dim Row As DataRow = CType(ListBind.Current, DataRowView).Row

        If Row.RowState = DataRowState.Deleted OrElse Row.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            Row = ListPosition()
        End If

        Return Row
    End Function

    ''' <summary>
    ''' EndEdit commits pending edits first. Each binding then re-reads its value from the data
    ''' source into its control, the direction needed after the row is changed in code.
    ''' </summary>
    Public Sub ListRead()
        With ListBind
            .EndEdit()

            For Each bd As Binding In .CurrencyManager.Bindings
                bd.ReadValue()
            Next
        End With
    End Sub

    ''' <summary>
    ''' The reverse of ListRead: each binding writes its control's value into the data source.
    ''' </summary>
    Public Sub ListWrite()
        With ListBind
            .EndEdit()

            For Each bd As Binding In .CurrencyManager.Bindings
                bd.WriteValue()
            Next
        End With
    End Sub

    Public Function ListCount() As Integer
        ' Returns 0 rather than failing when no binding source is set.
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    ''' <summary>
    ''' Loads the detail lines for the current list row's MRowID and replaces the DetailData object,
    ''' so anything bound to the earlier table does not see the new rows.
    ''' </summary>
    Public Sub DetailLoad()
        Dim Start As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spAllocateDetail_Load"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", Start.Item("MRowID"))

            DetailData = .ReturnDataTable
        End With
    End Sub

    Public Function DetailSave() As Boolean

        ' Unchanged rows are marked Added so that every line that is not deleted carries a pending
        ' change for TableSave, not only the edited ones. SetAdded is only allowed on unchanged
        ' rows, hence the check, and deleted rows are skipped.
        For i As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If

            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If

            DetailData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spAllocateDetail_Save"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' The last argument names the DetailData column that supplies each parameter's value.
            .SqlParaAdd("@AcctID", SqlDbType.VarChar, 20, "AcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
            .SqlParaAdd("@CostID", SqlDbType.VarChar, 20, "CostID")
            .SqlParaAdd("@Ratio", SqlDbType.Decimal, 18, "Ratio")

            Return .TableSave(DetailData)
        End With
    End Function

    ''' <summary>
    ''' Needs DetailData to hold the columns loaded by DetailLoad; new lines start with empty keys
    ''' and a Ratio of 100.
    ''' </summary>
    Public Function DetailAdd() As DataRow
        Dim Row As DataRow = DetailData.NewRow

        With Row

            .Item("AcctID") = ""
            .Item("ProjID") = ""
            .Item("JobID") = ""
            .Item("CostID") = ""
            .Item("Ratio") = 100
        End With

        DetailData.Rows.Add(Row)
        Return Row
    End Function


End Class

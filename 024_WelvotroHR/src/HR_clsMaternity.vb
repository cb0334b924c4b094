' Keeps a list of maternity records in ListData, shown to bound controls through ListBind, and the
' detail rows of the selected record in DetailData. Every server call goes through the shared
' JS_Common.JS_SVR object: set the procedure name, clear the parameters, add new ones, then run,
' so calls must not interleave. Most operations act on the row from ListPosition, the row under
' the binding's current position. ListLoad fills the list, ListEdit refreshes one row, and
' ListSave and ListDel send the current row to the server. DetailLoad or DetailGet fill the
' details, and DetailSave writes them under SessionID, which RunSP also uses before ListPrint
' shows the report.
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class HR_clsMaternity

#Region "Property"
    ''' <summary>
    ''' The same value is passed to HR_spMaternity_Save, HR_spMaternityTmp_Save and HR_prtMaternity.
    ''' </summary>
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte
    Public Property ListData As DataTable
    ''' <summary>
    ''' Created with the instance, so bound controls stay attached to it while ListQuery swaps its
    ''' DataSource.
    ''' </summary>
    Public Property ListBind As New BindingSource
    Public Property DetailData As DataTable

#End Region

    Public Sub New()
        ListData = New DataTable
        DetailData = New DataTable
    End Sub
    ''' <summary>
    ''' With IsTemp False the result replaces ListData and becomes the binding's source. With IsTemp
    ''' True only the first returned row is used: it is handed to JS_Data.JS_UpdateRow with the
    ''' current row and the key column MRowID, and an empty result leaves the list untouched.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal IsTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spMaternity_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            If IsTemp Then
                Dim d2 As DataTable = .ReturnDataTable
                If d2 IsNot Nothing AndAlso d2.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(d2.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(ByVal where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim Row As DataRow = ListPosition()
        ' Single quotes in the key are doubled before it is spliced into the clause, so a key O'1
        ' becomes 'O''1'.
        Dim where As String = " WHERE (M.MRowID='" & Replace(Row("MRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub
    Public Function ListAdd() As DataRow
        Dim Row As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(Row)
        ListData.Rows.Add(Row)
        ' The new row was appended at the end, so MoveLast selects it, and ListRead then pushes
        ' its values into the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return Row
    End Function
    ''' <summary>
    ''' The copy is taken from the row at the binding's current position; RowID is blanked before
    ''' the binding moves to the end and the controls re-read their values.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim Row As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        Row.Item("RowID") = ""
        ListBind.MoveLast()
        ListRead()
        Return Row
    End Function
    ''' <summary>
    ''' Returns the ExecNonTrans result; the row is not removed from ListData here.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim Row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spMaternity_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row.Item("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim Row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spMaternity_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row.Item("MRowID"))
            .SqlParaAdd("@BranchID", Row.Item("BranchID"))
            .SqlParaAdd("@DepartID", Row.Item("DepartID"))
            .SqlParaAdd("@EmpRowID", Row.Item("EmpRowID"))
            .SqlParaAdd("@FetusDate", Row.Item("FetusDate"))
            .SqlParaAdd("@Memo1", Row.Item("Memo1"))
            .SqlParaAdd("@Memo2", Row.Item("Memo2"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            ' The procedure answers with a row carrying MRowID, copied back so the local row holds
            ' the key the server returned, and IsReturn, which becomes the result; no row means
            ' False.
            Dim d2 As DataTable = .ReturnDataTable
            If d2 IsNot Nothing AndAlso d2.Rows.Count > 0 Then
                Row.Item("MRowID") = d2.Rows(0)("MRowID")
                Return CType(d2.Rows(0)("IsReturn"), Boolean)
            Else
                Return False
            End If
        End With
    End Function
    Public Function ListPosition() As DataRow
        Dim Row As DataRow
        ' A position below zero means an empty list; a fresh row with nulls fixed is returned but
        ' never added to ListData, so callers then work with blank values.
        If ListBind.Position < 0 Then
            Row = ListData.NewRow
            JS_Data.JS_FixNull(Row)
        Else
            Row = CType(ListBind.Current, DataRowView).Row
            ' Reading a deleted row's values throws, so AcceptChanges commits pending deletions
            ' and the lookup is retried at the refreshed position.
            If Row.RowState = DataRowState.Deleted OrElse Row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                Row = ListPosition()
            End If
        End If
        Return Row
    End Function
    Public Sub ListRead()
        ' EndEdit commits any pending edit first. ReadValue then copies data-source values into
        ' every bound control, whereas WriteValue in ListWrite copies control values back.
        ListBind.EndEdit()
        Dim bd As Binding
        For Each bd In ListBind.CurrencyManager.Bindings
            bd.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        Dim bd As Binding
        For Each bd In ListBind.CurrencyManager.Bindings
            bd.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    Public Sub ListPrint()
        ' The report is shown only if HR_prtMaternity, run for this SessionID, succeeds.
        If Not RunSP() Then Return
        Dim para As New JS_ParaFR With {
        .ReportID = MenuID
    }
        FR.FR_MenuFR.ReportShow(para)
    End Sub
    Private Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_prtMaternity"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
    Public Sub DetailLoad()
        Dim Row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spMaternityDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row.Item("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Builds detail rows from the current row's EmpRowID and FetusDate instead of its key, also
    ''' replacing DetailData.
    ''' </summary>
    Public Sub DetailGet()
        Dim Row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spMaternityDetail_Get"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", Row.Item("EmpRowID"))
            .SqlParaAdd("@FetusDate", Row("FetusDate"))
            DetailData = .ReturnDataTable
        End With
    End Sub
    Public Function DetailSave() As Boolean
        Dim r As DataRow
        ' Each unchanged row is marked Added, so it goes to TableSave together with added and
        ' modified rows; deleted rows keep their state, and EndEdit closes any pending edit.
        For Each r In DetailData.Rows
            If r.RowState = DataRowState.Deleted Then
            Else
                If r.RowState = DataRowState.Unchanged Then r.SetAdded()
                r.EndEdit()
            End If
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spMaternityTmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter is bound by name to a DetailData column with a type and size, so
            ' these column names must exist in the table.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MaternityID", SqlDbType.VarChar, 20, "MaternityID")
            .SqlParaAdd("@AlertDate", SqlDbType.Date, 15, "AlertDate")
            .SqlParaAdd("@IsFixed", SqlDbType.Bit, 18, "IsFixed")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 200, "Remark")
            Return .TableSave(DetailData)
        End With
    End Function
End Class

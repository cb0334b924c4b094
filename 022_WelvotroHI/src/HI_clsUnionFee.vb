''' <summary>
''' Keeps a list of union fee records and the detail rows of the selected record, reading and
''' writing both through stored procedures on the shared Libs.JS_Common.JS_SVR object. ListLoad
''' fills ListData and binds it through ListBind. ListPosition gives the current row, and the add,
''' copy, save, delete, edit and detail methods all act on that row. The detail methods load,
''' import, add and save rows of DetailData for the current record's MRowID. Set SessionID and
''' MenuID before calling these methods, because most of the procedures take them as parameters.
''' </summary>
Public Class HI_clsUnionFee
    Property SessionID As String
    Property MenuID As String
    Property iSave As Byte
    '+++Begin ListForm
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = Data.CommandType.StoredProcedure
            .SqlText = "HI_spUnionFee_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim dt As New DataTable
                dt = .ReturnDataTable()
                ' If the refresh returns no rows, the current row keeps its old values.
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    Libs.JS_Data.JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub
    Public Sub ListEdit()
        Dim R As DataRow = ListPosition()
        ' Single quotes are doubled so an id with an apostrophe stays one SQL literal; for
        ' example, a'b becomes 'a''b'.
        Dim _Where As String = " WHERE (H.MRowID='" & R("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    Property ListBind As New BindingSource()
    Property ListData As New DataTable
    ''' <summary>
    ''' The new row has an empty MRowID, and ListSave later writes the server's MRowID back into it.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim R As DataRow = ListData.NewRow()
        With R
            .Item("MRowID") = ""
            .Item("BranchID") = Libs.JS_Common.JS_BranchID
            .Item("PeriodID1") = Libs.JS_Common.JS_PeriodID
            .Item("PeriodID2") = Libs.JS_Common.JS_PeriodID
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("CreatorID") = Libs.JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(R)
        ' The row is appended at the end, so MoveLast lands on it when the list is unsorted;
        ' ListRead then shows its values in the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return R
    End Function
    ''' <summary>
    ''' Only Memo1 and Memo2 are copied from the current row; BranchID is left empty, and both
    ''' periods take the session period.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim R As DataRow = ListPosition()
        Dim rNew As DataRow = ListData.NewRow()
        With rNew
            .Item("MRowID") = ""
            .Item("BranchID") = ""
            .Item("PeriodID1") = Libs.JS_Common.JS_PeriodID
            .Item("PeriodID2") = Libs.JS_Common.JS_PeriodID
            .Item("Memo1") = R("Memo1")
            .Item("Memo2") = R("Memo2")
            .Item("CreatorID") = Libs.JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(rNew)
        ListBind.MoveLast()
        ListRead()
        Return rNew
    End Function
    ''' <summary>
    ''' Only the server record is deleted; the row stays in ListData until the list is reloaded. The
    ''' result is whatever ExecNonQuery returns.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim R As DataRow = ListPosition()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = Data.CommandType.StoredProcedure
            .SqlText = "HI_spUnionFee_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", R("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonQuery()
        End With
    End Function
    ''' <summary>
    ''' The first returned row supplies the MRowID, which gives a new row its id, and the IsReturn
    ''' flag that becomes the result. When nothing is returned, the row is unchanged and the result
    ''' is False.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim dt As New DataTable
        Dim R As DataRow = ListPosition()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = Data.CommandType.StoredProcedure
            .SqlText = "HI_spUnionFee_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", R("MRowID"))
            .SqlParaAdd("@BranchID", R("BranchID"))
            .SqlParaAdd("@PeriodID1", R("PeriodID1"))
            .SqlParaAdd("@PeriodID2", R("PeriodID2"))
            .SqlParaAdd("@Memo1", R("Memo1"))
            .SqlParaAdd("@Memo2", R("Memo2"))
            .SqlParaAdd("@CreatorID", Libs.JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable()
        End With
        If dt.Rows.Count > 0 Then
            R("MRowID") = dt.Rows(0)("MRowID")
            ListRead()
            Return CBool(dt.Rows(0)("IsReturn"))
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' On an empty list, this returns a new detached row that is not added to ListData, so callers
    ''' get default column values instead of an error. A current row that is deleted or detached
    ''' triggers AcceptChanges, and then the method calls itself again to get the row the binding
    ''' now points at.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Count <= 0 Then
            Return ListData.NewRow
        End If
        Dim R As DataRow = CType(ListBind.Current, DataRowView).Row
        If R.RowState = DataRowState.Deleted OrElse R.RowState = DataRowState.Detached Then
            ' AcceptChanges commits every pending change in ListData, not just the deleted row, so
            ' all remaining rows become Unchanged.
            ListData.AcceptChanges()
            R = ListPosition()
        End If
        Return R
    End Function
    ''' <summary>
    ''' EndEdit commits any pending edit first; each binding then reloads its control from the data
    ''' source. ListWrite does the reverse and pushes control values into the source.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        ' The report is shown only if the print procedure succeeds, and the report is chosen by
        ' MenuID.
        If Not RunSP() Then Return
        Dim Para As New Libs.JS_ParaFR
        Para.ReportID = MenuID
        FR.MenuFR.ReportShow(Para)
    End Sub
    Private Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = Data.CommandType.StoredProcedure
            .SqlText = "HI_prtUnionFee"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
    '+++End ListForm
    '+++Begin EditForm
    Property DetailData As New DataTable
    ''' <summary>
    ''' Assigning the result replaces the DetailData table object, so anything bound to the old
    ''' table must be bound again.
    ''' </summary>
    Public Sub DetailLoad()
        Dim R As DataRow = ListPosition()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = Data.CommandType.StoredProcedure
            .SqlText = "HI_spUnionFeeDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", R("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable()
        End With
    End Sub
    Public Function DetailSave() As Boolean
        ' Unchanged rows are set to Added so that TableSave sends every row that is not deleted,
        ' not only the edited ones. Deleted rows are skipped because SetAdded works only on
        ' Unchanged rows.
        For i As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            DetailData.Rows(i).EndEdit()
        Next
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = Data.CommandType.StoredProcedure
            .SqlText = "HI_spUnionFeeDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' The last argument names the DetailData column that fills each parameter, row by row.
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 15, "EmpRowID")
            .SqlParaAdd("@AmtCalcUF", SqlDbType.Decimal, 18, "AmtCalcUF")
            .SqlParaAdd("@AmtEmpUF", SqlDbType.Decimal, 18, "AmtEmpUF")
            .SqlParaAdd("@AmtComUF", SqlDbType.Decimal, 18, "AmtComUF")
            Return .TableSave(DetailData)
        End With
    End Function
    ''' <summary>
    ''' The amounts start at zero; the row is added to DetailData in the Added state and returned so
    ''' the caller can fill it in.
    ''' </summary>
    Public Function DetailNew() As DataRow
        Dim R As DataRow = DetailData.NewRow()
        With R
            .Item("EmpRowID") = ""
            .Item("AmtCalcUF") = 0
            .Item("AmtEmpUF") = 0
            .Item("AmtComUF") = 0
            .Item("AmtExpUF") = 0
        End With
        DetailData.Rows.Add(R)
        Return R
    End Function
    ''' <summary>
    ''' The imported rows replace DetailData, and JS_FixNull is applied to the new table.
    ''' </summary>
    Public Sub Detail_Excel()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = Data.CommandType.StoredProcedure
            .SqlText = "HI_spUnionFeeDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
            DetailData = .ReturnDataTable()
        End With
        Libs.JS_Data.JS_FixNull(DetailData)
    End Sub
    '+++End EditForm
End Class

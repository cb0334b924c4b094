' Keeps a list of payment headers in a DataTable exposed through a BindingSource, plus a detail
' table for the current header. Every database call goes through the shared JS_SVR object as a
' stored procedure, and each call clears and rebuilds its parameters first. ListLoad fills the
' list, and ListAdd or ListCopy append a row and make it current. ListSave sends the current row
' and stores the returned MRowID. The detail table is replaced wholesale by the Load, Excel, Get
' and Set methods, and DetailSave pushes it back tagged with SessionID.
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class HS_clsPayment
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property DetailData As New DataTable
#Region "List"
    ''' <summary>
    ''' With IsTemp, only the first returned row is merged into the current list row through
    ''' JS_UpdateRow, matched on MRowID, so the list and its position stay intact. Otherwise the
    ''' whole table and the binding source are replaced.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spPayment_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim Temp As New DataTable
                Temp = .ReturnDataTable()
                If Temp IsNot Nothing AndAlso Temp.Rows.Count > 0 Then
                    JS_UpdateRow(Temp.Rows(0), ListPosition(), "MRowID")
                End If
            Else
                ' Replacing ListData leaves any DataRow held from the old table detached from the
                ' binding.
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub
    Public Sub ListEdit()
        Dim ListDR As DataRow = ListPosition()
        ' Single quotes are doubled so the key embeds as a SQL literal; for example, A'1 becomes
        ' 'A''1'.
        Dim _Where As String = " WHERE (H.MRowID='" & Convert.ToString(ListDR.Item("MRowID")).Replace("'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    ''' <summary>
    ''' Appends a row with blank text fields, the session period and the login as creator. It then
    ''' makes the row current and refreshes the bound controls from it.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim ListDR As DataRow = ListData.NewRow
        With ListDR
            .Item("MRowID") = ""
            .Item("DepartID") = ""
            .Item("BranchID") = ""
            .Item("PeriodID") = JS_PeriodID
            .Item("BankObjID") = ""
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("IsAdvance") = 0
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(ListDR)
        ' MoveLast makes the appended row current, so later ListPosition calls return it.
        ListBind.MoveLast()
        ListRead()
        Return ListDR
    End Function
    ''' <summary>
    ''' Copies the department, branch, bank, memos and advance flag from the current row. MRowID is
    ''' blanked, and PeriodID and CreatorID come from the session rather than the source row.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim ListDR As DataRow = ListPosition()
        Dim ListDROld As DataRow = ListData.NewRow
        With ListDROld
            .Item("MRowID") = ""
            .Item("DepartID") = ListDR.Item("DepartID")
            .Item("BranchID") = ListDR.Item("BranchID")
            .Item("PeriodID") = JS_PeriodID
            .Item("BankObjID") = ListDR.Item("BankObjID")
            .Item("Memo1") = ListDR.Item("Memo1")
            .Item("Memo2") = ListDR.Item("Memo2")
            .Item("IsAdvance") = ListDR.Item("IsAdvance")
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(ListDROld)
        ListBind.MoveLast()
        ListRead()
        Return ListDROld
    End Function
    ''' <summary>
    ''' Deletes only on the server; the local row stays in ListData until the list is reloaded.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim ListDR As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spPayment_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", ListDR.Item("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonQuery()
        End With
    End Function
    ''' <summary>
    ''' Sends the current row's fields together with iSave, MenuID and SessionID. The first result
    ''' row supplies the new MRowID and the IsReturn flag that becomes the result; an empty result
    ''' returns False.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim Temp As New DataTable
        Dim ListDR As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spPayment_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", ListDR.Item("MRowID"))
            .SqlParaAdd("@DepartID", ListDR.Item("DepartID"))
            .SqlParaAdd("@BranchID", ListDR.Item("BranchID"))
            .SqlParaAdd("@PeriodID", ListDR.Item("PeriodID"))
            .SqlParaAdd("@BankObjID", ListDR.Item("BankObjID"))
            .SqlParaAdd("@Memo1", ListDR.Item("Memo1"))
            .SqlParaAdd("@Memo2", ListDR.Item("Memo2"))
            .SqlParaAdd("@IsAdvance", ListDR.Item("IsAdvance"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            Temp = .ReturnDataTable()
        End With
        If Temp.Rows.Count > 0 Then
            ListDR.Item("MRowID") = Temp.Rows(0).Item("MRowID")
            ListWrite()
            ' IsReturn arrives as an Object and is converted to Boolean on return.
            Return Temp.Rows(0).Item("IsReturn")
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Commits pending edits, then has every binding re-read its value from the data row into its
    ''' control.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each Bind As Binding In ListBind.CurrencyManager().Bindings
            Bind.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' The reverse of ListRead: every binding pushes its control value into the data row.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each Bind As Binding In ListBind.CurrencyManager().Bindings
            Bind.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' With no rows, returns a new row that is never added to the table, so callers get a blank row
    ''' instead of an error. If the current row is deleted or detached, AcceptChanges removes
    ''' deleted rows, and the lookup retries against the new current row.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Count <= 0 Then Return ListData.NewRow
        Dim ListDR As DataRow = CType(ListBind.Current, DataRowView).Row
        If ListDR.RowState = DataRowState.Deleted OrElse ListDR.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            ListDR = ListPosition()
        End If
        Return ListDR
    End Function
    Public Function ListCount() As Integer
        ' Guards against a missing binding source.
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
#End Region
#Region "Print"
    Public Sub ListPrint()
        ' The report is shown only when the print procedure succeeds.
        If Not RunSP() Then Return
        Dim _Cls As New JS_ParaFR With {
                    .ReportID = MenuID}
        MenuFR.ReportShow(_Cls)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_prtPayment"
            .SqlParaClear()
            ' The print procedure receives SessionID, not the current row's MRowID.
            .SqlParaAdd("@MRowID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery()
        End With
    End Function
#End Region
#Region "Detail"
    Public Sub DetailLoad()
        Dim ListDR As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spPaymentDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", ListDR.Item("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable()
        End With
    End Sub
    ''' <summary>
    ''' Marks every unchanged row as Added, so TableSave sends all surviving rows, not only edited
    ''' ones. Rows that are already added or modified keep their state, and deleted rows are
    ''' skipped.
    ''' </summary>
    Public Function DetailSave() As Boolean
        For _Ind As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(_Ind).RowState = DataRowState.Deleted Then Continue For
            If DetailData.Rows(_Ind).RowState = DataRowState.Unchanged Then DetailData.Rows(_Ind).SetAdded()
            DetailData.Rows(_Ind).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spPaymentDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter is mapped to the detail column of the same name with a fixed type and
            ' size. BankNo is not sent.
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 15, "EmpRowID")
            .SqlParaAdd("@WorkDay1", SqlDbType.Decimal, 18, "WorkDay1")
            .SqlParaAdd("@WorkDay2", SqlDbType.Decimal, 18, "WorkDay2")
            .SqlParaAdd("@Amount", SqlDbType.Decimal, 18, "Amount")
            .SqlParaAdd("@BankFee", SqlDbType.Decimal, 18, "BankFee")
            .SqlParaAdd("@BankObjID", SqlDbType.VarChar, 15, "BankObjID")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            Return .TableSave(DetailData)
        End With
    End Function
    ''' <summary>
    ''' Adds a detail row with zero amounts and blank text and returns it for the caller to fill.
    ''' </summary>
    Public Function DetailNew() As DataRow
        Dim DR As DataRow = DetailData.NewRow
        With DR
            .Item("EmpRowID") = ""
            .Item("WorkDay1") = 0
            .Item("WorkDay2") = 0
            .Item("Amount") = 0
            .Item("BankFee") = 0
            .Item("BankObjID") = ""
            .Item("BankNo") = ""
            .Item("Remark") = ""
        End With
        DetailData.Rows.Add(DR)
        Return DR
    End Function
    ''' <summary>
    ''' Replaces the detail rows with the import procedure's result for JS_OutputName, then
    ''' JS_FixNull is applied to the new table.
    ''' </summary>
    Public Sub Detail_Excel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spPaymentDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            DetailData = .ReturnDataTable()
        End With
        JS_FixNull(DetailData)
    End Sub
    Public Sub Detail_Get()
        ' Pushes control values into the header row first, so the branch, department, period, bank
        ' and advance filters reflect what is on screen.
        ListWrite()
        Dim ListDR As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spPaymentDetail_Get"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", ListDR.Item("BranchID"))
            .SqlParaAdd("@DepartID", ListDR.Item("DepartID"))
            .SqlParaAdd("@PeriodID", ListDR.Item("PeriodID"))
            .SqlParaAdd("@BankObjID", ListDR.Item("BankObjID"))
            .SqlParaAdd("@IsAdvance", ListDR.Item("IsAdvance"))
            DetailData = .ReturnDataTable()
        End With
        JS_FixNull(DetailData)
    End Sub
    Public Sub Detail_Set()
        ' As in Detail_Get, control values are written back before PeriodID and IsAdvance are read
        ' from the header row.
        ListWrite()
        Dim ListDR As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spPaymentDetail_Set"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@PeriodID", ListDR.Item("PeriodID"))
            .SqlParaAdd("@IsAdvance", ListDR.Item("IsAdvance"))
            DetailData = .ReturnDataTable()
        End With
        JS_FixNull(DetailData)
    End Sub
#End Region
End Class

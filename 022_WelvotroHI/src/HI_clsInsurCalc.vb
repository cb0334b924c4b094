' Keeps an insurance calculation header list and the detail rows of its current header in step
' with stored procedures run through JS_SVR. ListData feeds ListBind, and ListPosition reads the
' current header row from it, which every save, delete, print and detail call uses. ListAdd or
' ListCopy add a header row with a blank MRowID, and ListSave writes back the key the server
' returns. Detail rows in DetailData come from DetailLoad, Detail_Get or Detail_Excel, and
' DetailSave sends them all back under SessionID.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.CL
Imports Welvotro.AP
Imports Welvotro.FR

Public Class HI_clsInsurCalc
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property DetailData As New DataTable

#Region "ListBox"
    ''' <summary>
    ''' With IsTemp set, only the first row returned refreshes the matching local row by MRowID, so
    ''' the list and its position stay in place; otherwise the whole table is replaced and rebound.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spInsurCalc_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim dt As New DataTable
                dt = .ReturnDataTable
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub

    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Single quotes are doubled so an MRowID containing one still gives a valid literal inside
        ' the WHERE text.
        Dim Where As String = " WHERE (H.MRowID='" & dr("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(Where, True)
    End Sub

    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow

        With dr
            ' A blank MRowID marks a row the server has not stored yet; ListSave replaces it with
            ' the returned key.
            .Item("MRowID") = ""
            .Item("BranchID") = ""
            .Item("PeriodID") = JS_PeriodID
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(dr)
        ' Moving to the last row selects the new row, and ListRead then shows its values in the
        ' bound controls.
        ListBind.MoveLast()
        ListRead()

        Return dr
    End Function

    Public Function ListCopy() As DataRow
        Dim dr As DataRow = ListPosition()
        Dim dr1 As DataRow = ListData.NewRow

        With dr1
            .Item("MRowID") = ""
            ' Only the two memos are copied; branch is left blank and period and creator come from
            ' the current session.
            .Item("BranchID") = ""
            .Item("PeriodID") = JS_PeriodID
            .Item("Memo1") = dr("Memo1")
            .Item("Memo2") = dr("Memo2")
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(dr1)
        ListBind.MoveLast()
        ListRead()

        Return dr1
    End Function

    ''' <summary>
    ''' Only the server row is deleted here; ListData keeps its local row.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spInsurCalc_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            ListDel = .ExecNonQuery
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim dt As New DataTable
        Dim dr As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spInsurCalc_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@PeriodID", dr("PeriodID"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)

            dt = .ReturnDataTable
        End With

        ' The procedure returns a row holding MRowID and IsReturn; with no row, the save counts as
        ' failed and the local key stays unchanged.
        If dt.Rows.Count > 0 Then
            ' For a row added with a blank MRowID, this gives it the key the server assigned.
            dr("MRowID") = dt.Rows(0)("MRowID")
            ListRead()
            Return CBool(dt.Rows(0)("IsReturn"))
        End If

        Return False
    End Function

    ''' <summary>
    ''' With an empty list this returns a new row that is never added to ListData, so callers still
    ''' get a row to read.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Count <= 0 Then
            Return ListData.NewRow
        End If

        Dim dr As DataRow = CType(ListBind.Current, DataRowView).Row
        ' A deleted current row is removed by AcceptChanges, and the lookup repeats on the row
        ' that is current afterwards.
        If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            dr = ListPosition()
        End If
        Return dr
    End Function

    Public Sub ListRead()
        ListBind.EndEdit()
        ' ReadValue pushes data source values out to the controls; ListWrite does the reverse with
        ' WriteValue.
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        End If
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        ' The print procedure fills its output for this session first; the report opens only if
        ' that succeeds.
        If Not RunSP() Then
            Return
        End If

        Dim r As New JS_ParaFR
        r.ReportID = MenuID

        MenuFR.ReportShow(r)
    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_prtInsurCalc"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
#End Region

#Region "Detail Listbox"
    Public Sub DetailLoad()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spInsurCalcDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            ' IsTemp is sent as 0 so the stored detail rows of the current header are loaded.
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable
        End With
    End Sub

    Public Function DetailSave() As Boolean
        For I As Integer = 0 To DetailData.Rows.Count - 1
            ' Deleted rows are skipped, since SetAdded only accepts rows in the Unchanged state.
            If DetailData.Rows(I).RowState = DataRowState.Deleted Then
                Continue For
            End If
            ' Marking unchanged rows as Added makes TableSave send every row, not just the edited
            ' ones.
            If DetailData.Rows(I).RowState = DataRowState.Unchanged Then
                DetailData.Rows(I).SetAdded()
            End If
            DetailData.Rows(I).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spInsurCalcDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter names the DetailData column its value is taken from for each row.
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 15, "EmpRowID")
            .SqlParaAdd("@WorkDay", SqlDbType.Decimal, 18, "WorkDay")
            .SqlParaAdd("@SalaryInsur", SqlDbType.Decimal, 18, "SalaryInsur")
            .SqlParaAdd("@AllowInsur", SqlDbType.Decimal, 18, "AllowInsur")
            .SqlParaAdd("@AmtCalcSI", SqlDbType.Decimal, 18, "AmtCalcSI")
            .SqlParaAdd("@AmtEmpSI", SqlDbType.Decimal, 18, "AmtEmpSI")
            .SqlParaAdd("@AmtComSI", SqlDbType.Decimal, 18, "AmtComSI")
            .SqlParaAdd("@AmtCalcHI", SqlDbType.Decimal, 18, "AmtCalcHI")
            .SqlParaAdd("@AmtEmpHI", SqlDbType.Decimal, 18, "AmtEmpHI")
            .SqlParaAdd("@AmtComHI", SqlDbType.Decimal, 18, "AmtComHI")
            .SqlParaAdd("@AmtCalcJL", SqlDbType.Decimal, 18, "AmtCalcJL")
            .SqlParaAdd("@AmtEmpJL", SqlDbType.Decimal, 18, "AmtEmpJL")
            .SqlParaAdd("@AmtComJL", SqlDbType.Decimal, 18, "AmtComJL")
            .SqlParaAdd("@AmtCalcUF", SqlDbType.Decimal, 18, "AmtCalcUF")
            .SqlParaAdd("@AmtEmpUF", SqlDbType.Decimal, 18, "AmtEmpUF")
            .SqlParaAdd("@AmtComUF", SqlDbType.Decimal, 18, "AmtComUF")
            DetailSave = .TableSave(DetailData)
        End With
    End Function

    Public Function DetailNew() As DataRow
        Dim dr As DataRow = DetailData.NewRow

        With dr
            ' Every amount starts at zero, so a new row carries no null numeric values to the
            ' save.
            .Item("EmpRowID") = ""
            ' Working days go to the save as a decimal of size 18, the same as each amount.
            .Item("WorkDay") = 0
            .Item("SalaryInsur") = 0
            .Item("AllowInsur") = 0
            .Item("AmtCalcSI") = 0
            .Item("AmtEmpSI") = 0
            .Item("AmtComSI") = 0
            .Item("AmtCalcHI") = 0
            .Item("AmtEmpHI") = 0
            .Item("AmtComHI") = 0
            .Item("AmtCalcJL") = 0
            .Item("AmtEmpJL") = 0
            .Item("AmtComJL") = 0
            .Item("AmtCalcUF") = 0
            .Item("AmtEmpUF") = 0
            .Item("AmtComUF") = 0
        End With

        DetailData.Rows.Add(dr)
        Return dr
    End Function

    Public Sub Detail_Excel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spInsurCalcDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' Rows imported from the file named by JS_OutputName replace any detail rows already
            ' loaded.
            DetailData = .ReturnDataTable
        End With

        ' JS_FixNull runs on the imported table before it is used.
        JS_FixNull(DetailData)

    End Sub

    Public Sub Detail_Get()
        Dim dr1 As DataRow

        ' ListWrite first, so branch and period just typed into the controls reach the current row
        ' before they are sent.
        ListWrite()
        dr1 = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spInsurCalcDetail_Get"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", dr1("BranchID"))
            .SqlParaAdd("@PeriodID", dr1("PeriodID"))
            ' The rows for the current branch and period replace DetailData, which DetailSave can
            ' then send back.
            DetailData = .ReturnDataTable
        End With

        ' The fetched table also goes through JS_FixNull.
        JS_FixNull(DetailData)

    End Sub


#End Region

End Class

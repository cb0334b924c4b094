' Keeps a list of PIT calculation headers and a table of per-employee detail amounts, and loads,
' saves, deletes and prints them through stored procedures on the shared JS_Common.JS_SVR object.
' ListData holds the header rows and ListBind exposes them to bound controls. ListPosition
' resolves the current header row, which most other methods read from or write to. ListRead and
' ListWrite move values between the controls and that row. The detail methods replace DetailData
' with a new server result, and DetailSave batch-saves it together with SessionID.
Imports Welvotro.Libs

Public Class HI_clsPITCalc
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte

    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Property DetailData As DataTable = New DataTable

    ''' <summary>
    ''' When IsTemp is true, only the first result row is merged into the current row by MRowID,
    ''' which refreshes one record without rebinding. When IsTemp is false, ListData is replaced and
    ''' rebound, so the binding moves to the new table.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spPITCalc_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", _Where)

            If IsTemp Then
                Dim TmpTabl As New DataTable
                TmpTabl = .ReturnDataTable
                If (TmpTabl IsNot Nothing) AndAlso (TmpTabl.Rows.Count > 0) Then
                    JS_Data.JS_UpdateRow(TmpTabl.Rows(0), ListPosition, "MRowID")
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
        Dim _Psns As DataRow = ListPosition()
        ' Single quotes are doubled so that an apostrophe in the ID does not end the quoted
        ' literal inside the WHERE text sent as @Where.
        Dim _where As String = " WHERE (H.MRowID='" & Replace(_Psns("MRowID").ToString(), "'", "''") & "')"

        ListQuery(_where, True)
    End Sub

    ''' <summary>
    ''' MRowID starts empty, and ListSave later fills it from the server reply. MoveLast makes the
    ''' new row current, so ListPosition and the bound controls see it.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim _New As DataRow = ListData.NewRow

        With _New
            .Item("MRowID") = ""
            .Item("BranchID") = ""
            .Item("PeriodID") = JS_Common.JS_PeriodID
            .Item("PITID") = ""
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(_New)
        ListBind.MoveLast()

        ListRead()

        Return _New
    End Function

    Public Function ListCopy() As DataRow
        ' The current row must be taken before the new row is added, because MoveLast changes
        ' Current.
        Dim _Old As DataRow = ListPosition()
        Dim _New As DataRow = ListData.NewRow

        ' Only PITID and the memos are carried over. BranchID is blanked, and PeriodID comes from
        ' the session, not from the copied row.
        With _New
            .Item("MRowID") = ""
            .Item("BranchID") = ""
            .Item("PeriodID") = JS_Common.JS_PeriodID
            .Item("PITID") = _Old("PITID")
            .Item("Memo1") = _Old("Memo1")
            .Item("Memo2") = _Old("Memo2")
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(_New)
        ListBind.MoveLast()

        ListRead()

        Return _New
    End Function

    ''' <summary>
    ''' The row is deleted on the server only, and ListData is left unchanged.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim _Items As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spPITCalc_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _Items("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonQuery
        End With
    End Function

    ''' <summary>
    ''' CreatorID is sent from the login rather than from the row. iSave, MenuID and SessionID come
    ''' from this object's properties.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim _Return As New DataTable
        Dim MainItem As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spPITCalc_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MainItem("MRowID"))
            .SqlParaAdd("@BranchID", MainItem("BranchID"))
            .SqlParaAdd("@PeriodID", MainItem("PeriodID"))
            .SqlParaAdd("@PITID", MainItem("PITID"))
            .SqlParaAdd("@Memo1", MainItem("Memo1"))
            .SqlParaAdd("@Memo2", MainItem("Memo2"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            _Return = .ReturnDataTable
        End With

        ' The reply's first row supplies MRowID, so a newly added row gets its server ID, and
        ' IsReturn decides the result. An empty reply returns False and leaves the row as it was.
        If _Return.Rows.Count > 0 Then
            MainItem("MRowID") = _Return.Rows(0)("MRowID")
            ListRead()
            Return CBool(_Return.Rows(0)("IsReturn"))
        Else
            Return False
        End If
    End Function

    Public Function ListPosition() As DataRow
        ' With nothing bound, a detached blank row is returned, so callers read default values
        ' instead of failing on Current.
        If ListBind.Count <= 0 Then
            Return ListData.NewRow
        End If
        Dim _Psns As DataRow = CType(ListBind.Current, DataRowView).Row
        ' AcceptChanges removes deleted rows from ListData, and the recursive call then reads
        ' Current again.
        If (_Psns.RowState = DataRowState.Deleted) OrElse (_Psns.RowState = DataRowState.Detached) Then
            ListData.AcceptChanges()
            _Psns = ListPosition()
        End If
        Return _Psns
    End Function

    ''' <summary>
    ''' EndEdit commits any pending edit first. ReadValue then refreshes each bound control from the
    ''' row, so values set in code appear on screen.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' This is the reverse of ListRead: WriteValue pushes what is typed in each control into the
    ''' bound row.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    Public Sub ListPrint()
        ' The report is shown only if the print procedure succeeds, and it is chosen by MenuID.
        If RunSP() = False Then Exit Sub
        Dim _paras As JS_ParaFR = New JS_ParaFR With {
            .ReportID = MenuID
            }
        FR.MenuFR.ReportShow(_paras)
    End Sub
    Private Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_prtPITCalc"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function

    Public Sub DetailLoad()
        Dim _Psns As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spPITCalcDetail_Load"
            .SqlParaClear()
            ' @IsTemp is fixed at 0 here. Details are loaded for the current header's MRowID.
            .SqlParaAdd("@MRowID", _Psns("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable
        End With
    End Sub

    Public Function DetailSave() As Boolean
        ' Deleted rows are skipped. Unchanged rows are marked Added so that TableSave passes them
        ' to the save procedure along with new and modified rows.
        For row As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(row).RowState = DataRowState.Deleted Then
            Else
                If (DetailData.Rows(row).RowState = DataRowState.Unchanged) Then
                    DetailData.Rows(row).SetAdded()
                End If
                DetailData.Rows(row).EndEdit()
            End If
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spPITCalcDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter is bound by column name, so TableSave fills it from every row it
            ' sends, and SessionID is shared by all of them.
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 15, "EmpRowID")
            .SqlParaAdd("@SalaryAmt", SqlDbType.Decimal, 18, "SalaryAmt")
            .SqlParaAdd("@SalaryPIT", SqlDbType.Decimal, 18, "SalaryPIT")
            .SqlParaAdd("@InsurDed", SqlDbType.Decimal, 18, "InsurDed")
            .SqlParaAdd("@OtherDed", SqlDbType.Decimal, 18, "OtherDed")
            .SqlParaAdd("@SelfDed", SqlDbType.Decimal, 18, "SelfDed")
            .SqlParaAdd("@FamilyDed", SqlDbType.Decimal, 18, "FamilyDed")
            .SqlParaAdd("@IncomePIT", SqlDbType.Decimal, 18, "IncomePIT")
            .SqlParaAdd("@AmountPIT", SqlDbType.Decimal, 18, "AmountPIT")
            Return .TableSave(DetailData)
        End With
    End Function

    ''' <summary>
    ''' Numeric columns start at zero and EmpRowID starts empty, so a new grid row has no nulls
    ''' before the user fills it in.
    ''' </summary>
    Public Function DetailNew() As DataRow
        Dim _New As DataRow = DetailData.NewRow

        With _New
            .Item("EmpRowID") = ""
            .Item("SalaryAmt") = 0
            .Item("SalaryPIT") = 0
            .Item("InsurDed") = 0
            .Item("OtherDed") = 0
            .Item("SelfDed") = 0
            .Item("FamilyDed") = 0
            .Item("IncomePIT") = 0
            .Item("AmountPIT") = 0
        End With
        DetailData.Rows.Add(_New)

        Return _New
    End Function
    Public Sub Detail_Excel()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spPITCalcDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ' DetailData is replaced by the import result for JS_OutputName, and any earlier
            ' detail rows are discarded.
            DetailData = .ReturnDataTable
        End With
        JS_Data.JS_FixNull(DetailData)
    End Sub
    Public Sub Detail_Get()
        ' ListWrite runs first so that BranchID and PeriodID typed in the controls reach the row
        ' before they are read for the query.
        ListWrite()
        Dim _Psns As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spPITCalcDetail_Get"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", _Psns("BranchID"))
            .SqlParaAdd("@PeriodID", _Psns("PeriodID"))
            DetailData = .ReturnDataTable
        End With
        JS_Data.JS_FixNull(DetailData)
    End Sub
End Class

' Manages loan headers and their per-employee detail lines through a set of stored procedures.
' ListData holds the headers behind ListBind, and most methods act on the row that ListPosition
' resolves from ListBind's current item. ListRead and ListWrite move values between the bound
' controls and that row, so a new or copied row shows in the form and form edits reach the row
' before it is saved. DetailData holds the lines for the current header, and they are loaded,
' fetched or imported before DetailSave sends them with the shared SessionID.
Imports Welvotro.SVR
Imports Welvotro.Libs
Public Class HS_clsLoan
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Property DetailData As DataTable = New DataTable
    ''' <summary>
    ''' With IsTemp the query refreshes only the current header in place from the first returned
    ''' row, keyed on MRowID, and leaves ListData and the binding as they are. Otherwise it replaces
    ''' ListData and rebinds it.
    ''' </summary>
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spLoan_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp = True Then
                Dim oTemp As New DataTable
                oTemp = .ReturnDataTable
                If oTemp IsNot Nothing AndAlso oTemp.Rows.Count > 0 Then
                    JS_UpdateRow(oTemp.Rows(0), ListPosition, "MRowID")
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
        Dim row As DataRow = ListPosition()
        ' Single quotes in the key are doubled before it is placed in the clause, so a key O'1
        ' becomes 'O''1'.
        Dim s As String = " WHERE (H.MRowID='" & row("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(s, True)
    End Sub
    Public Function ListAdd() As DataRow
        Dim row As DataRow = ListData.NewRow
        With row
            .Item("MRowID") = ""
            .Item("DepartID") = ""
            .Item("BranchID") = ""
            .Item("PeriodID") = JS_PeriodID
            .Item("AllowanceID") = ""
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(row)
        ' Moving to the last item selects the row just added, and ListRead then shows its defaults
        ' in the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return row
    End Function
    Public Function ListCopy() As DataRow
        ' Copies the current header's department, branch, allowance and memos into a new row, but
        ' gives it an empty MRowID, the current period and the login user as creator.
        Dim row As DataRow = ListPosition()
        Dim row2 As DataRow = ListData.NewRow
        With row2
            .Item("MRowID") = ""
            .Item("DepartID") = row("DepartID")
            .Item("BranchID") = row("BranchID")
            .Item("PeriodID") = JS_PeriodID
            .Item("AllowanceID") = row("AllowanceID")
            .Item("Memo1") = row("Memo1")
            .Item("Memo2") = row("Memo2")
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(row2)
        ListBind.MoveLast()
        ListRead()
        Return row2
    End Function
    Public Function ListDel() As Boolean
        Dim row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spLoan_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonQuery
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim oTemp As New DataTable
        ' ListPosition returns a fresh row that is not in ListData when the binding is empty, so
        ' the save still runs, with that row's values.
        Dim row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spLoan_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))

            .SqlParaAdd("@DepartID", row("DepartID"))
            .SqlParaAdd("@BranchID", row("BranchID"))
            .SqlParaAdd("@PeriodID", row("PeriodID"))
            .SqlParaAdd("@AllowanceID", row("AllowanceID"))

            .SqlParaAdd("@Memo1", row("Memo1"))
            .SqlParaAdd("@Memo2", row("Memo2"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)

            oTemp = .ReturnDataTable()
        End With
        ' The key returned in the first result row is written back into the header, so a new
        ' header keeps its server MRowID for later saves, deletes and detail loads. The IsReturn
        ' column of that row gives the result.
        If oTemp.Rows.Count > 0 Then
            row("MRowID") = oTemp.Rows(0)("MRowID")
            ListWrite()
            Return oTemp.Rows(0)("IsReturn")
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Pulls the current row's values into the bound controls.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each lBind As Binding In ListBind.CurrencyManager.Bindings
            lBind.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' Pushes the values in the bound controls into the current row.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each lBind As Binding In ListBind.CurrencyManager.Bindings
            lBind.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        If ListBind.Count <= 0 Then Return ListData.NewRow
        Dim row As DataRow = CType(ListBind.Current, DataRowView).Row
        ' If the current item is a deleted or detached row, AcceptChanges clears pending deletions
        ' from ListData and the lookup runs again on the new current item.
        If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            row = ListPosition()
        End If
        Return row
    End Function
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        ' The report is shown only when the print procedure succeeds, and that procedure is keyed
        ' on SessionID and the output name.
        If Not RunSP() Then Exit Sub
        Dim oPara As New JS_ParaFR
        oPara.ReportID = MenuID
        FR.MenuFR.ReportShow(oPara)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_prtLoan"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery()
        End With
    End Function
    Public Sub DetailLoad()
        Dim row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spLoanDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            ' Loads the stored lines of the current header, with the temp flag passed as 0.
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable()
        End With
    End Sub
    Public Function DetailSave() As Boolean
        Dim I As Integer
        For I = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(I).RowState = DataRowState.Deleted Then Continue For
            ' Unchanged rows are flagged as Added, so every non-deleted row carries a pending
            ' change when it reaches TableSave. This includes rows loaded or fetched and never
            ' edited.
            If DetailData.Rows(I).RowState = DataRowState.Unchanged Then
                DetailData.Rows(I).SetAdded()
            End If
            DetailData.Rows(I).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spLoanDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' These parameters take their values by name from each row's columns, so DetailData
            ' must hold EmpRowID, LoanAmt, PayAmt, PeriodID1 and Remark.
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 15, "EmpRowID")
            .SqlParaAdd("@LoanAmt", SqlDbType.Decimal, 18, "LoanAmt")
            .SqlParaAdd("@PayAmt", SqlDbType.Decimal, 18, "PayAmt")
            .SqlParaAdd("@PeriodID1", SqlDbType.VarChar, 7, "PeriodID1")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            Return .TableSave(DetailData)
        End With
    End Function
    Public Function DetailNew() As DataRow
        ' New lines start with zero amounts, an empty employee key and the current period as
        ' PeriodID1.
        Dim row As DataRow = DetailData.NewRow
        With row
            .Item("EmpRowID") = ""
            .Item("LoanAmt") = 0
            .Item("PayAmt") = 0
            .Item("PeriodID1") = JS_PeriodID
            .Item("Remark") = ""
        End With
        DetailData.Rows.Add(row)
        Return row
    End Function
    Public Sub Detail_Excel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spLoanDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            DetailData = .ReturnDataTable()
            ' Replaces DetailData with the imported lines and passes them to JS_FixNull.
            JS_FixNull(DetailData)
        End With
    End Sub
    Public Sub Detail_Get()
        ' ListWrite runs first, so branch, department and period values typed into the form but
        ' not yet committed are used for the fetch.
        ListWrite()
        Dim row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spLoanDetail_Get"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", row("BranchID"))
            .SqlParaAdd("@DepartID", row("DepartID"))
            .SqlParaAdd("@PeriodID", row("PeriodID"))
            DetailData = .ReturnDataTable()
            JS_FixNull(DetailData)
        End With
    End Sub

End Class

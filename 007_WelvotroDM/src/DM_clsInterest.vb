' Keeps a list of interest records and a table of detail lines for the selected record, and reads
' and writes both through stored procedures run on JS_SVR. ListLoad fills ListData and binds it to
' ListBind. The other list and detail methods all act on the row that ListPosition reports as
' current, so the binding must sit on the intended record before a save, check, delete, detail
' load or calculation. DetailCalc asks the server to compute fresh detail lines from the current
' record's settings. ListSave, DetailSave and PrintSP each pass SessionID, and Trans must be set
' before loading, copying, deleting or printing.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Views.Grid

Public Class DM_clsInterest
    Public Property SessionID As String
    Public Property iSave As Byte
    '0: 一般存檔
    '2: 複製後存檔
    Public Property ListData As DataTable
    Public Property DetailData As DataTable
    Public Property ListBind As BindingSource
    Public Property Trans As JS_clsTrans
#Region "Constructor"
    Sub New()
        DetailData = New DataTable
        ListData = New DataTable
        DetailData = New DataTable
        ListBind = New BindingSource
    End Sub
#End Region
#Region "List"
    Public Sub ListLoad(ByVal where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spInterest_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable()
        End With
        ListBind.DataSource = ListData
    End Sub
    ''' <summary>
    ''' The value is written straight into the current row, and the bound controls are then
    ''' refreshed so they show it. With no current row, the value lands in a detached new row and is
    ''' not kept.
    ''' </summary>
    Public Sub ListSet(_FieldName As String, _Value As Object)
        Dim drRead As DataRow = ListPosition()
        drRead(_FieldName) = _Value
        ListRead()
    End Sub
    ''' <summary>
    ''' With an empty list, Position is -1 and a detached new row with column defaults is returned,
    ''' so callers still get columns to read. A deleted or detached current row is cleared by
    ''' AcceptChanges, and the method then calls itself again to find the row now current.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then Return ListData.NewRow()
        Dim drCR As DataRow = CType(ListBind.Current, DataRowView).Row
        If drCR.RowState = DataRowState.Deleted OrElse drCR.RowState = DataRowState.Detached Then
            ' AcceptChanges commits every pending change in ListData, not only this row, so added
            ' or modified rows elsewhere also lose their change state.
            ListData.AcceptChanges()
            drCR = ListPosition()
        End If
        Return drCR
    End Function
    ''' <summary>
    ''' Commits any pending edit, then copies data-source values into the bound controls. ListWrite
    ''' does the reverse.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' A blank MRowID marks a record that is not yet saved; ListSave later fills it from the
    ''' server's reply. New records start dated today, with zero rates and iApp 3.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim drNew As DataRow = ListData.NewRow()
        With drNew
            .Item("MRowID") = ""
            .Item("BranchID") = JS_BranchID
            .Item("DebtAcctID") = ""
            .Item("Date1") = JS_CurrentDate
            .Item("Date2") = JS_CurrentDate
            .Item("EarlyRate") = 0
            .Item("TaxRate") = 0
            .Item("TaxAcctID") = ""
            .Item("ExpAcctID") = ""
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("iApp") = 3
            .Item("CreatorID") = JS_LoginID

        End With
        ListData.Rows.Add(drNew)
        ' Moving to the last row makes the added row current, so later ListPosition calls act on
        ' it, provided the view keeps added rows at the end.
        ListBind.MoveLast()
        ListRead()
        Return drNew
    End Function
    ''' <summary>
    ''' Copies account, memo, rate and account fields from the current row, but resets the dates to
    ''' today and clears MRowID. iApp becomes 1 when Trans.IsApp is True, otherwise 3.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim drCR As DataRow = ListPosition()
        Dim drNew As DataRow = ListData.NewRow()
        With drNew
            .Item("MRowID") = ""
            .Item("BranchID") = drCR("BranchID")
            .Item("DebtAcctID") = drCR("DebtAcctID")
            .Item("Date1") = JS_CurrentDate
            .Item("Date2") = JS_CurrentDate
            .Item("Memo1") = drCR("Memo1")
            .Item("Memo2") = drCR("Memo2")
            .Item("EarlyRate") = drCR("EarlyRate")
            .Item("TaxRate") = drCR("TaxRate")
            .Item("TaxAcctID") = drCR("TaxAcctID")
            .Item("ExpAcctID") = drCR("ExpAcctID")
            .Item("iApp") = IIf(Trans.IsApp = True, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(drNew)
        ListBind.MoveLast()
        ListRead()
        Return drNew
    End Function
    ''' <summary>
    ''' Deletes the current record on the server by MRowID and returns the server call's result. The
    ''' row itself stays in ListData.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim drCR As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spInterest_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", Trans.TransID)
            .SqlParaAdd("@MRowID", drCR("MRowID"))
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Sends every field of the current row, but always sends the logged-in user as creator rather
    ''' than the row's CreatorID. An empty reply returns False; otherwise the first reply row
    ''' supplies the record's MRowID and the IsReturn result.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim drCR As DataRow = ListPosition()
        Dim dtTmp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spInterest_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drCR("MRowID"))
            .SqlParaAdd("@BranchID", drCR("BranchID"))
            .SqlParaAdd("@DebtAcctID", drCR("DebtAcctID"))
            .SqlParaAdd("@Date1", drCR("Date1"))
            .SqlParaAdd("@Date2", drCR("Date2"))
            .SqlParaAdd("@Memo1", drCR("Memo1"))
            .SqlParaAdd("@Memo2", drCR("Memo2"))
            .SqlParaAdd("@EarlyRate", drCR("EarlyRate"))
            .SqlParaAdd("@TaxRate", drCR("TaxRate"))
            .SqlParaAdd("@TaxAcctID", drCR("TaxAcctID"))
            .SqlParaAdd("@ExpAcctID", drCR("ExpAcctID"))
            .SqlParaAdd("@iApp", drCR("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            dtTmp = .ReturnDataTable()
        End With
        If dtTmp.Rows.Count > 0 Then
            ' Storing the server's MRowID lets ListDel and DetailLoad target the saved record
            ' afterwards.
            drCR("MRowID") = dtTmp.Rows(0)("MRowID")
            ListRead()
            Return CBool(dtTmp.Rows(0)("IsReturn"))
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True when the check procedure returns any row for this record's ID, account, branch
    ''' and date range.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave = 2 Then
            Return False
        End If
        Dim drCR As DataRow = ListPosition()
        Dim dtTmp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spInterest_Chk"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drCR("MRowID"))
            .SqlParaAdd("@DebtAcctID", drCR("DebtAcctID"))
            .SqlParaAdd("@BranchID", drCR("BranchID"))
            .SqlParaAdd("@Date1", drCR("Date1"))
            .SqlParaAdd("@Date2", drCR("Date2"))
            dtTmp = .ReturnDataTable()
        End With
        If dtTmp.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
#End Region
#Region "Master Print"
    ''' <summary>
    ''' The report is shown only after DM_prtInterest succeeds, and its report ID is the
    ''' transaction's ID.
    ''' </summary>
    Public Sub ListPrint()
        If PrintSP() = False Then Return
        Dim _ReportID As String = Trans.TransID
        Dim _ParaFR As New JS_ParaFR()
        With _ParaFR
            .ReportID = _ReportID
            .IsFooterPrt = JS_SetupAP.IsFooterPrt
        End With
        FR_MenuFR.ReportShow(_ParaFR)
    End Sub
    Private Function PrintSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_prtInterest"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function
#End Region
#Region "Detail"
    Public Sub DetailLoad()
        Dim drCR As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spInterestDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drCR("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable()
        End With
    End Sub
    ''' <summary>
    ''' Deleted rows are skipped. Unchanged rows, such as loaded or calculated ones, are switched to
    ''' Added, so every remaining row is in the same state as a new row when the table goes to
    ''' TableSave. Each parameter is filled from the detail column of the same name.
    ''' </summary>
    Public Function DetailSave() As Boolean
        For i As Integer = 0 To DetailData.Rows.Count - 1
            ' 刪除不存檔
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            DetailData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spInterestDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@DebtID", SqlDbType.VarChar, 20, "DebtID")
            .SqlParaAdd("@Date1", SqlDbType.Date, 8, "Date1")
            .SqlParaAdd("@Date2", SqlDbType.Date, 8, "Date2")
            .SqlParaAdd("@DebtCalc", SqlDbType.Decimal, 18, "DebtCalc")
            .SqlParaAdd("@InterDay", SqlDbType.Int, 18, "InterDay")
            .SqlParaAdd("@InterRate", SqlDbType.Decimal, 18, "InterRate")
            .SqlParaAdd("@InterAmt", SqlDbType.Decimal, 18, "InterAmt")
            .SqlParaAdd("@TaxAmt", SqlDbType.Decimal, 18, "TaxAmt")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")

            Return .TableSave(DetailData)
        End With
    End Function
    ''' <summary>
    ''' ListWrite runs first so that dates and rates typed into the controls reach the row before
    ''' its values are read; without it the calculation would use stale values. The result replaces
    ''' DetailData.
    ''' </summary>
    Public Sub DetailCalc()
        ListWrite()
        Dim drCR As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spInterest_Calc"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", drCR("BranchID"))
            .SqlParaAdd("@DebtAcctID", drCR("DebtAcctID"))
            .SqlParaAdd("@Date1", drCR("Date1"))
            .SqlParaAdd("@Date2", drCR("Date2"))
            .SqlParaAdd("@EarlyRate", drCR("EarlyRate"))
            .SqlParaAdd("@TaxRate", drCR("TaxRate"))
            DetailData = .ReturnDataTable()
        End With
    End Sub
#End Region

End Class
